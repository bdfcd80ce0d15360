' Holds one XML row that pairs a comment body with related-item text, shaped for the serializer by
' the class attributes.
Imports System.Xml.Serialization
Namespace Inbox
''' <summary>
''' AnonymousType makes the serializer treat this as an inline element type with no named schema
''' type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.81.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class _polozkaETypeRadek
    
    Private komentarField As _dokumentObsahType
    
    Private polozkaSouvisejiciField As TextType
    
    Public Property Komentar() As _dokumentObsahType
        Get
            Return Me.komentarField
        End Get
        Set
            Me.komentarField = value
        End Set
    End Property
    
    Public Property PolozkaSouvisejici() As TextType
        Get
            Return Me.polozkaSouvisejiciField
        End Get
        Set
            Me.polozkaSouvisejiciField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both fields start as empty instances, so either property returns an object rather than
    ''' Nothing unless a caller assigns Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.polozkaSouvisejiciField = New TextType
        Me.komentarField = New _dokumentObsahType
    End Sub
End Class
End Namespace
