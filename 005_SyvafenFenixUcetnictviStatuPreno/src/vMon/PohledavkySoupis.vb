' Represents a PohledavkySoupis report for XmlSerializer in the SoupisPohledavek namespace, using
' the same header-plus-rows layout as PohledavkyPodmineneSoupis. The root pairs a
' VykazHlavickaType header with an array of PohledavkySoupisVykazRadek rows, and each row is a
' flat set of typed fields. Unlike that report, Castka is a FinancniCastkaType here, and the last
' amount is VytvorenaOpravnaPolozka rather than ZmenyOceneni. All members are plain get/set pairs
' with no validation.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 ''' <summary>
 ''' Maps to an anonymous type in the SoupisPohledavek URN, so elements in any other namespace are
 ''' not matched on read.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class PohledavkySoupis
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Serialized as repeated VykazRadek siblings without a wrapper element. An empty or Nothing
    ''' array produces no rows.
    ''' </summary>
    Private vykazRadekField() As PohledavkySoupisVykazRadek
    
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
    Public Property VykazRadek() As PohledavkySoupisVykazRadek()
        Get
            Return Me.vykazRadekField
        End Get
        Set
            ' Keeps the passed array itself rather than a copy, so changes the caller makes to it
            ' afterwards are serialized too.
            Me.vykazRadekField = value
        End Set
    End Property
End Class


 ''' <summary>
 ''' Maps to one VykazRadek element. Its properties are emitted in declaration order, and any
 ''' property left as Nothing is omitted from the XML.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class PohledavkySoupisVykazRadek

    Private ucetSyntetickyField As UcetSyntetickyCisloType
    
    Private partnerICField As IdentifikacniCisloType6
    
    Private splatnostDatumField As DatumXMLOmezenyRozsahType
    
    Private cinnostField As CinnostType
    
    Private vecnyTitulField As VecnyTitulType1
    
    ''' <summary>
    ''' Unlike the Castka of PohledavkyPodmineneSoupisVykazRadek, this amount is FinancniCastkaType
    ''' rather than FinancniCastkaKladnaType.
    ''' </summary>
    Private castkaField As FinancniCastkaType
    
    ''' <summary>
    ''' Shares the FinancniCastkaType class with Castka, but the two amounts are stored
    ''' independently, and nothing here relates one to the other.
    ''' </summary>
    Private vytvorenaOpravnaPolozkaField As FinancniCastkaType
    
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
    Public Property PartnerIC() As IdentifikacniCisloType6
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
    Public Property Cinnost() As CinnostType
        Get
            Return Me.cinnostField
        End Get
        Set
            Me.cinnostField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VecnyTitul() As VecnyTitulType1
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
    Public Property VytvorenaOpravnaPolozka() As FinancniCastkaType
        Get
            Return Me.vytvorenaOpravnaPolozkaField
        End Get
        Set
            Me.vytvorenaOpravnaPolozkaField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Has no TypeName override, so its XML type name is the class name CinnostType, qualified by the
 ''' SoupisPohledavek URN. CinnostType1 and CinnostType2 reuse that XML name in their own
 ''' namespaces. If two such classes shared both the name and the namespace, XmlSerializer would
 ''' reject them as a name clash.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class CinnostType
    Inherits IdentifikatorType
End Class

 ''' <summary>
 ''' Adds nothing to IdentifikatorType. TypeName maps it to VecnyTitulType in this namespace, while
 ''' the .NET name keeps the 1 suffix to stay distinct.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="VecnyTitulType", Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class VecnyTitulType1
    Inherits IdentifikatorType
End Class
End Namespace
