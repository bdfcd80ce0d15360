' COM-visible filter for Obec lookups: clients set district and municipality codes or names, and
' DejObecFiltr copies them into the service's RuianNetObecFiltr.
Imports Syvafen.KzrCom.srKzr
''' <summary>
''' Obec filtr
''' </summary>
<ComClass(RuianObecFiltr.ClassId, RuianObecFiltr.InterfaceId, RuianObecFiltr.EventsId)>
Public Class RuianObecFiltr

	Public Const ClassId As String = "0add70f0-0aaa-4630-8f11-2e2f335c0b0d"
	Public Const InterfaceId As String = "02c97ecc-f9f9-47de-bc44-f8ebe4e216f5"
	Public Const EventsId As String = "ebf36311-d000-4ad0-a267-ed476a443f00"

	Public Sub New()
		MyBase.New()
	End Sub

	Public Property KodOkresu() As Integer
	Public Property Okres() As String
	Public Property KodObce() As Integer
	Public Property Obec() As String

	''' <summary>
	''' This is Friend, so only this assembly builds the filter. Every value passes through the
	''' Funkce nullable converters, which decide how an unset 0 or Nothing is sent.
	''' </summary>
	Friend Function DejObecFiltr() As RuianNetObecFiltr
		Return New RuianNetObecFiltr With {
			.KodObce = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodObce),
			.KodOkresu = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodOkresu),
			.Obec = Syvafen.KzrCom.Funkce.NaNullableString(Me.Obec),
			.Okres = Syvafen.KzrCom.Funkce.NaNullableString(Me.Okres)
			}
	End Function

End Class
