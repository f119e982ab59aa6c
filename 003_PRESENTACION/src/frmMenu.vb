' Menu form whose buttons open frmPersonas and frmDocumentos as modal dialogs, each blocking the
' menu until closed, while the exit button shows a notice and closes the menu.
Imports BLL
Imports ENTIDADES
Public Class frmMenu
    Private Sub BtnPersonas_Click(sender As Object, e As EventArgs) Handles BtnPersonas.Click
        Dim per As New frmPersonas
        per.ShowDialog()
    End Sub

    Private Sub BtnDocumentos_Click(sender As Object, e As EventArgs) Handles BtnDocumento.Click
        Dim doc As New frmDocumentos
        doc.ShowDialog()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Try
            MsgBox("Conexión cancelada", vbInformation, "Conexión de datos")
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation, Me.ToString)
        Finally
            ' Runs even if the message box throws, so the menu still closes, which ends
            ' Application.Run.
            Me.Close()
        End Try
    End Sub
End Class
