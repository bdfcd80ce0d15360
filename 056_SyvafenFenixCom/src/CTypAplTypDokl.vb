' Pairs an application type with two integer lists holding document type ids and document type
' abbreviations. Both lists are created lazily on the first read of their properties, so a new
' instance holds no lists. DatKlon copies the enum and clones only the lists that already exist.
Imports System.Runtime.InteropServices

Imports Syvafen.Fenix.Spol

<ComClass(CTypAplTypDokl.ClassId, CTypAplTypDokl.InterfaceId, CTypAplTypDokl.EventsId)> _
Public Class CTypAplTypDokl
	Public Const ClassId As String = "7a38206c-8f51-417e-94e0-3d91b8f1dcca"
	Public Const InterfaceId As String = "69d34db5-6e52-438e-9ea8-2eb88836e7b6"
    Public Const EventsId As String = "dec4ec68-5951-4317-afb6-2e75972d1859"

	' ---------------------------------------------------------------------------------
	Private Sub Inicializace()

        ' Nothing gives the enum's zero value; both lists stay Nothing until their
        ' first read.
        mTypAplikace = Nothing
        mIdTypDokladuSez = Nothing
        mZkratkaTypDokladuSez = Nothing

    End Sub

    Public Sub New()
		MyBase.New()

        Inicializace()

    End Sub


#Region "Member Data"
    Private mTypAplikace As enTypAplikace
	Private mIdTypDokladuSez As CInt32Sez
	Private mZkratkaTypDokladuSez As CInt32Sez
#End Region

#Region "Implemented Interface Properties"
    Public Property TypAplikace() As enTypAplikace
        Get
            Return mTypAplikace
        End Get
        Set(ByVal Value As enTypAplikace)
            mTypAplikace = Value
        End Set
    End Property

    ''' <summary>
    ''' The returned object is the stored list, so callers can Add to it directly and the change
    ''' persists in this object.
    ''' </summary>
    Public ReadOnly Property Seznam_TypDokladuId() As CInt32Sez
		Get
			If mIdTypDokladuSez Is Nothing Then
				mIdTypDokladuSez = New CInt32Sez
			End If
			Return mIdTypDokladuSez
		End Get
	End Property

	Public ReadOnly Property Seznam_TypDokladuZkratka() As CInt32Sez
		Get
			If mZkratkaTypDokladuSez Is Nothing Then
				mZkratkaTypDokladuSez = New CInt32Sez
			End If
			Return mZkratkaTypDokladuSez
		End Get
	End Property

	''' <summary>
	''' Vrací kopii objektu
	''' </summary>
	''' <returns>Kopie s kompletní hloubkou klonování</returns>
	Public Function DatKlon() As CTypAplTypDokl
		' The new instance's constructor leaves both lists Nothing, so a list never read on the
		' source stays Nothing on the copy instead of becoming an empty list.
		Dim Ret As New CTypAplTypDokl

        Ret.mTypAplikace = Me.mTypAplikace

		If mIdTypDokladuSez IsNot Nothing Then
			Ret.mIdTypDokladuSez = mIdTypDokladuSez.DatKlon
		End If

		If mZkratkaTypDokladuSez IsNot Nothing Then
			Ret.mZkratkaTypDokladuSez = mZkratkaTypDokladuSez.DatKlon
		End If

		Return Ret
	End Function
#End Region ' --- Implemented Interface Properties


End Class
