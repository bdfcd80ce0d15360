' Wraps one DokumentObsahType as the Text child element in the attachment schema's namespace, and
' leaves that element out when Text is Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaATextType
        
        ''' <summary>
        ''' With Text unset, an instance that a parent includes still serializes, as an empty
        ''' element.
        ''' </summary>
        Private textField As DokumentObsahType
        
        '''<remarks/>
        Public Property Text() As DokumentObsahType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
End Namespace
