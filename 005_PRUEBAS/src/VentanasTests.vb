Imports BLL
Imports ENTIDADES
Imports PRESENTACION
Imports Xunit

''' <summary>
''' The windows use the same database as the business-layer tests, so the test classes run one after
''' another.
''' </summary>
<Collection("Datos")>
Public Class VentanasTests
    <Fact>
    Public Sub ArrancaConElMenuYCerrarMenuAvisaYTermina()
        Dim textos As String() = Nothing
        Dim aviso As String = Nothing
        ' The handler gets each window the program opens, exactly once.
        Programa.Ejecutar(Sub(ventana)
                              Dim menu = TryCast(ventana, frmMenu)
                              If menu IsNot Nothing Then
                                  textos = {menu.BtnPersonas.Text, menu.BtnDocumento.Text, menu.BtnSalir.Text}
                                  ' Closing the menu makes the program show a message box. It
                                  ' arrives as the next window, and the Else branch records its
                                  ' title and closes it so the program can end.
                                  menu.BtnSalir.PerformClick()
                              Else
                                  aviso = ventana.Text
                                  ventana.Close()
                              End If
                          End Sub)
        ' The third button's text holds a line break.
        Assert.Equal({"Personas", "Documentos", "Cerrar " & vbCrLf & "menu"}, textos)
        Assert.Equal("Conexión de datos", aviso)
    End Sub

    <Fact>
    Public Sub Personas()
        Programa.AbrirDesdeMenu(Of frmPersonas)(
            Function(menu) menu.BtnPersonas,
            Sub(v)
                v.txtNombre.Text = "Ventana Uno"
                v.BtnNuevo.PerformClick()
                ' The row whose Nombre is "Ventana Uno" is clicked, so the form loads that person
                ' and its id into the fields.
                Programa.ClicEnFila(v.dgvPersonas, "Nombre", "Ventana Uno")
                Assert.Equal("Ventana Uno", v.txtNombre.Text)
                v.txtNombre.Text = "Ventana Dos"
                v.BtnModificar.PerformClick()
                Assert.Contains("Ventana Dos", Programa.Columna(v.dgvPersonas, "Nombre"))
                Assert.DoesNotContain("Ventana Uno", Programa.Columna(v.dgvPersonas, "Nombre"))
                ' The lowercase prefix checks that the search ignores case.
                v.txtNombre.Text = "ventana d"
                v.BtnBuscar.PerformClick()
                Assert.Equal({"Ventana Dos"}, Programa.Columna(v.dgvPersonas, "Nombre"))
                ' Delete uses the id still held in txtIdPerso since the row click.
                v.BtnEliminar.PerformClick()
                Assert.DoesNotContain("Ventana Dos", Programa.Columna(v.dgvPersonas, "Nombre"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Documentos()
        Dim personas As New PersonasBL
        ' The owner is stored before the window opens, because the form fills its combo of people
        ' only when it loads.
        personas.Insertar(New Personas With {.Nombre = "Dueña Ventana"})
        Dim idPerso = personas.GetByPersona("Dueña Ventana").Single().IdPerso
        Programa.AbrirDesdeMenu(Of frmDocumentos)(
            Function(menu) menu.BtnDocumento,
            Sub(v)
                v.cboPersona.SelectedValue = idPerso
                v.dtpFecha.Value = New DateTime(2026, 5, 4)
                v.txtDocumento.Text = "Escritura ventana"
                v.BtnNuevo.PerformClick()
                ' Right after an insert the grid shows the full list, so its row count should
                ' match the counter.
                Assert.Equal("Documentos: " & v.dgvDocumentos.Rows.Count, v.lblContador.Text)
                ' The date is changed first, so the check below proves that the row click reloads
                ' the stored date.
                v.dtpFecha.Value = Date.Today
                Programa.ClicEnFila(v.dgvDocumentos, "Documento", "Escritura ventana")
                Assert.Equal(New DateTime(2026, 5, 4), v.dtpFecha.Value.Date)
                Assert.Equal(idPerso, v.cboPersona.SelectedValue)
                v.txtDocumento.Text = "Escritura ventana editada"
                v.BtnModificar.PerformClick()
                Assert.Contains("Escritura ventana editada", Programa.Columna(v.dgvDocumentos, "Documento"))
                v.txtDocumento.Text = "ventana edit"
                v.BtnBuscar.PerformClick()
                Assert.Equal({"Escritura ventana editada"}, Programa.Columna(v.dgvDocumentos, "Documento"))
                ' The grid is emptied so that the rows checked next come from BtnDocPersona alone.
                v.dgvDocumentos.DataSource = Nothing
                ' The combo still holds idPerso from the row click, and that person owns only this
                ' document.
                v.BtnDocPersona.PerformClick()
                Assert.Equal({"Escritura ventana editada"}, Programa.Columna(v.dgvDocumentos, "Documento"))
                v.BtnEliminar.PerformClick()
                Assert.DoesNotContain("Escritura ventana editada", Programa.Columna(v.dgvDocumentos, "Documento"))
                ' The counter is refreshed by Listar after the delete, so it again matches the
                ' grid.
                Assert.Equal("Documentos: " & v.dgvDocumentos.Rows.Count, v.lblContador.Text)
            End Sub)
    End Sub
End Class
