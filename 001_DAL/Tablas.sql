-- Tables that DAL's SQL reads and writes (SQL Server). Documentos keeps its columns in this order:
-- DAODocumento.Insertar gives no column list.
CREATE TABLE Personas (
    IdPerso int IDENTITY(1,1) PRIMARY KEY,
    Nombre nvarchar(100) NOT NULL
);

CREATE TABLE Documentos (
    IdDocu int IDENTITY(1,1) PRIMARY KEY,
    Fecha date NOT NULL,
    IdPerso int NOT NULL,
    Documento nvarchar(500) NOT NULL
);
