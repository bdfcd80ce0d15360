' COM-visible filter for Ulice lookups: clients set street, municipality and district codes or
' names, and DejUliceFiltr copies them into the service's RuianNetUliceFiltr.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianUliceFiltr.ClassId, RuianUliceFiltr.InterfaceId, RuianUliceFiltr.EventsId)>
Public Class RuianUliceFiltr

	Public Const ClassId As String = "23f11cb0-be10-49d2-a9c2-6c7ac08387b1"
	Public Const InterfaceId As String = "a38ab967-9581-44f4-ac7b-462d970d7210"
	Public Const EventsId As String = "f135ee44-d59c-4809-b912-07572db759d6"

	Public Sub New()
		MyBase.New()
	End Sub

	Public Property KodUlice() As Integer
	Public Property Ulice() As String
	Public Property KodOkresu() As Integer
	Public Property Okres() As String
	Public Property KodObce() As Integer
	Public Property Obec() As String

	''' <summary>
	''' This is Friend, so COM clients cannot call it. Unset properties are still 0 or Nothing here,
	''' and the Funkce nullable converters decide how they are sent.
	''' </summary>
	Friend Function DejUliceFiltr() As RuianNetUliceFiltr
		Return New RuianNetUliceFiltr With {
			.KodUlice = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodUlice),
			.Ulice = Syvafen.KzrCom.Funkce.NaNullableString(Me.Ulice),
			.KodObce = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodObce),
			.KodOkresu = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodOkresu),
			.Obec = Syvafen.KzrCom.Funkce.NaNullableString(Me.Obec),
			.Okres = Syvafen.KzrCom.Funkce.NaNullableString(Me.Okres)
			}
	End Function

End Class
