Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports PRESENTACION

' Runs the program as it starts (Telravia.Program.Main) and hands each window that opens,
' a form or a message box, once to the test, from inside the program's own message loop.
Friend Module Programa
    Sub Ejecutar(alAbrir As Action(Of Form))
        Dim vistas As New HashSet(Of Form)
        Dim fallo As Exception = Nothing
        Dim reloj As New Timer With {.Interval = 50}
        ' Each window is handled from a message of its own, so that the timer goes on ticking
        ' while the handler waits on a modal window.
        AddHandler reloj.Tick,
            Sub()
                For Each ventana In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not vistas.Add(ventana) Then Continue For
                    ventana.BeginInvoke(New Action(
                        Sub()
                            Try
                                alAbrir(ventana)
                            Catch ex As Exception
                                If fallo Is Nothing Then fallo = ex
                                ventana.Close()
                            End Try
                        End Sub))
                Next
            End Sub
        reloj.Start()
        Telravia.Program.Main()
        reloj.Dispose()
        If fallo IsNot Nothing Then ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ' Opens a window with a button of the menu, runs the steps on it, closes it and the menu.
    ' Any message box on the way fails the test (Ejecutar closes it).
    Sub AbrirDesdeMenu(Of T As Form)(boton As Func(Of frmMenu, Button), pasos As Action(Of T))
        Ejecutar(Sub(ventana)
                     If TypeOf ventana Is frmMenu Then
                         boton(ventana).PerformClick()
                         ventana.Close()
                     ElseIf TypeOf ventana Is T Then
                         pasos(ventana)
                         ventana.Close()
                     Else
                         Throw New Exception("Mensaje inesperado: " & ventana.Text)
                     End If
                 End Sub)
    End Sub

    ' A click on a row of the grid, as the mouse gives it.
    Sub ClicEnFila(rejilla As DataGridView, columna As String, valor As Object)
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(columna).Value.Equals(valor)).Index
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(rejilla, {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    Function Columna(rejilla As DataGridView, nombre As String) As List(Of Object)
        Return rejilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(nombre).Value).ToList()
    End Function
End Module
