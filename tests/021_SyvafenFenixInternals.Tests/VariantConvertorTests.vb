Imports System.Globalization
Imports System.Threading
Imports Syvafen.Fenix.Internals
Imports Xunit

Public Class VariantConvertorTests
    <Fact>
    Public Sub NumberIsReadWholeInTheCurrentCulture()
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("cs-CZ")
        Try
            Assert.Equal(12.75, CDbl(New VariantConvertor().ToNullableLong("12,75")))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
