' Describes a message header: an identifier, a test flag, a preparation timestamp string, the
' sending party and a source string. The constructor fills ID, Source and Prepared from Spolecne
' helpers, so each new header gets an identifier and the current local time without the caller
' setting them. Test stays False unless set.
Option Strict On
Option Explicit On

<System.Serializable(),  _
System.Diagnostics.DebuggerStepThrough(),  _
System.ComponentModel.DesignerCategory("code"),  _
Microsoft.VisualBasic.ComClass(Header.ClassId, Header.InterfaceId, Header.EventsId),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")>  _
Public Class Header
    Public Const ClassId As String = "77B31AF4-B63D-486e-BAC6-53FDC580CF74"
    Public Const InterfaceId As String = "F7568D69-7721-4888-8F02-86F3B2F66548"
    Public Const EventsId As String = "4E4DE7E0-CCAC-4e0f-B156-E708F7F59FE1"
	
	Private mId As String = ""
	Private mTest As Boolean = False
	Private mPrepared As String = ""
	Private mSender As Sender = New Sender
	Private mSource As String = ""

	
	Public Property [ID]() As String
		Get
			Return mId
		End Get
		Set
			mId = value
		End Set
	End Property
	Public Property Test() As Boolean
		Get
			Return mTest
		End Get
		Set
			mTest = value
		End Set
	End Property
	Public Property Prepared() As String
		Get
			Return mPrepared
		End Get
		Set
			mPrepared = value
		End Set
	End Property
	Public Property Sender() As Sender
		Get
			Return mSender
		End Get
		Set
			' When Nothing is assigned, an empty Sender is stored instead, so Sender keeps
			' returning an object that callers can read Contact and Name from.
			If value Is Nothing Then
				value = New Sender
			End If
			mSender = value
		End Set
	End Property
	Public Property Source() As String
		Get
			Return mSource
		End Get
		Set
			mSource = value
		End Set
	End Property	

	Public Sub New()
		MyBase.New()
		Me.ID = Spolecne.NewGuid(False)
		Me.Source = Spolecne.HeaderSource
		' DateTime.Now is local time, and Spolecne.DatumCasFormated formats it into the string
		' that Prepared holds.
		Me.Prepared = Spolecne.DatumCasFormated(System.DateTime.Now())
	End Sub

End Class
