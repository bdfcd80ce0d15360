' Represents a ProstredkyPenezniSoupis report for XmlSerializer in the SoupisPeneznichProstredku
' namespace. Besides the VykazHlavickaType header and the rows, the root carries DatumOd and
' DatumDo, which are written between the header and the rows in that order. Each row holds an
' account number, a bank account, a date, four FinancniCastkaType amounts, a currency code and a
' second closing amount. As in the other reports, no member validates or derives values.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class ProstredkyPenezniSoupis
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' DatumOd and DatumDo are independent fields, and nothing here requires DatumOd to fall before
    ''' DatumDo.
    ''' </summary>
    Private datumOdField As DatumXMLOmezenyRozsahType
    
    Private datumDoField As DatumXMLOmezenyRozsahType
    
    ''' <summary>
    ''' Written as VykazRadek elements directly after DatumDo, one per item. A Nothing or empty
    ''' array yields no rows.
    ''' </summary>
    Private vykazRadekField() As ProstredkyPenezniSoupisVykazRadek
    
    '''<remarks/>
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumOd() As DatumXMLOmezenyRozsahType
        Get
            Return Me.datumOdField
        End Get
        Set
            Me.datumOdField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumDo() As DatumXMLOmezenyRozsahType
        Get
            Return Me.datumDoField
        End Get
        Set
            Me.datumDoField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
    Public Property VykazRadek() As ProstredkyPenezniSoupisVykazRadek()
        Get
            Return Me.vykazRadekField
        End Get
        Set
            ' The setter keeps the passed array itself, not a copy.
            Me.vykazRadekField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Maps to one VykazRadek element, and its properties serialize in the order they are declared
 ''' below.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class ProstredkyPenezniSoupisVykazRadek
    
    Private ucetSyntetickyField As UcetSyntetickyCisloType
    
    Private ucetBankovniCisloField As BankaUcetStructure

    Private vkladTrvaniField As DatumXMLOmezenyRozsahType
    
    Private zustatekPocatecniField As FinancniCastkaType
    
    ''' <summary>
    ''' ObratMD and ObratDAL are separate totals. The row stores them as given, and no relation
    ''' between them and the two balances is computed or checked here.
    ''' </summary>
    Private obratMDField As FinancniCastkaType
    
    Private obratDALField As FinancniCastkaType
    
    Private zustatekKonecnyField As FinancniCastkaType
    
    ''' <summary>
    ''' Mena sits between the two closing amounts, so in the XML ZustatekKonecny and
    ''' ZustatekKonecnyCiziMena are separated by the currency element.
    ''' </summary>
    Private menaField As MenaKodVycetType
    
    Private zustatekKonecnyCiziMenaField As FinancniCastkaType
    
    '''<remarks/>
    Public Property UcetSynteticky() As UcetSyntetickyCisloType
        Get
            Return Me.ucetSyntetickyField
        End Get
        Set
            Me.ucetSyntetickyField = value
        End Set
    End Property

	''' <summary>
	''' This property lacks a remarks tag and declares its Set parameter explicitly. It is still a
	''' public read/write property, so XmlSerializer writes it as a UcetBankovniCislo element right
	''' after UcetSynteticky.
	''' </summary>
	Public Property UcetBankovniCislo() As BankaUcetStructure
        Get
            Return ucetBankovniCisloField
        End Get
        Set(value As BankaUcetStructure)
            ucetBankovniCisloField = value
        End Set
    End Property

    '''<remarks/>
    Public Property VkladTrvani() As DatumXMLOmezenyRozsahType
        Get
            Return Me.vkladTrvaniField
        End Get
        Set
            Me.vkladTrvaniField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ZustatekPocatecni() As FinancniCastkaType
        Get
            Return Me.zustatekPocatecniField
        End Get
        Set
            Me.zustatekPocatecniField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObratMD() As FinancniCastkaType
        Get
            Return Me.obratMDField
        End Get
        Set
            Me.obratMDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObratDAL() As FinancniCastkaType
        Get
            Return Me.obratDALField
        End Get
        Set
            Me.obratDALField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ZustatekKonecny() As FinancniCastkaType
        Get
            Return Me.zustatekKonecnyField
        End Get
        Set
            Me.zustatekKonecnyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Mena() As MenaKodVycetType
        Get
            Return Me.menaField
        End Get
        Set
            Me.menaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ZustatekKonecnyCiziMena() As FinancniCastkaType
        Get
            Return Me.zustatekKonecnyCiziMenaField
        End Get
        Set
            Me.zustatekKonecnyCiziMenaField = value
        End Set
    End Property
End Class
End Namespace
