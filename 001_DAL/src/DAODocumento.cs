/*
 * Reads and writes rows of the Documentos table through Dapper. Each method opens its own
 * SqlConnection from the cached connection string and disposes it before returning, so no
 * connection is shared between calls. Write methods return true or throw: a zero affected-row
 * count becomes an exception, and every caught exception is rethrown as a plain Exception carrying
 * only the original message. Single-row lookups return null when nothing matches, while reads that
 * return a list give an empty list.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dapper;
using ENTIDADES;

namespace DAL
{
    /// <summary>
    /// Holds no fields, so calls on one instance do not affect each other and a new instance per
    /// call behaves the same.
    /// </summary>
    public class DAODocumento
    {
        public DAODocumento()
        {
        }

        public bool Insertar(Documentos eDocumento)
        {
            // Only ever returned as true, because every failure leaves through the catch block;
            // callers see either true or an exception.
            bool existe = false;
            try
            {
                string sql = "";
                // The class is named by its full path because the local variable called Conexion
                // would otherwise hide it inside this using statement.
                using (SqlConnection Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
                {
                    Conexion.Open();
                    var parametros = new DynamicParameters();
                    parametros.Add("@IdPerso", eDocumento.IdPerso, DbType.Int32);
                    // DbType.Date carries only the calendar date, so any time-of-day part of Fecha
                    // is not stored.
                    parametros.Add("@Fecha", eDocumento.Fecha, DbType.Date);
                    parametros.Add("@Documento", eDocumento.Documento, DbType.String);
                    // With no column list, the values bind by position to the table's insertable
                    // columns, so this order of Fecha, IdPerso, Documento must follow the table's
                    // column order.
                    sql = "INSERT INTO Documentos VALUES(@Fecha,@IdPerso,@Documento)";
                    int fila = Conexion.Execute(sql, parametros);
                    // Execute returns the affected-row count; zero means nothing was written, and
                    // that is reported by throwing rather than by returning false.
                    if (fila == 0) throw new System.Exception("Error al insertar Documentos");
                    existe = true;
                }
            }
            catch (Exception ex)
            {
                // The new Exception keeps only the message text, so callers receive neither the
                // original exception type nor its inner exception.
                throw new System.Exception(ex.Message);
            }
            return existe;
        }

        public bool Update(Documentos DocumentoEditar)
        {
            bool existe = false;
            try
            {
                string sql;
                using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
                {
                    Conexion.Open();
                    DynamicParameters parametros = new DynamicParameters();
                    parametros.Add("@IdPerso", DocumentoEditar.IdPerso, DbType.Int32);
                    parametros.Add("@Fecha", DocumentoEditar.Fecha, DbType.Date);
                    parametros.Add("@Documento", DocumentoEditar.Documento, DbType.String);
                    // IdDocu selects the row to change, and the other three values overwrite that
                    // row's columns.
                    parametros.Add("@Id", DocumentoEditar.IdDocu, DbType.Int32);
                    sql = "UPDATE Documentos SET IdPerso=@IdPerso,Fecha=@Fecha,Documento=@Documento Where IdDocu=@ID";
                    int fila = Conexion.Execute(sql, parametros);
                    // Zero rows means no row had the given IdDocu; for example, updating IdDocu
                    // 999 when it is absent gives 0 and throws here.
                    if (fila == 0) throw new System.Exception("Error al modificar Documentos");
                    existe = true;
                }
            }
            catch (Exception ex)
            {
                throw new System.Exception(ex.Message);
            }
            return existe;
        }

        public bool Delete(int ID)
        {
            bool existe = false;
            try
            {
                using (SqlConnection Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
                {
                    Conexion.Open();

                    string sql = string.Empty;
                    DynamicParameters parametros = new DynamicParameters();
                    parametros.Add("@Id", ID, DbType.Int32);
                    sql = "DELETE From Documentos Where IdDocu=@ID";
                    int fila = Conexion.Execute(sql, parametros);
                    // Deleting an IdDocu that does not exist affects 0 rows and raises this
                    // exception instead of returning false.
                    if (fila == 0) throw new System.Exception("Error al eliminar un Documento");
                    existe = true;
                }
            }
            catch (Exception ex)
            {
                throw new System.Exception(ex.Message);
            }
            return existe;
        }

        public List<Documentos> GetAll()
        {
            // Stays null only if the query throws, and then the method exits with an exception, so
            // a normal return is a list that is empty when the table has no rows.
            List<Documentos> eDocumento = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    // Rows come back sorted by the Documento text, not by IdDocu.
                    eDocumento = Conexion.Query<Documentos>("Select * From Documentos Order By Documento").AsList();
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return eDocumento;
        }

        public Documentos GetByID(int ID)
        {
            Documentos eDocumento = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    sql = "Select * From Documentos Where IdDocu=@ID";
                    // The anonymous object's property ID supplies @ID; QueryFirstOrDefault yields
                    // null when no row has that IdDocu.
                    eDocumento = Conexion.QueryFirstOrDefault<Documentos>(sql, new { ID });
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return eDocumento;
        }

        public Documentos GetByIdPerso(int ID)
        {
            Documentos eDocumento = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    // IdPerso can match several rows, and with no ORDER BY the server decides
                    // which one comes first; null is returned when none match.
                    sql = "Select * From Documentos Where IdPerso=@ID";
                    eDocumento = Conexion.QueryFirstOrDefault<Documentos>(sql, new { ID });
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return eDocumento;
        }

        public List<Documentos> GetByDocumento(string name)
        {
            List<Documentos> eDocumento = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    // Contains search: name "ab" matches both "ab1" and "xaby". Any % or _ inside
                    // name also acts as a LIKE wildcard.
                    sql = "Select * From Documentos Where Documento Like '%' + @name + '%'";
                    eDocumento = Conexion.Query<Documentos>(sql, new { name }).AsList();
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return eDocumento;
        }

        public List<Documentos> GetByCp(string name)
        {
            List<Documentos> eDocumento = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    // Prefix-only search: name "ab" matches "ab1" but not "xaby", unlike
                    // GetByDocumento, which matches anywhere in the text.
                    sql = "Select * From Documentos Where Documento Like @name + '%'";
                    eDocumento = Conexion.Query<Documentos>(sql, new { name }).AsList();
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return eDocumento;
        }

        /// <summary>
        /// The count is read as an int. The caller gets 0 on an empty table.
        /// </summary>
        public int GetCuentaReg()
        {
            int Contador = 0;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    // COUNT over a column counts only rows where IdDocu is not NULL.
                    sql = "Select Count(IdDocu) as Contador From Documentos";
                    Contador = Conexion.ExecuteScalar<int>(sql);
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return Contador;
        }
    }
}
