Imports BLL
Imports ENTIDADES
Public Class frmDocumentos
    ''' <summary>
    ''' The handlers below all read and write documents through this one business-layer object,
    ''' which is created together with the form.
    ''' </summary>
    Private ReadOnly oDocumento As New DocumentosBL

    ' The owner of a document is chosen among the people.
    Private Sub frmDocumentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            cboPersona.DataSource = New PersonasBL().GetAll()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
        ' This runs even when the people could not be loaded, because it sits outside the Try
        ' above.
        Listar()
    End Sub

    Private Sub Listar()
        Try
            dgvDocumentos.DataSource = oDocumento.GetAll()
            ' The counter comes from its own call instead of the grid's row count. Every insert,
            ' update and delete calls Listar again, so both the grid and the counter are
            ' refreshed.
            lblContador.Text = "Documentos: " & oDocumento.GetContador()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    ' The document as the fields hold it.
    Private Function Datos() As Documentos
        ' Val reads only the leading number of the id box, so an empty box gives 0 and "12abc"
        ' gives 12. Only the date part of the picker is kept, and its time of day is dropped.
        Return New Documentos With {.IdDocu = Val(txtIdDocu.Text), .Fecha = dtpFecha.Value.Date, .IdPerso = cboPersona.SelectedValue, .Documento = txtDocumento.Text}
    End Function

    ' A click on a row loads that document into the fields.
    Private Sub dgvDocumentos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDocumentos.CellClick
        ' A click on the column header arrives with RowIndex -1, and returning here avoids reading
        ' Rows(-1).
        If e.RowIndex < 0 Then Return
        Try
            ' The document is read again by the id in the "IdDocu" cell, so the fields show what
            ' is stored rather than what the grid cells hold.
            Dim eDocumento As Documentos = oDocumento.GetByID(dgvDocumentos.Rows(e.RowIndex).Cells("IdDocu").Value)
            txtIdDocu.Text = eDocumento.IdDocu
            dtpFecha.Value = eDocumento.Fecha
            ' Setting SelectedValue selects the person in the combo whose value equals the owner
            ' id.
            cboPersona.SelectedValue = eDocumento.IdPerso
            txtDocumento.Text = eDocumento.Documento
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        Try
            ' When the business layer rejects the document (for example an empty text), the
            ' exception skips Listar and only the message is shown.
            oDocumento.Insertar(Datos())
            Listar()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnModificar_Click(sender As Object, e As EventArgs) Handles BtnModificar.Click
        Try
            ' The id comes from txtIdDocu, so a row must be clicked first. The tests show that an
            ' id with no document makes the business layer throw.
            oDocumento.Update(Datos())
            Listar()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        Try
            ' An empty id box gives Val = 0. The fields are cleared only after the delete
            ' returned, because an exception jumps straight to the Catch.
            oDocumento.Delete(Val(txtIdDocu.Text))
            txtIdDocu.Clear()
            txtDocumento.Clear()
            Listar()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    ' Lists the documents whose text holds the text typed.
    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        Try
            ' Only the grid is replaced, and the counter keeps the total. The text may match
            ' anywhere in the document, not only at its start.
            dgvDocumentos.DataSource = oDocumento.GetByDocumento(txtDocumento.Text)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub

    ' Shows the document of the person chosen.
    Private Sub BtnDocPersona_Click(sender As Object, e As EventArgs) Handles BtnDocPersona.Click
        Try
            ' At most one document comes back for a person, or Nothing. It is wrapped in an array
            ' because the grid needs a list, and an empty array empties the grid.
            Dim eDocumento As Documentos = oDocumento.GetByIdPerso(cboPersona.SelectedValue)
            dgvDocumentos.DataSource = If(eDocumento Is Nothing, New Documentos() {}, {eDocumento})
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
        End Try
    End Sub
End Class
