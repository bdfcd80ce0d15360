' Holds one row of the Cast13 detail statement as an object that XmlSerializer maps to XML. Each
' public property becomes a child element of the same name in the
' urn:cz:isvs:micr:schemas:PAP:Cast13:v1 namespace, and the accessors only store and return their
' backing fields. AnonymousType is true, so the class has no named schema type of its own and
' appears only as an element inside the type that contains it.
Imports System.Xml.Serialization

Namespace vMon

#Region " XML Serialization Classes"

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")>  _
Partial Public Class VykazPAPDetailP13Radek
    
    ''' <summary>
    ''' None of these properties validates its input. XmlSerializer writes them in declaration
    ''' order, so reordering the fields and properties changes the element order of the produced
    ''' XML.
    ''' </summary>
    Private polozkaCisloField As Detail13PolozkaCisloVycetType
    
    Private zmenaTypField As ZmenaTypType
    
    Private partnerAktivaPasivaField As PAPDetailPartnerType3
    
    ''' <summary>
    ''' This field has the same type as partnerAktivaPasivaField, so the two partner elements are
    ''' told apart only by their element names.
    ''' </summary>
    Private partnerTransakceField As PAPDetailPartnerType3
    
    Private sloupec07Field As FinancniCastkaType
    
    Public Property PolozkaCislo() As Detail13PolozkaCisloVycetType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property ZmenaTyp() As ZmenaTypType
        Get
            Return Me.zmenaTypField
        End Get
        Set
            Me.zmenaTypField = value
        End Set
    End Property
    
    Public Property PartnerAktivaPasiva() As PAPDetailPartnerType3
        Get
            Return Me.partnerAktivaPasivaField
        End Get
        Set
            Me.partnerAktivaPasivaField = value
        End Set
    End Property
    
    Public Property PartnerTransakce() As PAPDetailPartnerType3
        Get
            Return Me.partnerTransakceField
        End Get
        Set
            Me.partnerTransakceField = value
        End Set
    End Property
    
    Public Property Sloupec07() As FinancniCastkaType
        Get
            Return Me.sloupec07Field
        End Get
        Set
            ' The setter accepts any value without checks, and Sloupec07 is written as the last
            ' child element of the row.
            Me.sloupec07Field = value
        End Set
    End Property
End Class

#End Region
End Namespace
