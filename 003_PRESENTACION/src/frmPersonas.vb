Imports BLL
Imports ENTIDADES
Public Class frmPersonas
    ''' <summary>
    ''' Every handler of the form goes through this one business-layer object.
    ''' </summary>
    Private ReadOnly oPersona As New PersonasBL

    Private Sub frmPersonas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listar()
    End Sub

    Private Sub Listar()
        Try
            dgvPersonas.DataSource = oPersona.GetAll()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    ' A click on a row loads that person into the fields.
    Private Sub dgvPersonas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPersonas.CellClick
        If e.RowIndex < 0 Then Return
        Try
            ' The person is read again by the id in the "IdPerso" cell, so the fields show the
            ' stored values.
            Dim ePersona As Personas = oPersona.GetByID(dgvPersonas.Rows(e.RowIndex).Cells("IdPerso").Value)
            txtIdPerso.Text = ePersona.IdPerso
            txtNombre.Text = ePersona.Nombre
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        Try
            ' No id is sent, so the stored record gets its own id. The tests find that id by
            ' searching for the name.
            oPersona.Insertar(New Personas With {.Nombre = txtNombre.Text})
            Listar()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnModificar_Click(sender As Object, e As EventArgs) Handles BtnModificar.Click
        Try
            ' An empty id box gives Val = 0, and the tests show that an id with no person makes
            ' Update throw.
            oPersona.Update(New Personas With {.IdPerso = Val(txtIdPerso.Text), .Nombre = txtNombre.Text})
            Listar()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        Try
            ' The fields are cleared only after Delete returned, because any exception skips to
            ' the Catch.
            oPersona.Delete(Val(txtIdPerso.Text))
            txtIdPerso.Clear()
            txtNombre.Clear()
            Listar()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    ' Lists the people whose name starts with the text typed.
    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        Try
            ' The match ignores case, so "matil" finds "Matilde Busca" but not "Ana Matilde", as
            ' the tests check.
            dgvPersonas.DataSource = oPersona.GetByPersona(txtNombre.Text)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub
End Class
