' Carries a text value and a language tag for XML serialization. Value becomes the element's text
' content, and lang is left out of the output. The same type serves as the name of both a Contact
' and a Sender.
Option Strict On
Option Explicit On

<System.Serializable(),  _
System.Diagnostics.DebuggerStepThrough(),  _
System.ComponentModel.DesignerCategory("code"),  _
Microsoft.VisualBasic.ComClass(Name.ClassId, Name.InterfaceId, Name.EventsId),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")>  _
Public Class Name

    Public Const ClassId As String = "38E6FA85-D410-4ad3-94F6-24555FFD92D3"
    Public Const InterfaceId As String = "69F809A4-D848-42da-B190-F0F4E4A3A1FB"
    Public Const EventsId As String = "199CC459-1138-41f1-8D0B-251A9F767F98"

    ''' <summary>
    ''' Only this initializer writes the field, and the lang setter discards its argument, so lang
    ''' returns "cz" on every instance.
    ''' </summary>
    Private _LanguageField As String = "cz"

    ''' <summary>
    ''' Stays Nothing until Value is assigned.
    ''' </summary>
    Private _ValueField As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property lang() As String
        Get
            Return Me._LanguageField
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Property Value() As String
        Get
            Return Me._ValueField
        End Get
        Set(ByVal value As String)
            Me._ValueField = value
        End Set
    End Property

End Class
