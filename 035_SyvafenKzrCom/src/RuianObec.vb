' Read-only COM-visible copy of a RuianNetObec record from the service, filled by the Friend
' constructor.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianObec.ClassId, RuianObec.InterfaceId, RuianObec.EventsId)>
Public Class RuianObec

	Public Const ClassId As String = "c6e11d4d-520b-4822-9623-5540134e2451"
	Public Const InterfaceId As String = "fb6f89f5-a74e-46a9-8124-da426bdb4880"
	Public Const EventsId As String = "45913f46-4894-43e2-9c2b-4c904354a8b5"

	Public Sub New()
		MyBase.New()
	End Sub

	Friend Sub New(ByVal obec As RuianNetObec)
		' A Nothing argument leaves every property at its default (0 or Nothing) instead of
		' failing, unlike the other Ruian record classes.
		If obec IsNot Nothing Then
			' Kod and Nazev are copied directly, without the Funkce converters used for the other
			' members.
			_Kod = obec.Kod
			_Nazev = obec.Nazev
			_NazevOkresu = Funkce.NaString(obec.NazevOkresu)
			_OkresKod = Funkce.NaInt(obec.OkresKod)
			_Status = New Status(obec.Status)
		End If
	End Sub

	Public ReadOnly Property Kod() As Integer
	Public ReadOnly Property OkresKod() As Integer
	Public ReadOnly Property Nazev() As String
	Public ReadOnly Property NazevOkresu() As String
	Public ReadOnly Property Status() As Status

End Class
