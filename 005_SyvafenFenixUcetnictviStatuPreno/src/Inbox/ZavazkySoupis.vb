' Maps the SoupisZavazku XML document for XmlSerializer: a root with a VykazHlavicka header and
' repeated VykazRadek rows. Each row holds an account, a partner identifier, a due date, Cinnost
' and VecnyTitul codes, a Castka and a ZmenyOceneni amount. Both constructors create their child
' objects up front, so a fresh root already has a header and an empty row array, and a fresh row
' writes all seven elements. CinnostType1 and VecnyTitulType2 give this namespace its own
' CinnostType and VecnyTitulType schema types.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1")>  _
    Public Class ZavazkySoupis

        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' A fixed-size array; the setter stores the array it is given, so rows are added by
        ''' assigning a new, longer array.
        ''' </summary>
        Private vykazRadekField() As ZavazkySoupisVykazRadek

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Each entry is written as a separate VykazRadek element directly under the root, with no
        ''' wrapper element; an empty array writes no rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>
        Public Property VykazRadek() As ZavazkySoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
            ' Upper bound -1 gives Length 0, so loops over VykazRadek run zero times on a new root
            ' instead of failing on Nothing.
            Me.vykazRadekField = New ZavazkySoupisVykazRadek(-1) {}
            Me.vykazHlavickaField = New VykazUcetniHlavickaType()
        End Sub
    End Class

    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1")>  _
    Public Class ZavazkySoupisVykazRadek

        Private ucetSyntetickyField As UcetSyntetickyCisloType

        Private partnerICField As IdentifikacniCisloType5

        Private splatnostDatumField As DatumXMLOmezenyRozsahType

        Private cinnostField As CinnostType1

        Private vecnyTitulField As VecnyTitulType2

        Private castkaField As FinancniCastkaType

        ''' <summary>
        ''' Both amounts are FinancniCastkaType here, whereas the PohledavkyPodmineneSoupis row
        ''' types its Castka as FinancniCastkaKladnaType, so Castka is not typed alike across the
        ''' two row classes.
        ''' </summary>
        Private zmenyOceneniField As FinancniCastkaType

        Public Property UcetSynteticky() As UcetSyntetickyCisloType
            Get
                Return Me.ucetSyntetickyField
            End Get
            Set
                Me.ucetSyntetickyField = value
            End Set
        End Property

        Public Property PartnerIC() As IdentifikacniCisloType5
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

        Public Property Cinnost() As CinnostType1
            Get
                Return Me.cinnostField
            End Get
            Set
                Me.cinnostField = value
            End Set
        End Property

        Public Property VecnyTitul() As VecnyTitulType2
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

        Public Property ZmenyOceneni() As FinancniCastkaType
            Get
                Return Me.zmenyOceneniField
            End Get
            Set
                Me.zmenyOceneniField = value
            End Set
        End Property

        ''' <summary>
        ''' Creates a separate object for each of the seven members, so fresh rows share none; to
        ''' omit an element, set its property to Nothing after construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.castkaField = New FinancniCastkaType()
            Me.splatnostDatumField = New DatumXMLOmezenyRozsahType()
            Me.partnerICField = New IdentifikacniCisloType5()
            Me.ucetSyntetickyField = New UcetSyntetickyCisloType()
            Me.cinnostField = New CinnostType1()
            Me.vecnyTitulField = New VecnyTitulType2()
            Me.zmenyOceneniField = New FinancniCastkaType()
        End Sub
    End Class

    ''' <summary>
    ''' The suffix keeps the class unique in Inbox beside CinnostType and CinnostType2, while
    ''' TypeName writes the schema name CinnostType in the SoupisZavazku namespace.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(TypeName:="CinnostType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1")>  _
    Public Class CinnostType1
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class


    ''' <summary>
    ''' Same pattern for VecnyTitulType: the class name differs from VecnyTitulType and
    ''' VecnyTitulType3, while the written type name does not.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(TypeName:="VecnyTitulType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1")>  _
    Public Class VecnyTitulType2
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

End Namespace
