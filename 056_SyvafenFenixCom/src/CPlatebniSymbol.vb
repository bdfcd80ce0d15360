Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices


''' <summary>
''' Platební symbol
''' </summary>
<ComClass(CPlatebniSymbol.ClassId, CPlatebniSymbol.InterfaceId, CPlatebniSymbol.EventsId)> _
Public Class CPlatebniSymbol

#Region "GUIDs"
	' These  GUIDs provide the COM identity for this class 
	' and its COM interfaces. If you change them, existing 
	' clients will no longer be able to access the class.
    Public Const ClassId As String = "1595c1a8-31d6-4c6c-b00f-9a64be4eb591"
    Public Const InterfaceId As String = "49e03cd3-44ef-4e2b-a4ef-d7702ce9f215"
    Public Const EventsId As String = "6d461ddf-dea3-4622-b75e-c23c493d637f"
#End Region

#Region "Implemented Interface Properties"
	''' <summary>
	''' platební symbol
	''' </summary>
	''' <remarks>Používá se dvěma způsoby v závislosti na kontextu:
	''' 1) načteno z databáze - správný/aktuální
	''' 2) zadáno uživatelem - v některých metodách se používá jako filtrační prostředek v některých - lze zadat i prázdný nebo neúplný platební symbol</remarks>
	Public Property Hodnota() As String
		Get
			Return mHodnota
		End Get
		Set(ByVal Value As String)

			' Invalid input throws with the validator's text as the message and leaves the stored
			' value unchanged. An empty string always fails, so this setter cannot restore "".
			Dim Vysledek As CValidateResult
			Vysledek = ValidovatRetezecZdaJePlatebnimSymbolem(Value)
			If Vysledek.Result = enValRes.enValRes_Invalid Then
				Throw New System.Exception(Vysledek.Text)
			End If


			mHodnota = Value
		End Set
	End Property
    Public Function DatKlon() As CPlatebniSymbol
        Dim Ret As New CPlatebniSymbol
		' Copies the field directly, bypassing validation, so an unset "" value survives cloning.
		Ret.mHodnota = mHodnota
		Return Ret
	End Function
	Public Function HodnotaBylaNastavena() As Boolean
        ' False only for the initial "" or a copy of it, because the setter rejects empty strings.
        Return mHodnota.Length > 0
	End Function
    Public Function ValidovatRetezecZdaJePlatebnimSymbolem(ByVal aRetezec As String) As CValidateResult

        Dim Ret As New CValidateResult


        ' Accepted: 1 to 10 characters, digits only; "0123456789" passes, "12345678901" fails on
        ' length. Nothing raises NullReferenceException here instead of giving a result.
        If aRetezec.Length <= 0 Then
            Ret.Result = enValRes.enValRes_Invalid
            Ret.Text = "Řetezec '" & aRetezec & "' není platebním symbolem - je prázdný."

        ElseIf aRetezec.Length > 10 Then
            Ret.Result = enValRes.enValRes_Invalid
            Ret.Text = "Řetezec '" & aRetezec & "' není platebním symbolem - je delší než 10 znaků."

        ElseIf Not Spol.Funkce.RetezecObsahujePouzeCislice(aRetezec) Then
            Ret.Result = enValRes.enValRes_Invalid
            Ret.Text = "Řetezec '" & aRetezec & "' není platebním symbolem - neobsahuje pouze jen číslice."

        End If

        Return Ret

    End Function

#End Region

	Public Sub New()
		MyBase.New()
        mHodnota = ""
	End Sub

#Region "Member Data"
	' --- data
	Private mHodnota As String
#End Region

End Class
