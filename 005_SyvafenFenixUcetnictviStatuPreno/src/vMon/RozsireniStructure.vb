' Holds extension content that has no named members. On reading, every child element of the
' extension is collected into Any, and on writing each stored XmlElement is emitted as given, in
' array order. objektID travels as an attribute typed as an XML token.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Partial Public Class RozsireniStructure
        
        ''' <summary>
        ''' Nothing or an empty array writes no child elements. The array order is the output order.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
        Private objektIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                ' After deserialization this holds every child element, because XmlAnyElement
                ' catches all elements not bound to another member, and this class has no other
                ' element members.
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                ' Nothing leaves the attribute out.
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
    End Class
End Namespace
