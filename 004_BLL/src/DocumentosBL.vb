' Business layer for documents: each method creates its own DAODocumento, forwards the call and
' returns the DAO's result, so no state is shared between calls. Any exception, including the
' validation error, is caught and rethrown as a plain Exception carrying only the original
' message, so callers can rely on the text but not on the exception type.
Imports ENTIDADES
Imports DAL

Public Class DocumentosBL
    Public Function Insertar(eDocumento As Documentos) As Boolean
        Dim oDocumento As New DAODocumento
        Try
            ' A Nothing or empty Documento is rejected before any data access, but a
            ' whitespace-only name such as " " passes this check.
            If String.IsNullOrEmpty(eDocumento.Documento) Then
                Throw New Exception("El Nombre del Documento es obligatorio")
            End If
            Return oDocumento.Insertar(eDocumento)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function Update(ByVal DocumentoEditar As Documentos) As Boolean
        Try
            Dim oDocumento As New DAODocumento
            ' Stays False when the DAO returns False, so a failed update is reported through the
            ' return value rather than by an exception.
            Dim estado As Boolean = False
            Try
                If oDocumento.Update(DocumentoEditar) Then
                    estado = True
                End If
            Catch ex As Exception
                ' The outer handler catches this rethrow and wraps the message a second time, so
                ' the text still reaches the caller unchanged.
                Throw New Exception(ex.Message)
            End Try
            Return estado
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function Delete(ByVal ID As Integer) As Boolean
        Dim oDocumento As New DAODocumento
        Dim estado As Boolean = False
        Try
            If oDocumento.Delete(ID) Then
                estado = True
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return estado
    End Function
    Public Function GetAll() As List(Of Documentos)
        Dim oDocumento As New DAODocumento
        Try
            Return oDocumento.GetAll
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function GetByID(ByVal ID As Integer) As Documentos
        Dim oDocumento As New DAODocumento
        Try
            Return oDocumento.GetByID(ID)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function GetByIdPerso(ByVal ID As Integer) As Documentos
        Dim oDocumento As New DAODocumento
        Try
            Return oDocumento.GetByIdPerso(ID)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function GetByDocumento(name As String) As List(Of Documentos)
        Dim oDocumento As New DAODocumento
        Try
            Return oDocumento.GetByDocumento(name)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function GetContador() As Integer
        Dim oDocumento As New DAODocumento
        Try
            Return oDocumento.GetCuentaReg()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
