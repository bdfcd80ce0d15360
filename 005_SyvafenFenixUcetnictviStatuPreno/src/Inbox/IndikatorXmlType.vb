' Serializes an indicator whose XML text is a Boolean, with an optional objektID token attribute
' and any further attributes collected in AnyAttr. The XmlInclude attributes let the serializer
' accept PriznakType, ZaverkaUcetniMimoradnaType and ZobrazitHromadneZpravyType wherever this type
' is declared, marking them with xsi:type.
Imports System.Xml.Serialization

Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"), _
    XmlInclude(GetType(PriznakType)), XmlInclude(GetType(ZaverkaUcetniMimoradnaType)), XmlInclude(GetType(ZobrazitHromadneZpravyType))> _
    Public Class IndikatorXmlType
        
        Private objektIDField As String
        
        ''' <summary>
        ''' No constructor fills this field, unlike PocetType, so it stays Nothing until assigned
        ''' and callers must check for Nothing before reading Length.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As Boolean
        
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
        ''' Written as the element's text content, so the element text is true or false.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Boolean
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
End Namespace
