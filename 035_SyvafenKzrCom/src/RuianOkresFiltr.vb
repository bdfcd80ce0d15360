' COM-visible filter for Okres lookups with a code and a name, turned into the service's
' RuianNetOkresFiltr by DejOkresFiltr.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianOkresFiltr.ClassId, RuianOkresFiltr.InterfaceId, RuianOkresFiltr.EventsId)>
Public Class RuianOkresFiltr

	Public Const ClassId As String = "ad400022-0cc3-4e2a-b9bb-d5774bba2cb7"
	Public Const InterfaceId As String = "484a6414-ae5f-4e43-9f0c-21b7231556f0"
	Public Const EventsId As String = "3bad5ec4-655d-43cd-a5b7-90782404e6ff"

	Public Sub New()
		MyBase.New()
	End Sub

	Public Property KodOkresu() As Integer
	Public Property Okres() As String

	''' <summary>
	''' This can be called only inside this assembly. Both values go through the Funkce nullable
	''' converters before reaching the service.
	''' </summary>
	Friend Function DejOkresFiltr() As RuianNetOkresFiltr
		Return New RuianNetOkresFiltr With {
			.KodOkresu = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodOkresu),
			.Okres = Syvafen.KzrCom.Funkce.NaNullableString(Me.Okres)
			}
	End Function

End Class
