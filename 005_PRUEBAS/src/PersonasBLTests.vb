Imports BLL
Imports ENTIDADES
Imports Xunit

''' <summary>
''' This class shares the database of the "Datos" collection with the document tests, and the tests
''' run one after another.
''' </summary>
<Collection("Datos")>
Public Class PersonasBLTests
    Private ReadOnly bl As New PersonasBL

    Private Function Alta(nombre As String) As Personas
        Assert.True(bl.Insertar(New Personas With {.Nombre = nombre}))
        ' GetByPersona matches by prefix, so a name that begins another stored name would make
        ' Single fail.
        Return bl.GetByPersona(nombre).Single()
    End Function

    <Fact>
    Public Sub InsertarYCargarPorId()
        Dim p = Alta("Amparo Insertada")
        Assert.Equal("Amparo Insertada", bl.GetByID(p.IdPerso).Nombre)
    End Sub

    <Fact>
    Public Sub ListaOrdenadaPorNombre()
        Alta("zoe Lista")
        Alta("Adela Lista")
        Dim nombres = bl.GetAll().Select(Function(p) p.Nombre).ToList()
        Assert.Contains("zoe Lista", nombres)
        ' Sorting ignores case, so "Adela Lista" comes before "zoe Lista".
        Assert.Equal(nombres.OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase), nombres)
    End Sub

    <Fact>
    Public Sub Renombrar()
        Dim p = Alta("Bruno Viejo")
        p.Nombre = "Bruno Nuevo"
        Assert.True(bl.Update(p))
        Assert.Equal("Bruno Nuevo", bl.GetByID(p.IdPerso).Nombre)
    End Sub

    <Fact>
    Public Sub Borrar()
        Dim p = Alta("Carla Borrada")
        Assert.True(bl.Delete(p.IdPerso))
        Assert.Null(bl.GetByID(p.IdPerso))
    End Sub

    <Fact>
    Public Sub BuscarPorComienzoDelNombre()
        Dim p = Alta("Matilde Busca")
        Alta("Ana Matilde")
        ' Only "Matilde Busca" begins with "matil", so this checks both the prefix rule and that
        ' case is ignored.
        Assert.Equal({p.IdPerso}, bl.GetByPersona("matil").Select(Function(x) x.IdPerso))
    End Sub

    <Fact>
    Public Sub RechazosYFallos()
        Assert.Equal("El nombre es obligatorio", Assert.Throws(Of Exception)(Function() bl.Insertar(New Personas With {.Nombre = ""})).Message)
        ' Id 32000 is taken to belong to no person, so Update and Delete change no row and throw.
        Assert.Equal("Error al modificar Personas", Assert.Throws(Of Exception)(Function() bl.Update(New Personas With {.IdPerso = 32000, .Nombre = "Nadie"})).Message)
        Assert.Equal("Error al eliminar una Persona", Assert.Throws(Of Exception)(Function() bl.Delete(32000)).Message)
    End Sub
End Class
