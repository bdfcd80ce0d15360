' Holds four pasivaType values for the RozvahaVyhlaska503 XML document, which XmlSerializer writes
' as the elements ObdobiMinule, VyseHruba, Uprava and VyseCista in the RozvahaVyhlaska503
' namespace. No constructor is declared, so all four start as Nothing and only assigned ones are
' written.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox

    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Public Class RozvahaVyhlaska503Pasiva

        ''' <summary>
        ''' The four members share one type and are stored independently; nothing here derives
        ''' VyseCista from VyseHruba and Uprava or checks them against each other.
        ''' </summary>
        Private obdobiMinuleField As pasivaType

        Private vyseHrubaField As pasivaType

        Private upravaField As pasivaType

        Private vyseCistaField As pasivaType

        Public Property ObdobiMinule() As pasivaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property

        Public Property VyseHruba() As pasivaType
            Get
                Return Me.vyseHrubaField
            End Get
            Set
                Me.vyseHrubaField = value
            End Set
        End Property

        Public Property Uprava() As pasivaType
            Get
                Return Me.upravaField
            End Get
            Set
                Me.upravaField = value
            End Set
        End Property

        Public Property VyseCista() As pasivaType
            Get
                Return Me.vyseCistaField
            End Get
            Set
                Me.vyseCistaField = value
            End Set
        End Property
    End Class

End Namespace
