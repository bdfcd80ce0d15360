' Maps the SoupisPohledavekPodminenych XML document for XmlSerializer with the same root-and-rows
' shape as the other Soupis classes: a VykazHlavicka header and repeated VykazRadek elements. Each
' row holds seven members, from UcetPodrozvahovy through Castka and ZmenyOceneni, and its
' constructor creates all seven, so a fresh row writes every element. CinnostType and
' VecnyTitulType are declared here under their schema names and add nothing to IdentifikatorType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox
    ''' <summary>
    ''' Same members as the other statement roots, but its namespace keeps this document's elements
    ''' apart from theirs, so one root class cannot stand in for another.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1")>  _
    Public Class PohledavkyPodmineneSoupis

        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' A fixed-size array shared with whoever assigned it; grow it by assigning a new, longer
        ''' array.
        ''' </summary>
        Private vykazRadekField() As PohledavkyPodmineneSoupisVykazRadek

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Rows are written as sibling VykazRadek elements with no wrapper. Nothing or an empty
        ''' array writes no rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>
        Public Property VykazRadek() As PohledavkyPodmineneSoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
            ' Upper bound -1 means Length 0, so a new root has no rows but a usable array.
            Me.vykazRadekField = New PohledavkyPodmineneSoupisVykazRadek(-1) {}
            Me.vykazHlavickaField = New VykazUcetniHlavickaType()
        End Sub
    End Class

    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1")>  _
    Public Class PohledavkyPodmineneSoupisVykazRadek

        ''' <summary>
        ''' Typed UcetSyntetickyCisloType like the account field of the other rows, but written
        ''' under the element name UcetPodrozvahovy.
        ''' </summary>
        Private ucetPodrozvahovyField As UcetSyntetickyCisloType

        Private partnerICField As IdentifikacniCisloType2

        Private splatnostPredpokladanaDatumField As DatumXMLOmezenyRozsahType

        Private cinnostField As CinnostType

        Private vecnyTitulField As VecnyTitulType

        Private castkaField As FinancniCastkaKladnaType

        Private zmenyOceneniField As FinancniCastkaType

        Public Property UcetPodrozvahovy() As UcetSyntetickyCisloType
            Get
                Return Me.ucetPodrozvahovyField
            End Get
            Set
                Me.ucetPodrozvahovyField = value
            End Set
        End Property

        Public Property PartnerIC() As IdentifikacniCisloType2
            Get
                Return Me.partnerICField
            End Get
            Set
                Me.partnerICField = value
            End Set
        End Property

        Public Property SplatnostPredpokladanaDatum() As DatumXMLOmezenyRozsahType
            Get
                Return Me.splatnostPredpokladanaDatumField
            End Get
            Set
                Me.splatnostPredpokladanaDatumField = value
            End Set
        End Property

        Public Property Cinnost() As CinnostType
            Get
                Return Me.cinnostField
            End Get
            Set
                Me.cinnostField = value
            End Set
        End Property

        Public Property VecnyTitul() As VecnyTitulType
            Get
                Return Me.vecnyTitulField
            End Get
            Set
                Me.vecnyTitulField = value
            End Set
        End Property

        Public Property Castka() As FinancniCastkaKladnaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property

        Public Property ZmenyOceneni() As FinancniCastkaType
            Get
                Return Me.zmenyOceneniField
            End Get
            Set
                Me.zmenyOceneniField = value
            End Set
        End Property

        ''' <summary>
        ''' Each of the seven members gets its own new object, so fresh rows share none. The
        ''' assignments are independent, and their order here has no effect on the XML.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.castkaField = New FinancniCastkaKladnaType()
            Me.cinnostField = New CinnostType()
            ' Created empty like the rest; set it to Nothing on a row that should carry no
            ' SplatnostPredpokladanaDatum element.
            Me.splatnostPredpokladanaDatumField = New DatumXMLOmezenyRozsahType()
            Me.partnerICField = New IdentifikacniCisloType2()
            Me.ucetPodrozvahovyField = New UcetSyntetickyCisloType()
            Me.vecnyTitulField = New VecnyTitulType()
            Me.zmenyOceneniField = New FinancniCastkaType()
        End Sub
    End Class

    ''' <summary>
    ''' Keeps the plain schema name CinnostType in the SoupisPohledavekPodminenych namespace. The
    ''' other statements map their own CinnostType to CinnostType1 and CinnostType2 through
    ''' TypeName, since the Inbox namespace can hold only one class of each name.
    ''' </summary>
    <System.SerializableAttribute(),  _
       System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
       System.Diagnostics.DebuggerStepThroughAttribute(),  _
       System.ComponentModel.DesignerCategoryAttribute("code"),  _
       System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1")>  _
    Public Class CinnostType
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class


    ''' <summary>
    ''' Same arrangement as CinnostType: VecnyTitulType2 and VecnyTitulType3 carry this schema name
    ''' for the other statements' namespaces.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1")>  _
    Public Class VecnyTitulType
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class


End Namespace
