' Maps the root of the SoupisZavazkuPodminenych XML document for XmlSerializer: one VykazHlavicka
' header followed by ZavazkyPodmineneSoupisVykazRadek rows, each written as its own VykazRadek
' element with no wrapper.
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
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1")>  _
    Public Class ZavazkyPodmineneSoupis

        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private vykazRadekField() As ZavazkyPodmineneSoupisVykazRadek

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>
        Public Property VykazRadek() As ZavazkyPodmineneSoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
            ' Upper bound -1 gives a zero-length array, so VykazRadek.Length is 0 rather than a
            ' null reference, and the header object exists before any rows are added.
            Me.vykazRadekField = New ZavazkyPodmineneSoupisVykazRadek(-1) {}
            Me.vykazHlavickaField = New VykazUcetniHlavickaType()
        End Sub
    End Class
End Namespace
