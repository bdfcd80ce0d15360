' Maps the Cast14 detail statement to XML through XmlSerializer. VykazPAPDetailP14 is the report
' element and holds one VykazHlavicka header followed by a flat list of VykazPAPDetailP14Radek
' rows. Each row carries a PAPDetailPartnerType4 partner, three ProcentoType values, eleven
' FinancniCastkaType amounts, a DatumType and a VlivVycetType. Serializing walks the report's
' properties in order and then each row's properties in order, writing one child element per
' property in the urn:cz:isvs:micr:schemas:PAP:Cast14:v1 namespace. Reading runs the same path in
' reverse and calls each setter with the parsed value. No accessor checks or converts anything, so
' any consistency between fields is up to the code that fills them.
Imports System.Xml.Serialization

Namespace vMon

#Region " XML Serialization Classes"

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")>  _
Partial Public Class VykazPAPDetailP14
    
    ''' <summary>
    ''' The header is declared first, so its element is written before any row.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' The serializer neither sorts nor removes duplicates from this array, so the Radek elements
    ''' appear in the XML in array order.
    ''' </summary>
    Private radekField() As VykazPAPDetailP14Radek
    
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement is used here instead of XmlArray, so rows are written as repeated Radek elements
    ''' directly under the report, with no wrapping element, and sit as siblings of VykazHlavicka.
    ''' If the property is Nothing, no Radek element is written at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Radek")>  _
    Public Property Radek() As VykazPAPDetailP14Radek()
        Get
            ' The getter returns the stored array itself, so changing its items through this
            ' reference changes the report.
            Return Me.radekField
        End Get
        Set
            Me.radekField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")>  _
