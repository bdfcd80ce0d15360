' Read-only COM-visible copy of one RuianNetMOMC record from the service: the Friend constructor
' copies its codes and names through the Funkce converters and wraps its status in a Status
' object.
Imports Syvafen.KzrCom.srKzr

#If Config="Debug" Then
''' <summary>
''' MOMC
''' </summary>
#End If
<ComClass(RuianMOMC.ClassId, RuianMOMC.InterfaceId, RuianMOMC.EventsId)>
Public Class RuianMOMC

	''' <summary>
	''' These constants are the COM identities; changing any of them breaks clients already
	''' registered against them.
	''' </summary>
	Public Const ClassId As String = "705dfc0e-4981-4bd1-87e5-e74f2c7bbe83"
	Public Const InterfaceId As String = "f3825f59-bc32-4a63-866d-9448048fc70c"
	Public Const EventsId As String = "2bc9f1be-676e-4a68-a4b4-8a2c674c37f6"

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Only this assembly can fill an instance. momc is read without a Nothing check, so it must be
	''' set.
	''' </summary>
	Friend Sub New(ByVal momc As RuianNetMOMC)
		_Kod = Funkce.NaInt(momc.Kod)
		_Nazev = Funkce.NaString(momc.Nazev)
		_NazevObce = Funkce.NaString(momc.NazevObce)
		_NazevOkresu = Funkce.NaString(momc.NazevOkresu)
		_ObecKod = Funkce.NaInt(momc.ObecKod)
		_OkresKod = Funkce.NaInt(momc.OkresKod)
		_Status = New Status(momc.Status)
	End Sub

	Public ReadOnly Property Kod() As Integer
	Public ReadOnly Property Nazev() As String
	Public ReadOnly Property ObecKod() As Integer
	Public ReadOnly Property NazevObce() As String
	Public ReadOnly Property OkresKod() As Integer
	Public ReadOnly Property NazevOkresu() As String
	Public ReadOnly Property Status() As Status

End Class
