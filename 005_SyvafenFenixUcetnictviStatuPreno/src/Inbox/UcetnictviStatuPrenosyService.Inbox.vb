' Defines two classes that XmlSerializer maps to and from XML in namespaced message schemas.
' DatumCasType carries a date-time as an element's text, along with an optional token attribute
' and any other attributes found on the element. SeznamVykazuPozadavekType holds one date element
' and two repeated element lists, each bound to its own namespace. Neither class has logic beyond
' storing what the serializer reads or writes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Inbox
    
    ''' <summary>
    ''' The XmlInclude entries let the serializer accept and emit the three listed derived types
    ''' wherever a DatumCasType is expected, marking them with xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumCasUdrzbaPosledniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumCasRozsahOdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumCasRozsahDoType))>  _
    Public Class DatumCasType
        
        Private objektIDField As String
        
        ''' <summary>
        ''' Collects every attribute that no other property maps, so unknown attributes survive a
        ''' read-then-write round trip.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As Date
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element text is read and written as an xsd:dateTime, so text that is not a valid
        ''' date-time makes deserialization fail.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            ' An upper bound of -1 creates a zero-length array, so AnyAttr starts empty rather
            ' than Nothing.
            Me.anyAttrField = New System.Xml.XmlAttribute(-1) {}
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class SeznamVykazuPozadavekType
        
        Private datumVykazField As DatumVykazType
        
        Private icField() As SubjektICOType
        
        Private typDatoveZpravyField() As TypDatoveZpravyType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DatumVykaz() As DatumVykazType
            Get
                Return Me.datumVykazField
            End Get
            Set
                Me.datumVykazField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With XmlElement on an array, each entry becomes its own sibling IC element with no
        ''' wrapper, and a Nothing array writes no IC elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("IC", [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType()
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized like IC, as one TypDatoveZpravy element per entry in the same namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType()
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
    End Class
    
End Namespace
