' Maps the SoupisDisponibilnihoMajetku XML document onto objects that XmlSerializer reads and
' writes: a root with one VykazHlavicka header and any number of VykazRadek rows. Each row holds
' an account, two amounts, Mena and Poznamka objects, plus the choice member Item. The classes
' hold data only, and element names and namespaces come from the XmlType and XmlElement
' attributes. To build a document, create the root, fill the header its constructor already made,
' then assign an array of rows.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox
    ''' <summary>
    ''' AnonymousType:=True maps the class to an unnamed type defined inline in its element, in the
    ''' SoupisDisponibilnihoMajetku namespace.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")>  _
    Public Class MajetekDisponibilniSoupis

        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' A fixed-size array stored by reference, so rows are added by assigning a longer array
        ''' through VykazRadek.
        ''' </summary>
        Private vykazRadekField() As MajetekDisponibilniSoupisVykazRadek

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Each entry is written as its own VykazRadek element directly under the root, with no
        ''' wrapper. Three rows give three sibling elements, and an empty array gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>
        Public Property VykazRadek() As MajetekDisponibilniSoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
            ' Upper bound -1 gives Length -1 + 1 = 0, an empty array rather than Nothing, so code
            ' can loop over VykazRadek right after construction.
            Me.vykazRadekField = New MajetekDisponibilniSoupisVykazRadek(-1) {}
            Me.vykazHlavickaField = New VykazUcetniHlavickaType()
        End Sub
    End Class

    ''' <summary>
    ''' One asset row. The constructor creates its members other than the choice Item, so a fresh row
    ''' writes each of them even when empty. Set an optional member to Nothing to leave its element out.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")>  _
    Public Class MajetekDisponibilniSoupisVykazRadek

        Private ucetSyntetickyField As UcetSyntetickyCisloType

        Private oceneniHodnotaRealnaField As FinancniCastkaKladnaType

        Private menaField As MenaKodVycetType

        Private oceneniMenaCiziField As FinancniCastkaKladnaType

        Private itemField As Object

        Private poznamkaField As ZaznamFinancniText60Type

        Public Property UcetSynteticky() As UcetSyntetickyCisloType
            Get
                Return Me.ucetSyntetickyField
            End Get
            Set
                Me.ucetSyntetickyField = value
            End Set
        End Property

        Public Property OceneniHodnotaRealna() As FinancniCastkaKladnaType
            Get
                Return Me.oceneniHodnotaRealnaField
            End Get
            Set
                Me.oceneniHodnotaRealnaField = value
            End Set
        End Property

        Public Property Mena() As MenaKodVycetType
            Get
                Return Me.menaField
            End Get
            Set
                Me.menaField = value
            End Set
        End Property

        Public Property OceneniMenaCizi() As FinancniCastkaKladnaType
            Get
                Return Me.oceneniMenaCiziField
            End Get
            Set
                Me.oceneniMenaCiziField = value
            End Set
        End Property

        ''' <summary>
        ''' The serializer picks the element from the value's runtime type: a
        ''' DatumXMLOmezenyRozsahType is written as LikviditaDatum and a PocetType as
        ''' LikviditaTermin. A value of any other type makes serialization throw. On reading, the
        ''' element name decides which of the two types is created.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LikviditaDatum", GetType(DatumXMLOmezenyRozsahType)),  _
         System.Xml.Serialization.XmlElementAttribute("LikviditaTermin", GetType(PocetType))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property

        Public Property Poznamka() As ZaznamFinancniText60Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
            Me.itemField = Nothing
            ' When a row is read from XML, members whose elements are absent keep these empty
            ' objects rather than becoming Nothing, so a Nothing check cannot detect a missing
            ' element.
            Me.menaField = New MenaKodVycetType()
            Me.oceneniHodnotaRealnaField = New FinancniCastkaKladnaType()
            Me.oceneniMenaCiziField = New FinancniCastkaKladnaType()
            Me.poznamkaField = New ZaznamFinancniText60Type()
            Me.ucetSyntetickyField = New UcetSyntetickyCisloType()
        End Sub
    End Class

    ''' <summary>
    ''' A named type in the AccountTypes namespace that adds no members to IdentifikatorType. The
    ''' account fields of the PohledavkySoupis, PohledavkyPodmineneSoupis, ProstredkyPenezniSoupis
    ''' and ZavazkySoupis rows reuse it.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Class UcetSyntetickyCisloType
        Inherits IdentifikatorType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class
End Namespace
