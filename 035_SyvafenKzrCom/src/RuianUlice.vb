' Read-only COM-visible copy of a RuianNetUlice record from the service: the street's code and
' name, the codes and names of its municipality and district, and a wrapped status.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianUlice.ClassId, RuianUlice.InterfaceId, RuianUlice.EventsId)>
Public Class RuianUlice

	Public Const ClassId As String = "94d3055d-f8e5-4fb9-9d9b-5b2c6e2e6157"
	Public Const InterfaceId As String = "759a0162-c022-4943-a6e9-46fca864ded3"
	Public Const EventsId As String = "3e0b573c-0e20-411e-935b-8efeadcfae25"

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Each member passes through a Funkce converter. ulice is read without a Nothing check, so it
	''' must be set.
	''' </summary>
	Friend Sub New(ByVal ulice As RuianNetUlice)
		_Kod = Funkce.NaInt(ulice.Kod)
		_Nazev = Funkce.NaString(ulice.Nazev)
		_NazevObce = Funkce.NaString(ulice.NazevObce)
		_NazevOkresu = Funkce.NaString(ulice.NazevOkresu)
		_ObecKod = Funkce.NaInt(ulice.ObecKod)
		_OkresKod = Funkce.NaInt(ulice.OkresKod)
		_Status = New Status(ulice.Status)
	End Sub

	Public ReadOnly Property Kod() As Integer
	Public ReadOnly Property Nazev() As String
	Public ReadOnly Property ObecKod() As Integer
	Public ReadOnly Property NazevObce() As String
	Public ReadOnly Property OkresKod() As Integer
	Public ReadOnly Property NazevOkresu() As String
	Public ReadOnly Property Status() As Status

End Class
