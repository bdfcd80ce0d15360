' Holds a contact record made of a Name object plus telephone and email strings, marked
' serializable and exposed to COM. Each field starts with an object or an empty string, so a new
' instance holds no Nothing values until a caller assigns one.
Option Strict On
Option Explicit On

<System.Serializable(),  _
System.Diagnostics.DebuggerStepThrough(),  _
System.ComponentModel.DesignerCategory("code"),  _
Microsoft.VisualBasic.ComClass(Contact.ClassId, Contact.InterfaceId, Contact.EventsId),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")>  _
Public Class Contact

    ''' <summary>
    ''' The ComClass attribute above reads these three GUIDs, so changing them changes the class's
    ''' COM identity.
    ''' </summary>
    Public Const ClassId As String = "963E531A-52F6-4e10-90AB-4B0BB2EE2F5E"
    Public Const InterfaceId As String = "E6240694-3542-4969-AAF2-AC8D2B4493FF"
    Public Const EventsId As String = "A41835D2-1DAF-444a-9576-36874EEB4A6D"

    Private mName As Name = New Name
    Private mTelephone As String = ""
	Private mEmail As String = ""
	
	Public Property Name() As Name
		Get
			Return mName
		End Get
		Set
			' Unlike Sender.Contact, this setter keeps Nothing when Nothing is assigned.
			mName = value
		End Set
	End Property
	Public Property Telephone() As String
		Get
			Return mTelephone
		End Get
		Set
			mTelephone = value
		End Set
	End Property
	Public Property Email() As String
		Get
			Return mEmail
		End Get
		Set
			mEmail = value
		End Set
	End Property
	
	Public Sub New()
		MyBase.New()
	End Sub

End Class
