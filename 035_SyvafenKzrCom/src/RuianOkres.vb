' Read-only COM-visible copy of a RuianNetOkres record from the service, holding its code, its
' name and a wrapped status.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianOkres.ClassId, RuianOkres.InterfaceId, RuianOkres.EventsId)>
Public Class RuianOkres

	Public Const ClassId As String = "93775ab5-c496-465e-ae2c-243733675829"
	Public Const InterfaceId As String = "bd7a412a-f4a9-43cc-ac5c-5cda16f44884"
	Public Const EventsId As String = "f4a5feed-5652-451e-8517-b7129e6de2e9"

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' okr is read without a Nothing check, so it must be set. The parameterless constructor leaves
	''' Kod at 0 and the rest at Nothing.
	''' </summary>
	Friend Sub New(ByVal okr As RuianNetOkres)
		_Kod = Funkce.NaInt(okr.Kod)
		_Nazev = Funkce.NaString(okr.Nazev)
		_Status = New Status(okr.Status)
	End Sub

	Public ReadOnly Property Kod() As Integer
	Public ReadOnly Property Nazev() As String
	Public ReadOnly Property Status() As Status

End Class
