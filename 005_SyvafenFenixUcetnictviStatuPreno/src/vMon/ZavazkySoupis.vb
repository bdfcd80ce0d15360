' Represents a ZavazkySoupis report for XmlSerializer in the SoupisZavazku namespace, with a
' VykazHlavickaType header and an array of rows. Rows match PohledavkySoupisVykazRadek in naming
' UcetSynteticky and SplatnostDatum and in typing Castka as FinancniCastkaType, but they end with
' ZmenyOceneni instead of VytvorenaOpravnaPolozka. PartnerIC, Cinnost and VecnyTitul use classes
' specific to this report. Nothing here validates or computes values.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 ''' <summary>
 ''' Maps to an anonymous type in the SoupisZavazku URN, so elements in another namespace do not
 ''' bind to these properties.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class ZavazkySoupis
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Serialized as VykazRadek siblings directly under the report. A Nothing or empty array
    ''' produces no rows.
    ''' </summary>
    Private vykazRadekField() As ZavazkySoupisVykazRadek
    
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
    <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
    Public Property VykazRadek() As ZavazkySoupisVykazRadek()
        Get
            Return Me.vykazRadekField
        End Get
        Set
            ' Stores the array reference as given, so later edits the caller makes to that array
            ' are reflected here.
            Me.vykazRadekField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Maps to one VykazRadek element. XmlSerializer emits the properties in declaration order, so
 ''' reordering them reorders the XML.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class ZavazkySoupisVykazRadek

    Private ucetSyntetickyField As UcetSyntetickyCisloType
    
    Private partnerICField As IdentifikacniCisloType10
    
    Private splatnostDatumField As DatumXMLOmezenyRozsahType
    
    Private cinnostField As CinnostType2
    
    Private vecnyTitulField As VecnyTitulType3
    
    ''' <summary>
    ''' Castka and ZmenyOceneni are both FinancniCastkaType and are stored independently, with no
    ''' relation enforced between them.
    ''' </summary>
    Private castkaField As FinancniCastkaType
    
    Private zmenyOceneniField As FinancniCastkaType
    
    '''<remarks/>
    Public Property UcetSynteticky() As UcetSyntetickyCisloType
        Get
            Return Me.ucetSyntetickyField
        End Get
        Set
            Me.ucetSyntetickyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PartnerIC() As IdentifikacniCisloType10
        Get
            Return Me.partnerICField
        End Get
        Set
            Me.partnerICField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SplatnostDatum() As DatumXMLOmezenyRozsahType
        Get
            Return Me.splatnostDatumField
        End Get
        Set
            Me.splatnostDatumField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Cinnost() As CinnostType2
        Get
            Return Me.cinnostField
        End Get
        Set
            Me.cinnostField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VecnyTitul() As VecnyTitulType3
        Get
            Return Me.vecnyTitulField
        End Get
        Set
            Me.vecnyTitulField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ZmenyOceneni() As FinancniCastkaType
        Get
            Return Me.zmenyOceneniField
        End Get
        Set
            Me.zmenyOceneniField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' TypeName maps CinnostType2 to the XML type CinnostType in the SoupisZavazku URN. The 2 is a
 ''' suffix used only in the .NET name, and the class adds nothing to IdentifikatorType.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CinnostType", Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class CinnostType2
    Inherits IdentifikatorType
End Class

 ''' <summary>
 ''' Likewise, VecnyTitulType3 becomes the XML type VecnyTitulType in this namespace and has no
 ''' members beyond those of IdentifikatorType.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="VecnyTitulType", Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class VecnyTitulType3
    Inherits IdentifikatorType
End Class
End Namespace
