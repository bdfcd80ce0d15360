' Represents a UcetniZaverkaPriloha document for XmlSerializer in the UcetniZaverkaPriloha
' namespace. The root holds the VykazHlavickaType header followed by sections CastA to CastN. Most
' sections are single objects, while CastG, CastH, CastL and CastM are arrays written inside a
' wrapper element. CastA nests two grouping classes: PolozkaA4, holding ObdobiBezne and
' ObdobiMinule values, and PolozkaA5, holding three numbered entries. Every member just stores or
' returns its field, so the output shape comes entirely from declaration order and the XML
' attributes.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 ''' <summary>
 ''' AnonymousType:=True makes the root an inline schema type. The header and sections are written
 ''' in declaration order, with VykazHlavicka first and CastN last.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetniZaverkaPriloha
    
    ''' <summary>
    ''' Shares VykazHlavickaType with the five Soupis reports and is the first element written.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Each single-object section left as Nothing is omitted from the output rather than written as
    ''' an empty element.
    ''' </summary>
    Private castAField As UcetniZaverkaPrilohaCastA
    
    Private castBField As UcetniZaverkaPrilohaCastB
    
    Private castCField As UcetniZaverkaPrilohaCastC
    
    Private castDField As UcetniZaverkaPrilohaCastD
    
    Private castEField As UcetniZaverkaPrilohaCastE
    
    Private castFField As UcetniZaverkaPrilohaCastF
    
    ''' <summary>
    ''' XmlArrayItem makes CastG a wrapper element with one Polozka child per item. For example, two
    ''' items give a CastG element holding two Polozka elements, an empty array gives an empty CastG
    ''' element, and Nothing omits CastG altogether.
    ''' </summary>
    Private castGField() As UcetniZaverkaPrilohaPolozka
    
    ''' <summary>
    ''' CastH reuses the Polozka item name with its own item class, UcetniZaverkaPrilohaPolozka1.
    ''' The names do not clash because each list sits under its own wrapper element.
    ''' </summary>
    Private castHField() As UcetniZaverkaPrilohaPolozka1
    
    Private castIField As UcetniZaverkaPrilohaCastI
    
    Private castJField As UcetniZaverkaPrilohaCastJ
    
    Private castKField As UcetniZaverkaPrilohaCastK
    
    ''' <summary>
    ''' CastL items are written as Radek children of the CastL wrapper. IsNullable:=false means no
    ''' xsi:nil placeholder is written for an item.
    ''' </summary>
    Private castLField() As CastLRadekType
    
    ''' <summary>
    ''' CastM items are PolozkaMRadekType but are also named Radek, so in XML only the wrapper
    ''' element name tells the CastL and CastM lists apart.
    ''' </summary>
    Private castMField() As PolozkaMRadekType
    
    Private castNField As CastNNakladyMzdoveType
    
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
    Public Property CastA() As UcetniZaverkaPrilohaCastA
        Get
            Return Me.castAField
        End Get
        Set
            Me.castAField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastB() As UcetniZaverkaPrilohaCastB
        Get
            Return Me.castBField
        End Get
        Set
            Me.castBField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastC() As UcetniZaverkaPrilohaCastC
        Get
            Return Me.castCField
        End Get
        Set
            Me.castCField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastD() As UcetniZaverkaPrilohaCastD
        Get
            Return Me.castDField
        End Get
        Set
            Me.castDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastE() As UcetniZaverkaPrilohaCastE
        Get
            Return Me.castEField
        End Get
        Set
            Me.castEField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastF() As UcetniZaverkaPrilohaCastF
        Get
            Return Me.castFField
        End Get
        Set
            Me.castFField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Polozka", IsNullable:=false)>  _
    Public Property CastG() As UcetniZaverkaPrilohaPolozka()
        Get
            Return Me.castGField
        End Get
        Set
            ' Stores the array reference itself, so changing an item afterwards changes what this
            ' report serializes.
            Me.castGField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Polozka", IsNullable:=false)>  _
    Public Property CastH() As UcetniZaverkaPrilohaPolozka1()
        Get
            Return Me.castHField
        End Get
        Set
            Me.castHField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastI() As UcetniZaverkaPrilohaCastI
        Get
            Return Me.castIField
        End Get
        Set
            Me.castIField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastJ() As UcetniZaverkaPrilohaCastJ
        Get
            Return Me.castJField
        End Get
        Set
            Me.castJField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastK() As UcetniZaverkaPrilohaCastK
        Get
            Return Me.castKField
        End Get
        Set
            Me.castKField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property CastL() As CastLRadekType()
        Get
            Return Me.castLField
        End Get
        Set
            Me.castLField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property CastM() As PolozkaMRadekType()
        Get
            Return Me.castMField
        End Get
        Set
            Me.castMField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastN() As CastNNakladyMzdoveType
        Get
            Return Me.castNField
        End Get
        Set
            Me.castNField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Section A is written as nine ordered elements, PolozkaA1 to PolozkaA9. Seven of them share
 ''' PolozkaATextType, while A4 and A5 are grouping objects of their own classes.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetniZaverkaPrilohaCastA
    
    Private polozkaA1Field As PolozkaATextType
    
    Private polozkaA2Field As PolozkaATextType
    
    Private polozkaA3Field As PolozkaATextType
    
    ''' <summary>
    ''' A4 and A5 stay in positions four and five of the sequence because XmlSerializer follows
    ''' declaration order, so moving their properties would reorder the XML.
    ''' </summary>
    Private polozkaA4Field As UcetniZaverkaPrilohaCastAPolozkaA4
    
    Private polozkaA5Field As UcetniZaverkaPrilohaCastAPolozkaA5
    
    Private polozkaA6Field As PolozkaATextType
    
    Private polozkaA7Field As PolozkaATextType
    
    Private polozkaA8Field As PolozkaATextType
    
    Private polozkaA9Field As PolozkaATextType
    
    '''<remarks/>
    Public Property PolozkaA1() As PolozkaATextType
        Get
            Return Me.polozkaA1Field
        End Get
        Set
            Me.polozkaA1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA2() As PolozkaATextType
        Get
            Return Me.polozkaA2Field
        End Get
        Set
            Me.polozkaA2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA3() As PolozkaATextType
        Get
            Return Me.polozkaA3Field
        End Get
        Set
            Me.polozkaA3Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA4() As UcetniZaverkaPrilohaCastAPolozkaA4
        Get
            Return Me.polozkaA4Field
        End Get
        Set
            Me.polozkaA4Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA5() As UcetniZaverkaPrilohaCastAPolozkaA5
        Get
            Return Me.polozkaA5Field
        End Get
        Set
            Me.polozkaA5Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA6() As PolozkaATextType
        Get
            Return Me.polozkaA6Field
        End Get
        Set
            Me.polozkaA6Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA7() As PolozkaATextType
        Get
            Return Me.polozkaA7Field
        End Get
        Set
            Me.polozkaA7Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA8() As PolozkaATextType
        Get
            Return Me.polozkaA8Field
        End Get
        Set
            Me.polozkaA8Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA9() As PolozkaATextType
        Get
            Return Me.polozkaA9Field
        End Get
        Set
            Me.polozkaA9Field = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Pairs two uctyPodrozvahoveType values, writing ObdobiBezne before ObdobiMinule. Either may be
 ''' Nothing, in which case it is left out.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetniZaverkaPrilohaCastAPolozkaA4
    
    Private obdobiBezneField As uctyPodrozvahoveType
    
    Private obdobiMinuleField As uctyPodrozvahoveType
    
    '''<remarks/>
    Public Property ObdobiBezne() As uctyPodrozvahoveType
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinule() As uctyPodrozvahoveType
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Holds three PolozkaA5Type entries, Cislo1 to Cislo3, each a separate element rather than an
 ''' array item. The count is therefore fixed at three, and their order follows the property order.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetniZaverkaPrilohaCastAPolozkaA5
    
    Private cislo1Field As PolozkaA5Type
    
    Private cislo2Field As PolozkaA5Type
    
    Private cislo3Field As PolozkaA5Type
    
    '''<remarks/>
    Public Property Cislo1() As PolozkaA5Type
        Get
            Return Me.cislo1Field
        End Get
        Set
            Me.cislo1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Cislo2() As PolozkaA5Type
        Get
            Return Me.cislo2Field
        End Get
        Set
            Me.cislo2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Cislo3() As PolozkaA5Type
        Get
            Return Me.cislo3Field
        End Get
        Set
            Me.cislo3Field = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Section B is written as four PolozkaBType elements in fixed order, PolozkaB1 to PolozkaB4. Each
 ''' one is omitted from the output when its property is Nothing.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetniZaverkaPrilohaCastB
    
    Private polozkaB1Field As PolozkaBType
    
    Private polozkaB2Field As PolozkaBType
    
    Private polozkaB3Field As PolozkaBType
    
    Private polozkaB4Field As PolozkaBType
    
    '''<remarks/>
    Public Property PolozkaB1() As PolozkaBType
        Get
            Return Me.polozkaB1Field
        End Get
        Set
            Me.polozkaB1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaB2() As PolozkaBType
        Get
            Return Me.polozkaB2Field
        End Get
        Set
            Me.polozkaB2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaB3() As PolozkaBType
        Get
            Return Me.polozkaB3Field
        End Get
        Set
            Me.polozkaB3Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaB4() As PolozkaBType
        Get
            Return Me.polozkaB4Field
        End Get
        Set
            Me.polozkaB4Field = value
        End Set
    End Property
End Class

 ''' <summary>
 ''' Section C is written as two PolozkaCType elements, PolozkaC1 then PolozkaC2, handled the same
 ''' way as section B.
 ''' </summary>
 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetniZaverkaPrilohaCastC
    
    Private polozkaC1Field As PolozkaCType
    
    Private polozkaC2Field As PolozkaCType
    
    '''<remarks/>
    Public Property PolozkaC1() As PolozkaCType
        Get
            Return Me.polozkaC1Field
        End Get
        Set
            Me.polozkaC1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaC2() As PolozkaCType
        Get
            Return Me.polozkaC2Field
        End Get
        Set
            Me.polozkaC2Field = value
        End Set
    End Property
End Class
End Namespace
