' COM-visible search criteria: clients set any of the codes and names, then code in this assembly
' calls DejMomcFiltr to copy them into the service's RuianNetMOMCFiltr.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianMOMCfiltr.ClassId, RuianMOMCfiltr.InterfaceId, RuianMOMCfiltr.EventsId)>
Public Class RuianMOMCfiltr

	Public Const ClassId As String = "6dd6b841-c11c-41ea-8a38-b4473dc30189"
	Public Const InterfaceId As String = "493c4704-83ee-4644-8863-05367d827b52"
	Public Const EventsId As String = "0a1ec390-5fdd-4107-9c8d-231bb34d7975"

	Public Sub New()
		MyBase.New()
	End Sub

	Public Property KodMOMC() As Integer
	Public Property MOMC() As String
	Public Property KodOkresu() As Integer
	Public Property Okres() As String
	Public Property KodObce() As Integer
	Public Property Obec() As String

	''' <summary>
	''' This is Friend, so COM clients cannot call it. Properties that were never set are still 0 or
	''' Nothing here, and the Funkce nullable converters decide how those values are sent.
	''' </summary>
	Friend Function DejMomcFiltr() As RuianNetMOMCFiltr
		Return New RuianNetMOMCFiltr With {
			.KodMOMC = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodMOMC),
			.MOMC = Syvafen.KzrCom.Funkce.NaNullableString(Me.MOMC),
			.KodObce = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodObce),
			.KodOkresu = Syvafen.KzrCom.Funkce.NaNullableInt(Me.KodOkresu),
			.Obec = Syvafen.KzrCom.Funkce.NaNullableString(Me.Obec),
			.Okres = Syvafen.KzrCom.Funkce.NaNullableString(Me.Okres)
			}
	End Function

End Class
