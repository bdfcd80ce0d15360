' Identifies the sending party by an id, a Name and a Contact. The id is written as an XML
' attribute. Name and Contact are created with the object, so a default Sender carries an empty id
' and child objects with no data.
Option Strict On
Option Explicit On

<System.Serializable(),  _
System.Diagnostics.DebuggerStepThrough(),  _
System.ComponentModel.DesignerCategory("code"),  _
Microsoft.VisualBasic.ComClass(Sender.ClassId, Sender.InterfaceId, Sender.EventsId),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")>  _
Public Class Sender

    Public Const ClassId As String = "453BD0B5-8043-4faa-A10C-EE933F658C1B"
    Public Const InterfaceId As String = "AD479769-F905-414c-B4CC-3ACF0BE7A729"
    Public Const EventsId As String = "E95E8287-9DBE-47d0-9AB8-F279D34C291C"

    Private mId As String = ""
	Private mName As Name = New Name
	Private mContact As Contact = New Contact

	Public Property Name() As Name
		Get
			Return mName
		End Get
		Set
			mName = value
		End Set
	End Property
    Public Property Contact() As Contact
		Get
			Return mContact
		End Get
		Set
			' Assigning Nothing gives a fresh Contact, so this property never returns Nothing. The
			' Name setter has no such check and stores Nothing as given.
			If value Is Nothing Then
				value = New Contact
			End If
			mContact = value
		End Set
	End Property
    <System.Xml.Serialization.XmlAttribute(DataType:="string")> _
    Public Property id As String
        Get
            Return mId
        End Get
        Set(value As String)
            mId = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class
