' Represents one info-channel article as read from or written to XML by XmlSerializer. It holds
' the title, link, guid, a UTF-8 HTML body carried as base64, category references, publication and
' validity dates, and an action. WasOpened records whether the user clicked the article.
' GetHtmlTextString decodes the stored body bytes into text.
Imports System.Xml.Serialization

Namespace Sylania.InfoChannel
''' <summary>
''' The root element is named Item with no namespace, and a nil root is not accepted.
''' </summary>
<Serializable(), System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.33440"), System.Diagnostics.DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"), XmlType(AnonymousType:=True), XmlRoot(Namespace:="", IsNullable:=False)> _
Public Class Item

    Private titleField As String
    Private linkField As String
    Private guidField As String
    ''' <summary>
    ''' Stored as raw bytes; XML carries them as base64 text. GetHtmlTextString turns them into a
    ''' string as UTF-8.
    ''' </summary>
    Private htmlTextField As Byte()
    ''' <summary>
    ''' Each array entry becomes its own repeated categoryRef element, with no wrapper element
    ''' around them.
    ''' </summary>
    Private categoryRefField As String()
    Private pubDateField As Date
    Private validFromField As Date
    Private validToField As Date
    ''' <summary>
    ''' Acts as the serializer's Specified flag for validTo. validTo is written only when this is
    ''' True, and reading a validTo element sets it to True.
    ''' </summary>
    Private validToFieldSpecified As Boolean
    Private actionField As action

    Private _wasOpened As Boolean

    Public Property title() As String
        Get
            Return Me.titleField
        End Get

        Set(ByVal Value As String)
            Me.titleField = value
        End Set
    End Property

    Public Property link() As String
        Get
            Return Me.linkField
        End Get

        Set(ByVal Value As String)
            Me.linkField = value
        End Set
    End Property

    Public Property guid() As String
        Get
            Return Me.guidField
        End Get

        Set(ByVal Value As String)
            Me.guidField = value
        End Set
    End Property

    <XmlElement(DataType:="base64Binary")> _
    Public Property htmlText() As Byte()
        Get
            Return Me.htmlTextField
        End Get

        Set(ByVal Value As Byte())
            Me.htmlTextField = value
        End Set
    End Property

    <XmlElement("categoryRef")> _
    Public Property categoryRef() As String()
        Get
            Return Me.categoryRefField
        End Get

        Set(ByVal Value As String())
            Me.categoryRefField = value
        End Set
    End Property

    ''' <summary>
    ''' Without a DataType, pubDate is serialized as a full dateTime including time, unlike the
    ''' validity dates.
    ''' </summary>
    Public Property pubDate() As Date
        Get
            Return Me.pubDateField
        End Get

        Set(ByVal Value As Date)
            Me.pubDateField = value
        End Set
    End Property

    ''' <summary>
    ''' The xs:date type keeps only the date part. For example, 2020-03-05 14:30 is written as
    ''' 2020-03-05.
    ''' </summary>
    <XmlElement(DataType:="date")> _
    Public Property validFrom() As Date
        Get
            Return Me.validFromField
        End Get

        Set(ByVal Value As Date)
            Me.validFromField = value
        End Set
    End Property

    <XmlElement(DataType:="date")> _
    Public Property validTo() As Date
        Get
            Return Me.validToField
        End Get

        Set(ByVal Value As Date)
            Me.validToField = value
        End Set
    End Property

    ''' <summary>
    ''' Excluded from XML, because it only controls whether validTo is emitted.
    ''' </summary>
    <XmlIgnore()> _
    Public Property validToSpecified() As Boolean
        Get
            Return Me.validToFieldSpecified
        End Get

        Set(ByVal Value As Boolean)
            Me.validToFieldSpecified = value
        End Set
    End Property

    Public Property action() As action
        Get
            Return Me.actionField
        End Get

        Set(ByVal Value As action)
            Me.actionField = value
        End Set
    End Property

    ''' <summary>
    ''' Informuje zda do uživatel klikl na článek
    ''' </summary>
    Public Property WasOpened() As Boolean
        Get
            Return _wasOpened
        End Get
        Set(ByVal value As Boolean)
            _wasOpened = value
        End Set
    End Property

    Public Function GetHtmlTextString() As String
        ' Decodes the raw bytes from the backing field, not a string already decoded.
        Return TextRoutines.UTF8BytesToString(htmlTextField)
    End Function

End Class
End Namespace
