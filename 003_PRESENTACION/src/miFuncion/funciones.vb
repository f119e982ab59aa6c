Namespace miFuncion
Public Class funciones
    Public Function getValor(texto As String) As Decimal
        Dim valor As Decimal
        If texto.Contains(",") Then
            valor = Decimal.Parse(texto.Trim)
        Else
            ' Text without a comma gets ",00" appended before conversion, so "1000" becomes
            ' "1000,00".
            valor = texto + ",00"
        End If
        Return valor
    End Function

    'función que nos permite agregar decimales al final de la cadena, en caso de
    'que el usuario haya ingresado algo como "1000" y no "1000,00"
    Public Function CompletaDecimales(texto As String) As Decimal
        Dim i As Integer
        Dim txt As String = texto
        Dim buscar As String = ","
        i = txt.IndexOf(buscar)
        ' Only text without any comma is changed, and the result is converted to Decimal on
        ' return.
        If i = -1 Then
            texto = txt & ",00"
        ElseIf i > 0 Then
            texto = txt
        End If

        Return texto
    End Function

    'funcion que hace que el texto posea exactamente como cadena, la primera en mayúscula
    'igualmente se puede hacer con el resto del texto
    Public Function PrimeraMayus(texto As String) As String
        Dim resto
        Dim primera
        Dim longitud As Integer = Len(texto)
        resto = Mid(texto, 2, longitud)
        ' The text must hold at least one character; "casa" returns "Casa".
        primera = UCase(texto.Substring(0, 1))
        Return primera + resto
    End Function

    'Funcion que separa los numeros dentro de la cadena, pudiendo utilizarlo como referencias del documento
    Public Function Numeros(ByVal cadena As String) As Long
        Dim longitud As Integer = Len(cadena)
        Dim i As Integer
        Dim sNumeros As String
        Dim caracter As String

        For i = 1 To longitud
            caracter = Mid(cadena, i, 1)
            ' Only digits are kept, so "FAC-12A3" gives 123.
            If IsNumeric(caracter) Then
                sNumeros = sNumeros + caracter
            End If
        Next

        Return sNumeros
    End Function

End Class
End Namespace
