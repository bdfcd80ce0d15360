' Maps the SoupisPohledavek XML document for XmlSerializer: a root with a VykazHlavicka header and
' repeated VykazRadek rows. Each row holds an account, a partner identifier, a due date, Cinnost
' and VecnyTitul codes and two FinancniCastkaType amounts. Both constructors create every child
' object up front, so a fresh root has a header and an empty row array, and a fresh row writes all
' seven elements. CinnostType2 and VecnyTitulType3 give this namespace its own CinnostType and
' VecnyTitulType schema types.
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
       System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1")>  _
    Public Class PohledavkySoupis

        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' Rows live in a fixed-size array, and the class offers no add method, so assign a new
        ''' array to add or remove rows.
        ''' </summary>
        Private vykazRadekField() As PohledavkySoupisVykazRadek

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes one VykazRadek element directly under the root. With two
        ''' entries the XML holds two sibling VykazRadek elements, and with none it holds no row
        ''' element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>
        Public Property VykazRadek() As PohledavkySoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
            ' Upper bound -1 yields a zero-length array, so VykazRadek.Length is 0 on a new root
            ' rather than throwing on Nothing.
            Me.vykazRadekField = New PohledavkySoupisVykazRadek(-1) {}
            Me.vykazHlavickaField = New VykazUcetniHlavickaType()
        End Sub
    End Class

    <System.SerializableAttribute(),  _
       System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
       System.Diagnostics.DebuggerStepThroughAttribute(),  _
       System.ComponentModel.DesignerCategoryAttribute("code"),  _
       System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1")>  _
    Public Class PohledavkySoupisVykazRadek

        Private ucetSyntetickyField As UcetSyntetickyCisloType

        Private partnerICField As IdentifikacniCisloType9

        Private splatnostDatumField As DatumXMLOmezenyRozsahType

        Private cinnostField As CinnostType2

        Private vecnyTitulField As VecnyTitulType3

        ''' <summary>
        ''' Castka and VytvorenaOpravnaPolozka share one type but are separate objects, and nothing
        ''' here relates one to the other.
        ''' </summary>
        Private castkaField As FinancniCastkaType

        Private vytvorenaOpravnaPolozkaField As FinancniCastkaType

        Public Property UcetSynteticky() As UcetSyntetickyCisloType
            Get
                Return Me.ucetSyntetickyField
            End Get
            Set
                Me.ucetSyntetickyField = value
            End Set
        End Property

        Public Property PartnerIC() As IdentifikacniCisloType9
            Get
                Return Me.partnerICField
            End Get
            Set
                Me.partnerICField = value
            End Set
        End Property

        Public Property SplatnostDatum() As DatumXMLOmezenyRozsahType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
            End Set
        End Property

        Public Property Cinnost() As CinnostType2
            Get
                Return Me.cinnostField
            End Get
            Set
                Me.cinnostField = value
            End Set
        End Property

        Public Property VecnyTitul() As VecnyTitulType3
            Get
                Return Me.vecnyTitulField
            End Get
            Set
                Me.vecnyTitulField = value
            End Set
        End Property

        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property

        Public Property VytvorenaOpravnaPolozka() As FinancniCastkaType
            Get
                Return Me.vytvorenaOpravnaPolozkaField
            End Get
            Set
                Me.vytvorenaOpravnaPolozkaField = value
            End Set
        End Property

        ''' <summary>
        ''' All seven members start as distinct new objects; to leave an element out of a row's XML,
        ''' set that property to Nothing after construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.castkaField = New FinancniCastkaType()
            Me.splatnostDatumField = New DatumXMLOmezenyRozsahType()
            Me.partnerICField = New IdentifikacniCisloType9()
            Me.ucetSyntetickyField = New UcetSyntetickyCisloType()
            Me.cinnostField = New CinnostType2()
            Me.vytvorenaOpravnaPolozkaField = New FinancniCastkaType()
            Me.vecnyTitulField = New VecnyTitulType3()
        End Sub
    End Class

    ''' <summary>
    ''' The suffix 2 keeps this class apart from CinnostType in PohledavkyPodmineneSoupis.vb within
    ''' the Inbox namespace, while TypeName writes it as CinnostType in the SoupisPohledavek
    ''' namespace. Renaming the class leaves the XML unchanged, but changing TypeName does not.
    ''' </summary>
    <System.SerializableAttribute(),  _
       System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
       System.Diagnostics.DebuggerStepThroughAttribute(),  _
       System.ComponentModel.DesignerCategoryAttribute("code"),  _
       System.Xml.Serialization.XmlTypeAttribute(TypeName:="CinnostType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1")>  _
    Public Class CinnostType2
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class


    ''' <summary>
    ''' Same pattern as CinnostType2: the class name is unique in Inbox, and TypeName restores the
    ''' schema name VecnyTitulType in this namespace.
    ''' </summary>
    <System.SerializableAttribute(),  _
       System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
       System.Diagnostics.DebuggerStepThroughAttribute(),  _
       System.ComponentModel.DesignerCategoryAttribute("code"),  _
       System.Xml.Serialization.XmlTypeAttribute(TypeName:="VecnyTitulType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1")>  _
    Public Class VecnyTitulType3
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

End Namespace
