Imports BLL
Imports DAL
Imports ENTIDADES
Imports Xunit

''' <summary>
''' Classes in the "Datos" collection run one after another on one shared database. Rows left by any
''' test stay there, so each test uses texts of its own.
''' </summary>
<Collection("Datos")>
Public Class DocumentosBLTests
    Private ReadOnly bl As New DocumentosBL

    ''' <summary>
    ''' Single fails if the text is already stored or matches inside another document, because
    ''' GetByDocumento matches anywhere in the text.
    ''' </summary>
    Private Function Alta(texto As String, Optional idPerso As Integer = 1) As Documentos
        Assert.True(bl.Insertar(New Documentos With {.Fecha = New DateTime(2026, 3, 14), .IdPerso = idPerso, .Documento = texto}))
        Return bl.GetByDocumento(texto).Single()
    End Function

    <Fact>
    Public Sub InsertarYCargarPorId()
        Dim d = bl.GetByID(Alta("DNI insertado", 7).IdDocu)
        Assert.Equal("DNI insertado", d.Documento)
        Assert.Equal(7, d.IdPerso)
        Assert.Equal(New DateTime(2026, 3, 14), d.Fecha)
    End Sub

    <Fact>
    Public Sub ListaOrdenadaYContador()
        ' The count is read first because other tests have already left rows behind.
        Dim antes = bl.GetContador()
        Alta("zeta listado")
        Alta("Alfa listado")
        Dim textos = bl.GetAll().Select(Function(d) d.Documento).ToList()
        Assert.Equal(antes + 2, bl.GetContador())
        Assert.Equal(textos.Count, bl.GetContador())
        ' Order ignores case, so "Alfa listado" must come before "zeta listado".
        Assert.Equal(textos.OrderBy(Function(t) t, StringComparer.OrdinalIgnoreCase), textos)
        ' Past 32767 rows the count still comes back: "zeta listado" doubled 15 times.
        Dim copiar = Sub(sql As String)
                         Using c As New SqlClient.SqlConnection(Conexion.ConnectionString), cmd As New SqlClient.SqlCommand(sql, c)
                             c.Open()
                             cmd.Parameters.AddWithValue("@d", "zeta listado")
                             cmd.ExecuteNonQuery()
                         End Using
                     End Sub
        For i = 1 To 15
            ' Each pass copies every row holding that text, so the row count doubles from 1 to
            ' 2^15 = 32768. With "Alfa listado" the expected total is antes + 1 + 32768 = antes +
            ' 32769.
            copiar("INSERT INTO Documentos (Fecha,IdPerso,Documento) SELECT Fecha,IdPerso,Documento FROM Documentos WHERE Documento = @d")
        Next
        Try
            Assert.Equal(antes + 32769, bl.GetContador())
        Finally
            ' The delete runs in Finally even when the assertion fails, and it also removes the
            ' original row. Later tests then count and list without these rows.
            copiar("DELETE FROM Documentos WHERE Documento = @d")
        End Try
    End Sub

    <Fact>
    Public Sub Editar()
        Dim d = Alta("Pasaporte viejo")
        d.Documento = "Pasaporte nuevo"
        d.Fecha = New DateTime(2027, 1, 2)
        d.IdPerso = 9
        Assert.True(bl.Update(d))
        Dim leido = bl.GetByID(d.IdDocu)
        ' All three values are compared in one array, so a failure shows every field at once.
        Assert.Equal({"Pasaporte nuevo", "2027-01-02", "9"}, {leido.Documento, leido.Fecha.ToString("yyyy-MM-dd"), leido.IdPerso.ToString()})
    End Sub

    <Fact>
    Public Sub Borrar()
        Dim d = Alta("Recibo borrado")
        Assert.True(bl.Delete(d.IdDocu))
        ' Once a document is deleted, GetByID returns Nothing instead of throwing.
        Assert.Null(bl.GetByID(d.IdDocu))
    End Sub

    <Fact>
    Public Sub BuscarPorTextoPorPersonaYPorPrefijo()
        Dim d = Alta("Contrato de alquiler", 4242)
        ' "de alqui" sits in the middle of the text. GetByDocumento finds it there, while GetByCp
        ' below matches only at the start and returns nothing.
        Assert.Equal(d.IdDocu, bl.GetByDocumento("de alqui").Single().IdDocu)
        Assert.Equal(d.IdDocu, bl.GetByIdPerso(4242).IdDocu)
        Assert.Equal(d.IdDocu, New DAODocumento().GetByCp("Contrato de").Single().IdDocu)
        Assert.Empty(New DAODocumento().GetByCp("de alqui"))
    End Sub

    <Fact>
    Public Sub RechazosYFallos()
        Assert.Equal("El Nombre del Documento es obligatorio", Assert.Throws(Of Exception)(Function() bl.Insertar(New Documentos With {.Documento = ""})).Message)
        ' Id 99999 is taken to have no document, so the update changes no row and the business
        ' layer throws.
        Assert.Equal("Error al modificar Documentos", Assert.Throws(Of Exception)(Function() bl.Update(New Documentos With {.IdDocu = 99999, .Fecha = Date.Today, .Documento = "x"})).Message)
        Assert.Equal("Error al eliminar un Documento", Assert.Throws(Of Exception)(Function() bl.Delete(99999)).Message)
    End Sub
End Class