Partial Public Class VykazPAPDetailP14Radek
    
    ''' <summary>
    ''' Seventeen fields, each exposed through a property of the same name, make up one row. The
    ''' serializer emits them in this declaration order, and a schema sequence for the row depends
    ''' on that order.
    ''' </summary>
    Private partnerField As PAPDetailPartnerType4
    
    Private kapitalZakladniPodilField As ProcentoType
    
    ''' <summary>
    ''' This field is stored independently of kapitalZakladniPodilField; nothing in the class ties
    ''' the two ProcentoType values to each other or to datumZmenyMajetkoveUcastiField.
    ''' </summary>
    Private kapitalZakladniPodilPoZmeneField As ProcentoType
    
    ''' <summary>
    ''' The eleven FinancniCastkaType fields from here to cenaPodiluProdejniField are independent of
    ''' one another. No field is derived from another, so each is written exactly as assigned and
    ''' never checked against the rest.
    ''' </summary>
    Private kapitalVlastniCelkemField As FinancniCastkaType
    
    Private kapitalZakladniField As FinancniCastkaType
    
    Private fondyKapitaloveField As FinancniCastkaType
    
    Private fondyRezervniNedelitelneOstatniZeZiskuField As FinancniCastkaType
    
    Private vysledekHospodareniLetaMinulaField As FinancniCastkaType
    
    Private vysledekHospodareniObdobiBezneBezEkvivalenceField As FinancniCastkaType
    
    Private vysledekHospodareniPodilField As FinancniCastkaType
    
    Private rezervniFondKonsolidacniField As FinancniCastkaType
    
    Private rozdilyKurzoveKonsolidacniField As FinancniCastkaType
    
    Private cenaPodiluPorizovaciField As FinancniCastkaType
    
    Private cenaPodiluProdejniField As FinancniCastkaType
    
    ''' <summary>
    ''' Setting the date does not touch any of the percentage or amount fields.
    ''' </summary>
    Private datumZmenyMajetkoveUcastiField As DatumType
    
    ''' <summary>
    ''' vlivPoZmeneField is a ProcentoType and vlivField is a VlivVycetType, so despite their
    ''' similar names they serialize as unrelated elements with different content.
    ''' </summary>
    Private vlivPoZmeneField As ProcentoType
    
    Private vlivField As VlivVycetType
    
    Public Property Partner() As PAPDetailPartnerType4
        Get
            Return Me.partnerField
        End Get
        Set
            ' The setter stores whatever is passed, including Nothing, with no check.
            Me.partnerField = value
        End Set
    End Property
    
    Public Property KapitalZakladniPodil() As ProcentoType
        Get
            Return Me.kapitalZakladniPodilField
        End Get
        Set
            Me.kapitalZakladniPodilField = value
        End Set
    End Property
    
    Public Property KapitalZakladniPodilPoZmene() As ProcentoType
        Get
            Return Me.kapitalZakladniPodilPoZmeneField
        End Get
        Set
            Me.kapitalZakladniPodilPoZmeneField = value
        End Set
    End Property
    
    Public Property KapitalVlastniCelkem() As FinancniCastkaType
        Get
            Return Me.kapitalVlastniCelkemField
        End Get
        Set
            Me.kapitalVlastniCelkemField = value
        End Set
    End Property
    
    Public Property KapitalZakladni() As FinancniCastkaType
        Get
            Return Me.kapitalZakladniField
        End Get
        Set
            Me.kapitalZakladniField = value
        End Set
    End Property
    
    Public Property FondyKapitalove() As FinancniCastkaType
        Get
            Return Me.fondyKapitaloveField
        End Get
        Set
            Me.fondyKapitaloveField = value
        End Set
    End Property
    
    Public Property FondyRezervniNedelitelneOstatniZeZisku() As FinancniCastkaType
        Get
            Return Me.fondyRezervniNedelitelneOstatniZeZiskuField
        End Get
        Set
            Me.fondyRezervniNedelitelneOstatniZeZiskuField = value
        End Set
    End Property
    
    Public Property VysledekHospodareniLetaMinula() As FinancniCastkaType
        Get
            Return Me.vysledekHospodareniLetaMinulaField
        End Get
        Set
            Me.vysledekHospodareniLetaMinulaField = value
        End Set
    End Property
    
    Public Property VysledekHospodareniObdobiBezneBezEkvivalence() As FinancniCastkaType
        Get
            Return Me.vysledekHospodareniObdobiBezneBezEkvivalenceField
        End Get
        Set
            ' Like every setter in this row, this one only assigns the backing field; no other
            ' field is recalculated when it changes.
            Me.vysledekHospodareniObdobiBezneBezEkvivalenceField = value
        End Set
    End Property
    
    Public Property VysledekHospodareniPodil() As FinancniCastkaType
        Get
            Return Me.vysledekHospodareniPodilField
        End Get
        Set
            Me.vysledekHospodareniPodilField = value
        End Set
    End Property
    
    Public Property RezervniFondKonsolidacni() As FinancniCastkaType
        Get
            Return Me.rezervniFondKonsolidacniField
        End Get
        Set
            Me.rezervniFondKonsolidacniField = value
        End Set
    End Property
    
    Public Property RozdilyKurzoveKonsolidacni() As FinancniCastkaType
        Get
            Return Me.rozdilyKurzoveKonsolidacniField
        End Get
        Set
            Me.rozdilyKurzoveKonsolidacniField = value
        End Set
    End Property
    
    Public Property CenaPodiluPorizovaci() As FinancniCastkaType
        Get
            Return Me.cenaPodiluPorizovaciField
        End Get
        Set
            Me.cenaPodiluPorizovaciField = value
        End Set
    End Property
    
    Public Property CenaPodiluProdejni() As FinancniCastkaType
        Get
            Return Me.cenaPodiluProdejniField
        End Get
        Set
            Me.cenaPodiluProdejniField = value
        End Set
    End Property
    
    Public Property DatumZmenyMajetkoveUcasti() As DatumType
        Get
            Return Me.datumZmenyMajetkoveUcastiField
        End Get
        Set
            Me.datumZmenyMajetkoveUcastiField = value
        End Set
    End Property
    
    Public Property VlivPoZmene() As ProcentoType
        Get
            Return Me.vlivPoZmeneField
        End Get
        Set
            Me.vlivPoZmeneField = value
        End Set
    End Property
    
    Public Property Vliv() As VlivVycetType
        Get
            Return Me.vlivField
        End Get
        Set
            ' Vliv is declared last, so it is the final child element of each Radek.
            Me.vlivField = value
        End Set
    End Property
End Class

#End Region

End Namespace
