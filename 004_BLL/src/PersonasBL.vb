' Business layer for people that follows the same pattern as the document class: it uses a fresh
' DAOPersona for each call and requires a non-empty Nombre before inserting. Every failure is
' rethrown as a plain Exception that keeps the original message.
Imports ENTIDADES
Imports DAL

Public Class PersonasBL
    Public Function Insertar(ePersona As Personas) As Boolean
        Dim oPersona As New DAOPersona
        Try
            ' Nothing or an empty Nombre throws before any database call, and its message survives
            ' the rewrap in the catch below.
            If String.IsNullOrEmpty(ePersona.Nombre) Then
                Throw New Exception("El nombre es obligatorio")
            End If
            Return oPersona.Insertar(ePersona)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function Update(ByVal PersonaEditar As Personas) As Boolean
        Try
            Dim oPersona As New DAOPersona
            Dim estado As Boolean = False
            Try
                If oPersona.Update(PersonaEditar) Then
                    estado = True
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
            Return estado
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' IDs here are Int16, unlike the Integer IDs of the document class, so Delete and GetByID
    ''' accept only values up to 32767.
    ''' </summary>
    Public Function Delete(ByVal ID As Int16) As Boolean
        Dim oPersona As New DAOPersona
        Dim estado As Boolean = False
        Try
            If oPersona.Delete(ID) Then
                estado = True
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return estado
    End Function
    Public Function GetAll() As List(Of Personas)
        Dim oPersona As New DAOPersona
        Try
            Return oPersona.GetAll
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function GetByID(ByVal ID As Int16) As Personas
        Dim oPersona As New DAOPersona
        Try
            Return oPersona.GetByID(ID)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function GetByPersona(name As String) As List(Of Personas)
        Dim oPersona As New DAOPersona
        Try
            ' Forwards to the DAO's GetByName without checking the search text, so Nothing or an
            ' empty string goes straight to the data layer.
            Return oPersona.GetByName(name)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
