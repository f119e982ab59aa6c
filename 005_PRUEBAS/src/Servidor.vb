Imports Xunit

' Starts the SQL Server stand-in once per test run, where "Phil" points, on a new database file.
Public Class Servidor
    Public Sub New()
        SqlServerStub.Servidor.Iniciar(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db"))
    End Sub
End Class

<CollectionDefinition("Datos")>
Public Class Datos
    Implements ICollectionFixture(Of Servidor)
End Class
