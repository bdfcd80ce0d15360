Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices


''' <summary>
''' Rodné číslo
''' </summary>
<ComClass(CRodneCislo.ClassId, CRodneCislo.InterfaceId, CRodneCislo.EventsId)> _
Public Class CRodneCislo

#Region "GUIDs"
	' These  GUIDs provide the COM identity for this class 
	' and its COM interfaces. If you change them, existing 
	' clients will no longer be able to access the class.
	Public Const ClassId As String = "c2726173-aef3-4476-bed3-a48e97db826f"
	Public Const InterfaceId As String = "47e766e3-db00-4094-af59-7024def19469"
	Public Const EventsId As String = "024fbdca-d1dd-4649-aa91-ab79e0cfee8b"
#End Region

#Region "Implemented Interface Properties"
	''' <summary>
	''' Rodné číslo
	''' </summary>
	Public Property Hodnota() As String
		Get
			Return mHodnota
		End Get
		Set(ByVal value As String)
			' Not validated here; callers must run ValidovatRetezecZdaJeRodnymCislem themselves.
			' Assigning Nothing makes HodnotaBylaNastavena throw.
			mHodnota = value
		End Set
	End Property

    Public Function DatKlon() As CRodneCislo
        Dim Ret As New CRodneCislo
        Ret.mHodnota = mHodnota
        Return Ret
    End Function

    Public Function HodnotaBylaNastavena() As Boolean
        Return mHodnota.Length > 0
	End Function
	Public Function ValidovatRetezecZdaJeRodnymCislem(ByVal aRetezec As String) As CValidateResult

		Dim Ret As New CValidateResult


		' Only a length of 9 or 10 and digits only are checked; "123456789" passes, "12345" fails
		' as too short. Nothing raises NullReferenceException.
		If aRetezec.Length < 9 Then
			Ret.Result = EnValRes.enValRes_Invalid
			Ret.Text = "Řetezec '" & aRetezec & "' není rodným číslem - je kratší než 9 znaků."

		ElseIf aRetezec.Length > 10 Then
			Ret.Result = EnValRes.enValRes_Invalid
			Ret.Text = "Řetezec '" & aRetezec & "' není rodným číslem - je delší než 10 znaků."

		ElseIf Not Spol.Funkce.RetezecObsahujePouzeCislice(aRetezec) Then
			Ret.Result = EnValRes.enValRes_Invalid
			Ret.Text = "Řetezec '" & aRetezec & "' není rodným číslem - neobsahuje pouze jen číslice."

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
