' Models a report in the SchvalovaniUZ schema namespace as a small tree of XML-bound classes. The
' root pairs the shared header with one Vykaz object. Vykaz holds seven members, three of which
' are nested classes declared in this file: Schvalovatel, ZaznamyUcetni and
' JednotkaUcetniVyjadreni. Every property is a bare get/set pair over a private field, so no
' member depends on another and nothing is validated or defaulted. XmlSerializer writes each
' property as a child element in declaration order. Properties marked with XmlElement over an
' array become repeated sibling elements without a wrapper.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Partial Public Class SchvalovaniUZ
        
        ''' <summary>
        ''' The root has only two children, the header and the Vykaz body; all report content sits
        ''' under Vykaz.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private vykazField As SchvalovaniUZVykaz
        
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
        Public Property Vykaz() As SchvalovaniUZVykaz
            Get
                Return Me.vykazField
            End Get
            Set
                Me.vykazField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Partial Public Class SchvalovaniUZVykaz
        
        ''' <summary>
        ''' The seven Vykaz fields are declared in the order XmlSerializer writes them. Reordering
        ''' them changes the element order of the output.
        ''' </summary>
        Private zaverkaUcetniMimoradnaField As ZaverkaUcetniMimoradnaType
        
        ''' <summary>
        ''' The decision date and the decision itself are separate fields; the class does not
        ''' require one when the other is set.
        ''' </summary>
        Private rozhodnutiDatumField As DatumType
        
        Private schvalovatelField As SchvalovaniUZVykazSchvalovatel
        
        Private rozhodnutiField As RozhodnutiType
        
        ''' <summary>
        ''' NeschvaleniZapis uses the same BinarniDataType as ZaznamUcetni and Dokument, so binary
        ''' attachments have one shape in all three places. Nothing here ties its presence to the
        ''' value of Rozhodnuti.
        ''' </summary>
        Private neschvaleniZapisField As BinarniDataType
        
        Private zaznamyUcetniField As SchvalovaniUZVykazZaznamyUcetni
        
        ''' <summary>
        ''' The last three Vykaz members are objects of their own. A caller must create them and
        ''' assign them before filling their fields, or reading through them fails on Nothing.
        ''' </summary>
        Private jednotkaUcetniVyjadreniField As SchvalovaniUZVykazJednotkaUcetniVyjadreni
        
        '''<remarks/>
        Public Property ZaverkaUcetniMimoradna() As ZaverkaUcetniMimoradnaType
            Get
                Return Me.zaverkaUcetniMimoradnaField
            End Get
            Set
                Me.zaverkaUcetniMimoradnaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozhodnutiDatum() As DatumType
            Get
                Return Me.rozhodnutiDatumField
            End Get
            Set
                Me.rozhodnutiDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Schvalovatel() As SchvalovaniUZVykazSchvalovatel
            Get
                Return Me.schvalovatelField
            End Get
            Set
                ' Assigning replaces the whole Schvalovatel object; the previous one is not merged
                ' with the new one.
                Me.schvalovatelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rozhodnuti() As RozhodnutiType
            Get
                Return Me.rozhodnutiField
            End Get
            Set
                Me.rozhodnutiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NeschvaleniZapis() As BinarniDataType
            Get
                Return Me.neschvaleniZapisField
            End Get
            Set
                Me.neschvaleniZapisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZaznamyUcetni() As SchvalovaniUZVykazZaznamyUcetni
            Get
                Return Me.zaznamyUcetniField
            End Get
            Set
                Me.zaznamyUcetniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUcetniVyjadreni() As SchvalovaniUZVykazJednotkaUcetniVyjadreni
            Get
                Return Me.jednotkaUcetniVyjadreniField
            End Get
            Set
                Me.jednotkaUcetniVyjadreniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Partial Public Class SchvalovaniUZVykazSchvalovatel
        
        ''' <summary>
        ''' Schvalovatel combines one SchvalovatelOrgan with any number of Jmeno entries.
        ''' </summary>
        Private schvalovatelOrganField As SchvalovatelOrganType
        
        ''' <summary>
        ''' Names are kept in an array that the XmlElement attribute flattens into repeated Jmeno
        ''' elements. Three names give three sibling Jmeno elements directly under Schvalovatel.
        ''' </summary>
        Private jmenoField() As SchvalovatelJmenoType
        
        '''<remarks/>
        Public Property SchvalovatelOrgan() As SchvalovatelOrganType
            Get
                Return Me.schvalovatelOrganField
            End Get
            Set
                Me.schvalovatelOrganField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Jmeno")>  _
        Public Property Jmeno() As SchvalovatelJmenoType()
            Get
                Return Me.jmenoField
            End Get
            Set
                ' Setting the array replaces all names at once. An empty or Nothing array writes
                ' no Jmeno element at all.
                Me.jmenoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Partial Public Class SchvalovaniUZVykazZaznamyUcetni
        
        ''' <summary>
        ''' Identifikace labels the group, while the records themselves are the binary entries of
        ''' the following array.
        ''' </summary>
        Private identifikaceField As TextType
        
        ''' <summary>
        ''' Each BinarniDataType in the array becomes its own ZaznamUcetni element, with no
        ''' enclosing list element, in array order.
        ''' </summary>
        Private zaznamUcetniField() As BinarniDataType
        
        '''<remarks/>
        Public Property Identifikace() As TextType
            Get
                Return Me.identifikaceField
            End Get
            Set
                Me.identifikaceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZaznamUcetni")>  _
        Public Property ZaznamUcetni() As BinarniDataType()
            Get
                Return Me.zaznamUcetniField
            End Get
            Set
                Me.zaznamUcetniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Partial Public Class SchvalovaniUZVykazJednotkaUcetniVyjadreni
        
        Private popisField As TextType
        
        ''' <summary>
        ''' JednotkaUcetniVyjadreni pairs a text Popis with one binary Dokument. Either may be left
        ''' unset, because the class does not require both.
        ''' </summary>
        Private dokumentField As BinarniDataType
        
        '''<remarks/>
        Public Property Popis() As TextType
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Dokument() As BinarniDataType
            Get
                Return Me.dokumentField
            End Get
            Set
                Me.dokumentField = value
            End Set
        End Property
    End Class
    
End Namespace
