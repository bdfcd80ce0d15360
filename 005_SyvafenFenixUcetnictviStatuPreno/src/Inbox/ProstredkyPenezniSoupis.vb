' Maps the SoupisPeneznichProstredku XML document for XmlSerializer: a root with a VykazHlavicka
' header, a DatumOd and DatumDo date pair and repeated VykazRadek rows. Each row holds an account,
' a BankaUcetStructure, a date, five FinancniCastkaType amounts and a currency. The root declares
' no constructor, so all four of its members start as Nothing and are written only once assigned.
' The row constructor, by contrast, creates all nine row members, so callers must create the
' header, dates and row array themselves.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox
    ''' <summary>
    ''' Without a declared constructor VB supplies a parameterless one, which XmlSerializer uses
    ''' when reading; it creates none of the members.
    ''' </summary>
    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")>  _
    Public Class ProstredkyPenezniSoupis

        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private datumOdField As DatumXMLOmezenyRozsahType

        ''' <summary>
        ''' DatumOd and DatumDo are independent objects; no member here compares them or checks that
        ''' one precedes the other.
        ''' </summary>
        Private datumDoField As DatumXMLOmezenyRozsahType

        ''' <summary>
        ''' Nothing on a new root, unlike the other Soupis roots: reading VykazRadek.Length before
        ''' assigning an array throws NullReferenceException.
        ''' </summary>
        Private vykazRadekField() As ProstredkyPenezniSoupisVykazRadek

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        Public Property DatumOd() As DatumXMLOmezenyRozsahType
            Get
                Return Me.datumOdField
            End Get
            Set
                Me.datumOdField = value
            End Set
        End Property

        Public Property DatumDo() As DatumXMLOmezenyRozsahType
            Get
                Return Me.datumDoField
            End Get
            Set
                Me.datumDoField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry is written as its own VykazRadek element under the root, with no
        ''' wrapper; Nothing writes no rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>
        Public Property VykazRadek() As ProstredkyPenezniSoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
      System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
      System.Diagnostics.DebuggerStepThroughAttribute(),  _
      System.ComponentModel.DesignerCategoryAttribute("code"),  _
      System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")>  _
    Public Class ProstredkyPenezniSoupisVykazRadek

        Private ucetSyntetickyField As UcetSyntetickyCisloType

        Private ucetBankovniCisloField As BankaUcetStructure

        Private vkladTrvaniField As DatumXMLOmezenyRozsahType

        Private zustatekPocatecniField As FinancniCastkaType

        ''' <summary>
        ''' The opening, turnover and closing amounts are stored as given. Nothing here derives
        ''' ZustatekKonecny from ZustatekPocatecni, ObratMD and ObratDAL, so keeping them consistent
        ''' is up to the caller.
        ''' </summary>
        Private obratMDField As FinancniCastkaType

        Private obratDALField As FinancniCastkaType

        Private zustatekKonecnyField As FinancniCastkaType

        Private menaField As MenaKodVycetType

        ''' <summary>
        ''' Mena and ZustatekKonecnyCiziMena are set separately; assigning a currency does not
        ''' convert or fill any amount.
        ''' </summary>
        Private zustatekKonecnyCiziMenaField As FinancniCastkaType

        Public Property UcetSynteticky() As UcetSyntetickyCisloType
            Get
                Return Me.ucetSyntetickyField
            End Get
            Set
                Me.ucetSyntetickyField = value
            End Set
        End Property

        Public Property UcetBankovniCislo() As BankaUcetStructure
            Get
                Return Me.ucetBankovniCisloField
            End Get
            Set
                Me.ucetBankovniCisloField = value
            End Set
        End Property

        Public Property VkladTrvani() As DatumXMLOmezenyRozsahType
            Get
                Return Me.vkladTrvaniField
            End Get
            Set
                Me.vkladTrvaniField = value
            End Set
        End Property

        Public Property ZustatekPocatecni() As FinancniCastkaType
            Get
                Return Me.zustatekPocatecniField
            End Get
            Set
                Me.zustatekPocatecniField = value
            End Set
        End Property

        Public Property ObratMD() As FinancniCastkaType
            Get
                Return Me.obratMDField
            End Get
            Set
                Me.obratMDField = value
            End Set
        End Property

        Public Property ObratDAL() As FinancniCastkaType
            Get
                Return Me.obratDALField
            End Get
            Set
                Me.obratDALField = value
            End Set
        End Property

        Public Property ZustatekKonecny() As FinancniCastkaType
            Get
                Return Me.zustatekKonecnyField
            End Get
            Set
                Me.zustatekKonecnyField = value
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

        Public Property ZustatekKonecnyCiziMena() As FinancniCastkaType
            Get
                Return Me.zustatekKonecnyCiziMenaField
            End Get
            Set
                Me.zustatekKonecnyCiziMenaField = value
            End Set
        End Property

        ''' <summary>
        ''' Each of the nine members gets its own new object, including UcetBankovniCislo and
        ''' ZustatekKonecnyCiziMena, so a fresh row writes all nine elements. Set a property to
        ''' Nothing to drop its element.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.menaField = New MenaKodVycetType()
            Me.zustatekKonecnyField = New FinancniCastkaType()
            Me.obratDALField = New FinancniCastkaType()
            Me.obratMDField = New FinancniCastkaType()
            Me.zustatekPocatecniField = New FinancniCastkaType()
            Me.ucetSyntetickyField = New UcetSyntetickyCisloType()
            Me.ucetBankovniCisloField = New BankaUcetStructure()
            Me.vkladTrvaniField = New DatumXMLOmezenyRozsahType()
            Me.zustatekKonecnyCiziMenaField = New FinancniCastkaType()
        End Sub
    End Class

End Namespace
