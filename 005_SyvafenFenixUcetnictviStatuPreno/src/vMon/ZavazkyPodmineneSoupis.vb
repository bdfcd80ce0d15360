' Represents a ZavazkyPodmineneSoupis report for XmlSerializer in the SoupisZavazkuPodminenych
' namespace, built like PohledavkyPodmineneSoupis: a VykazHlavickaType header and a flat array of
' rows. Each row has the same seven property names in the same order as that class. However,
' PartnerIC, Cinnost and VecnyTitul use classes specific to this report. The properties are plain
' field wrappers with no checks.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 ''' <summary>
 ''' Maps to an anonymous type in the SoupisZavazkuPodminenych URN, so only elements in that
 ''' namespace bind on read.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class ZavazkyPodmineneSoupis
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Written as one VykazRadek element per item with no wrapper, and a Nothing or empty array
    ''' writes none. The setter keeps the caller's array rather than a copy.
    ''' </summary>
    Private vykazRadekField() As ZavazkyPodmineneSoupisVykazRadek
    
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
    Public Property VykazRadek() As ZavazkyPodmineneSoupisVykazRadek()
        Get
            Return Me.vykazRadekField
        End Get
        Set
            Me.vykazRadekField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Maps to one VykazRadek element, with its properties written in the order they are declared. Any
 ''' property left as Nothing is omitted.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class ZavazkyPodmineneSoupisVykazRadek
    
    Private ucetPodrozvahovyField As UcetSyntetickyCisloType
    
    Private partnerICField As IdentifikacniCisloType4
    
    Private splatnostPredpokladanaDatumField As DatumXMLOmezenyRozsahType
    
    Private cinnostField As CinnostType3
    
    Private vecnyTitulField As VecnyTitulType
    
    ''' <summary>
    ''' Castka is FinancniCastkaKladnaType and ZmenyOceneni is FinancniCastkaType, matching the
    ''' typing of the PohledavkyPodmineneSoupis rows.
    ''' </summary>
    Private castkaField As FinancniCastkaKladnaType
    
    Private zmenyOceneniField As FinancniCastkaType
    
    '''<remarks/>
    Public Property UcetPodrozvahovy() As UcetSyntetickyCisloType
        Get
            Return Me.ucetPodrozvahovyField
        End Get
        Set
            Me.ucetPodrozvahovyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PartnerIC() As IdentifikacniCisloType4
        Get
            Return Me.partnerICField
        End Get
        Set
            Me.partnerICField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SplatnostPredpokladanaDatum() As DatumXMLOmezenyRozsahType
        Get
            Return Me.splatnostPredpokladanaDatumField
        End Get
        Set
            Me.splatnostPredpokladanaDatumField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Cinnost() As CinnostType3
        Get
            Return Me.cinnostField
        End Get
        Set
            Me.cinnostField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VecnyTitul() As VecnyTitulType
        Get
            Return Me.vecnyTitulField
        End Get
        Set
            Me.vecnyTitulField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Castka() As FinancniCastkaKladnaType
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
 ''' Has no TypeName override and no suffix, so its class name is also its XML type name in this
 ''' namespace. The numbered VecnyTitulType classes map to the same XML name in other namespaces,
 ''' and a second class claiming this name and namespace would make XmlSerializer reject the
 ''' mapping.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class VecnyTitulType
    Inherits IdentifikatorType

End Class
End Namespace
