' Represents a PohledavkyPodmineneSoupis report as plain objects that XmlSerializer reads and
' writes in the SoupisPohledavekPodminenych namespace. The root class holds one VykazHlavickaType
' header and an array of row objects. Each row carries an account, a partner identifier, a date,
' two IdentifikatorType-based codes and two amounts. Every property only returns or replaces its
' backing field, so nothing here checks, converts or derives a value, and the attributes alone
' decide the XML shape.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 ''' <summary>
 ''' AnonymousType:=True maps this class to an inline, unnamed schema type. Namespace qualifies its
 ''' child elements with this URN, so XML elements in another namespace will not bind to these
 ''' properties on read.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class PohledavkyPodmineneSoupis
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Each array item becomes one VykazRadek element placed directly under the report, with no
    ''' wrapper element around them. A Nothing or empty array writes no rows at all.
    ''' </summary>
    Private vykazRadekField() As PohledavkyPodmineneSoupisVykazRadek
    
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
    Public Property VykazRadek() As PohledavkyPodmineneSoupisVykazRadek()
        Get
            Return Me.vykazRadekField
        End Get
        Set
            ' Stores the caller's array reference as it is, so later edits the caller makes to
            ' that array show up in this report when it is serialized.
            Me.vykazRadekField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Maps to one VykazRadek element. XmlSerializer writes the properties in declaration order, so
 ''' moving a property here also moves its element in the output sequence.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class PohledavkyPodmineneSoupisVykazRadek
    
    Private ucetPodrozvahovyField As UcetSyntetickyCisloType
    
    Private partnerICField As IdentifikacniCisloType9
    
    Private splatnostPredpokladanaDatumField As DatumXMLOmezenyRozsahType
    
    Private cinnostField As CinnostType1
    
    Private vecnyTitulField As VecnyTitulType2
    
    ''' <summary>
    ''' Castka is FinancniCastkaKladnaType here, while ZmenyOceneni uses FinancniCastkaType. They
    ''' are different classes, so swapping one for the other changes the XML type written for this
    ''' element.
    ''' </summary>
    Private castkaField As FinancniCastkaKladnaType
    
    ''' <summary>
    ''' A property left as Nothing is omitted from the XML, and nothing in this class requires any
    ''' of the seven to be set.
    ''' </summary>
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
    Public Property PartnerIC() As IdentifikacniCisloType9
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
    Public Property Cinnost() As CinnostType1
        Get
            Return Me.cinnostField
        End Get
        Set
            Me.cinnostField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VecnyTitul() As VecnyTitulType2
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
 ''' Adds no members; all of its content comes from IdentifikatorType. TypeName gives it the XML
 ''' name CinnostType in this namespace, so the trailing 1 exists only in the .NET name and keeps it
 ''' apart from the other CinnostType classes.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CinnostType", Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class CinnostType1
    Inherits IdentifikatorType
End Class

 ''' <summary>
 ''' Follows the same pattern for VecnyTitulType: the 2 suffix is only part of the .NET name, and
 ''' the XML type stays VecnyTitulType in this report's namespace.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="VecnyTitulType", Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class VecnyTitulType2
    Inherits IdentifikatorType
End Class
End Namespace
