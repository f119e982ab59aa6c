Imports System.Globalization
Imports System.Threading
Imports PRESENTACION.miFuncion
Imports Xunit

Public Class FuncionesTests
    Private ReadOnly f As New funciones

    <Fact>
    Public Sub DecimalesConComa()
        Dim anterior = Thread.CurrentThread.CurrentCulture
        ' getValor and CompletaDecimales read the current culture, and es-ES uses a comma as its
        ' decimal separator. The old culture is restored in Finally so other tests are not
        ' affected.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Try
            Assert.Equal(1000D, f.getValor("1000"))
            ' The spaces around the text are ignored.
            Assert.Equal(12.5D, f.getValor(" 12,5 "))
            Assert.Equal(1000D, f.CompletaDecimales("1000"))
            Assert.Equal(7.25D, f.CompletaDecimales("7,25"))
        Finally
            Thread.CurrentThread.CurrentCulture = anterior
        End Try
    End Sub

    <Fact>
    Public Sub PrimeraMayus()
        Assert.Equal("Casa blanca", f.PrimeraMayus("casa blanca"))
    End Sub

    <Fact>
    Public Sub Numeros()
        ' Only the digits are kept: "FAC-12A3" gives 1, 2, 3, that is 123.
        Assert.Equal(123, f.Numeros("FAC-12A3"))
        ' The L suffix is needed because 202612160042 is beyond the range of Integer.
        Assert.Equal(202612160042L, f.Numeros("REF-20261216/0042"))
    End Sub
End Class
