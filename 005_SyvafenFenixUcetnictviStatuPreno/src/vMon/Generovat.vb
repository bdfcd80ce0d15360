' Maps a financial statement document in the urn:cz:isvs:micr:schemas:Fin_2_04_U:v1 XML namespace
' onto plain .NET classes that System.Xml.Serialization.XmlSerializer reads and writes. Every
' property only gets or sets one private backing field, with no validation, defaults, totals or
' derived values, so any check on amounts or codes has to happen in the code that fills or reads
' these objects. Data flows from container classes holding arrays, through row classes, down to
' code and amount objects such as FinancniCastkaType, and the serializer walks that tree in member
' declaration order. Attributes, not logic, decide element names, attributes, wrappers and which
' optional values are written. Option Strict Off permits late binding and implicit narrowing
' conversions in this file, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek
        
        ''' <summary>
        ''' Holds Paragraf and Polozka classification values plus three FinancniCastkaType amounts
        ''' for one row. AnonymousType:=true makes the serializer treat the class as an inline
        ''' schema type, so its name, suffix included, never shows in the XML; the element name
        ''' comes from the property that refers to the class. No member carries an XmlElement
        ''' attribute, so each property is written as a child element named after the property, and
        ''' the serializer ignores the private fields themselves.
        ''' </summary>
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        ''' <summary>
        ''' Like every backing field here, this one has no initializer, so a newly created row holds
        ''' the type's default value until a setter runs.
        ''' </summary>
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        ''' <summary>
        ''' No code ties RozpocetSchvaleny, RozpocetPoZmenach and Vysledek together; the class
        ''' stores any three values, so a row whose Vysledek exceeds RozpocetPoZmenach is accepted
        ''' and serialized as given.
        ''' </summary>
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                ' Returns whatever the setter last stored, or the default value if it never ran;
                ' when that is Nothing, the serializer leaves the Paragraf element out of the
                ' output rather than writing an empty or nil element.
                Return Me.paragrafField
            End Get
            Set
                ' The setter accepts any value, including Nothing, without checks; the serializer
                ' also goes through it when reading a Paragraf element.
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                ' DebuggerStepThrough on the class makes the debugger step over these accessors
                ' instead of into them, so stepping through code that fills a row skips this body.
                Me.polozkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                ' The amount is stored as passed; one amount object assigned to two
                ' FinancniCastkaType properties is written twice in the XML, once under each
                ' element name.
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek1
        
        ''' <summary>
        ''' Same members as VykazFin204UVykazRadek plus RozpocetKonecny. There is no inheritance
        ''' between the two classes, so a VykazFin204UVykazRadek cannot be passed where this class
        ''' is expected, and code converting one to the other has to copy each property and decide
        ''' what RozpocetKonecny should hold.
        ''' </summary>
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        ''' <summary>
        ''' RozpocetKonecny is declared between RozpocetPoZmenach and Vysledek, so the serializer
        ''' writes its element in that position; moving the property's declaration moves the element
        ''' in the output.
        ''' </summary>
        Private rozpocetKonecnyField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As FinancniCastkaType
            Get
                ' Left unset, RozpocetKonecny stays at its default, and when that is Nothing the
                ' element is absent from the output; the class never falls back to Vysledek or any
                ' other amount.
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek2
        
        ''' <summary>
        ''' Identifies the row by a Nazev text and a RadekCislo rather than by Paragraf and Polozka
        ''' codes, and carries four amounts. The same nazevType also backs UcetNazev, UkazatelNazev
        ''' and JednotkaZaznamovaNazev in other rows, each under its own element name.
        ''' </summary>
        Private nazevField As nazevType
        
        ''' <summary>
        ''' Typed radekCisloCastIIIType1, while the RadekCislo of VykazFin204UVykazRadek3 uses
        ''' radekCisloCastIVType; the two properties share an element name but use different types.
        ''' </summary>
        Private radekCisloField As radekCisloCastIIIType1
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        Private rozpocetKonecnyField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property Nazev() As nazevType
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RadekCislo() As radekCisloCastIIIType1
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As FinancniCastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek3
        
        ''' <summary>
        ''' Balance row: UcetNazev and RadekCislo identify it, and StavPocatecni, StavKonecObdobi
        ''' and ZmenaStavu carry the amounts. Its RadekCislo type, radekCisloCastIVType, adds no
        ''' members to IdentifikatorType; that class's XmlType attribute, lacking AnonymousType,
        ''' gives it a named type in the Fin_2_04_U namespace.
        ''' </summary>
        Private ucetNazevField As nazevType
        
        Private radekCisloField As radekCisloCastIVType
        
        Private stavPocatecniField As FinancniCastkaType
        
        Private stavKonecObdobiField As FinancniCastkaType
        
        ''' <summary>
        ''' ZmenaStavu is stored, not computed: for StavPocatecni 100 and StavKonecObdobi 150 the
        ''' row keeps whatever ZmenaStavu was assigned, 50 only if the caller sets 50, and later
        ''' changes to either balance never update it.
        ''' </summary>
        Private zmenaStavuField As FinancniCastkaType
        
        '''<remarks/>
        Public Property UcetNazev() As nazevType
            Get
                Return Me.ucetNazevField
            End Get
            Set
                Me.ucetNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RadekCislo() As radekCisloCastIVType
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavPocatecni() As FinancniCastkaType
            Get
                Return Me.stavPocatecniField
            End Get
            Set
                Me.stavPocatecniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavKonecObdobi() As FinancniCastkaType
            Get
                Return Me.stavKonecObdobiField
            End Get
            Set
                Me.stavKonecObdobiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZmenaStavu() As FinancniCastkaType
            Get
                Return Me.zmenaStavuField
            End Get
            Set
                Me.zmenaStavuField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class radekCisloCastIVType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UUctyBankovniFondyOSS
        
        ''' <summary>
        ''' Container holding fund groups and a recap list, each with a different XML shape. Fond
        ''' carries XmlElement("Fond"), so every array entry becomes a Fond element placed directly
        ''' inside this element with no wrapper, and a Nothing or empty array writes no Fond
        ''' elements at all. Nothing in the class creates an array, so readers must test for Nothing
        ''' before looping.
        ''' </summary>
        Private fondField() As VykazFin204UUctyBankovniFondyOSSFond
        
        ''' <summary>
        ''' Rekapitulace uses XmlArrayItem instead: the array is written inside one Rekapitulace
        ''' wrapper element whose children are named VykazRadek. IsNullable:=false means a Nothing
        ''' slot in the array is skipped instead of being written as a nil element. An empty array
        ''' still produces an empty Rekapitulace wrapper, while Nothing produces no wrapper, so the
        ''' two choices give different XML.
        ''' </summary>
        Private rekapitulaceField() As VykazFin204UUctyBankovniFondyOSSVykazRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Fond")>  _
        Public Property Fond() As VykazFin204UUctyBankovniFondyOSSFond()
            Get
                Return Me.fondField
            End Get
            Set
                ' Arrays are reference types, so the setter keeps the caller's array rather than a
                ' copy; later writes to that array's slots by the caller show up here and in any
                ' XML serialized afterwards.
                Me.fondField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
        Public Property Rekapitulace() As VykazFin204UUctyBankovniFondyOSSVykazRadek()
            Get
                ' The getter hands out the stored array itself; ReDim on the returned variable
                ' makes a new array this object never sees, so a grown list has to be assigned
                ' back through the setter.
                Return Me.rekapitulaceField
            End Get
            Set
                Me.rekapitulaceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UUctyBankovniFondyOSSFond
        
        ''' <summary>
        ''' One fund group: its rows, repeated as VykazRadek elements directly under the Fond
        ''' element because of XmlElement, and an optional FondNazev name.
        ''' </summary>
        Private vykazRadekField() As VykazFin204UUctyBankovniFondyOSSFondVykazRadek
        
        ''' <summary>
        ''' Written as an XML attribute of the Fond element, not a child element, because its
        ''' property carries XmlAttributeAttribute.
        ''' </summary>
        Private fondNazevField As FondNazevType
        
        ''' <summary>
        ''' The serializer pairs this flag with FondNazev by the Specified naming pattern: on output
        ''' FondNazev is written only while the flag is True, and on input the flag turns True when
        ''' the attribute is present. Setting FondNazev alone leaves the flag False, so the name is
        ''' silently dropped from the XML unless both are set.
        ''' </summary>
        Private fondNazevFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazFin204UUctyBankovniFondyOSSFondVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property FondNazev() As FondNazevType
            Get
                Return Me.fondNazevField
            End Get
            Set
                ' Assigning FondNazev does not touch FondNazevSpecified; the two properties are
                ' independent in this class, and only the serializer reads them as a pair.
                Me.fondNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FondNazevSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML; its only effect is to decide
                ' whether FondNazev is written.
                Return Me.fondNazevFieldSpecified
            End Get
            Set
                Me.fondNazevFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UUctyBankovniFondyOSSFondVykazRadek
        
        ''' <summary>
        ''' Row inside a Fond: UkazatelNazev, Paragraf, RadekCislo and one Vysledek amount.
        ''' VykazFin204UUctyBankovniFondyOSSVykazRadek has the same four members in the same order
        ''' but is a separate class with no shared base, so rows cannot be moved between a Fond's
        ''' VykazRadek array and the Rekapitulace array without building a new object and copying
        ''' each property.
        ''' </summary>
        Private ukazatelNazevField As nazevType
        
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        ''' <summary>
        ''' RadekCisloType1 maps, by its own XmlType attribute, to RadekCisloType in the
        ''' urn:cz:isvs:micr:schemas:StatementTypes:v1 namespace, so the trailing 1 is only in the
        ''' class name and the XML type is RadekCisloType.
        ''' </summary>
        Private radekCisloField As RadekCisloType1
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property UkazatelNazev() As nazevType
            Get
                Return Me.ukazatelNazevField
            End Get
            Set
                Me.ukazatelNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RadekCislo() As RadekCisloType1
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="RadekCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Partial Public Class RadekCisloType1
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UUctyBankovniFondyOSSVykazRadek
        
        ''' <summary>
        ''' Recap row held by the Rekapitulace array. Its members mirror
        ''' VykazFin204UUctyBankovniFondyOSSFondVykazRadek one for one, so a member added or
        ''' reordered in one class leaves the two XML shapes different until the other class gets
        ''' the same change.
        ''' </summary>
        Private ukazatelNazevField As nazevType
        
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private radekCisloField As RadekCisloType1
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property UkazatelNazev() As nazevType
            Get
                Return Me.ukazatelNazevField
            End Get
            Set
                Me.ukazatelNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RadekCislo() As RadekCisloType1
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UJednotkyZaznamoveVybrane
        
        ''' <summary>
        ''' Holds a single row object, not an array, so at most one VykazRadek child is written
        ''' here, unlike the repeating VykazRadek array of VykazFin204UUctyBankovniFondyOSSFond.
        ''' </summary>
        Private vykazRadekField As VykazFin204UJednotkyZaznamoveVybraneVykazRadek
        
        '''<remarks/>
        Public Property VykazRadek() As VykazFin204UJednotkyZaznamoveVybraneVykazRadek
            Get
                Return Me.vykazRadekField
            End Get
            Set
                ' Assigning Nothing removes the only row, and the VykazRadek element is then
                ' omitted from the output.
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UJednotkyZaznamoveVybraneVykazRadek
        
        ''' <summary>
        ''' Row with a JednotkaZaznamovaNazev name, a CisloZP identifier and one Vysledek amount.
        ''' </summary>
        Private jednotkaZaznamovaNazevField As nazevType
        
        ''' <summary>
        ''' cisloZPType adds no members to IdentifikatorType, so its content comes entirely from
        ''' IdentifikatorType; its XmlType attribute, without AnonymousType, makes it a named type
        ''' in the Fin_2_04_U namespace.
        ''' </summary>
        Private cisloZPField As cisloZPType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property JednotkaZaznamovaNazev() As nazevType
            Get
                Return Me.jednotkaZaznamovaNazevField
            End Get
            Set
                Me.jednotkaZaznamovaNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloZP() As cisloZPType
            Get
                Return Me.cisloZPField
            End Get
            Set
                Me.cisloZPField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class cisloZPType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UUkazateleZavazneStatniRozpocet
        
        ''' <summary>
        ''' Groups five lists that share one row class,
        ''' UkazateleZavazneStatniRozpocetRadekTypeVykazRadek. Each property carries
        ''' XmlArrayItem("VykazRadek", IsNullable:=false), so each list is written as a wrapper
        ''' element named after the property, holding VykazRadek children. The arrays hold
        ''' references, so the same row object placed in two lists is written twice, once under each
        ''' wrapper, and editing it changes both.
        ''' </summary>
        Private ukazateleSpecifickePrijmyField() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek
        
        Private ukazateleSpecifickeVydajeField() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek
        
        Private ukazatelePrurezoveField() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek
        
        Private ukazateleZavazneDalsiField() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek
        
        ''' <summary>
        ''' Wrappers appear in declaration order: UkazateleSpecifickePrijmy,
        ''' UkazateleSpecifickeVydaje, UkazatelePrurezove, UkazateleZavazneDalsi, then
        ''' UdajeAnalytickeDalsi; reordering these properties reorders the XML.
        ''' </summary>
        Private udajeAnalytickeDalsiField() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
        Public Property UkazateleSpecifickePrijmy() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek()
            Get
                Return Me.ukazateleSpecifickePrijmyField
            End Get
            Set
                ' Nothing drops the UkazateleSpecifickePrijmy wrapper from the output, while an
                ' empty array writes it with no children; the same holds for the other four lists.
                Me.ukazateleSpecifickePrijmyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
        Public Property UkazateleSpecifickeVydaje() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek()
            Get
                ' Returns the stored array itself, so slot changes made through the result change
                ' this object.
                Return Me.ukazateleSpecifickeVydajeField
            End Get
            Set
                Me.ukazateleSpecifickeVydajeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
        Public Property UkazatelePrurezove() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek()
            Get
                Return Me.ukazatelePrurezoveField
            End Get
            Set
                Me.ukazatelePrurezoveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
        Public Property UkazateleZavazneDalsi() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek()
            Get
                Return Me.ukazateleZavazneDalsiField
            End Get
            Set
                Me.ukazateleZavazneDalsiField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
        Public Property UdajeAnalytickeDalsi() As UkazateleZavazneStatniRozpocetRadekTypeVykazRadek()
            Get
                Return Me.udajeAnalytickeDalsiField
            End Get
            Set
                Me.udajeAnalytickeDalsiField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class UkazateleZavazneStatniRozpocetRadekTypeVykazRadek
        
        ''' <summary>
        ''' The widest row class: UkazatelNazev, RadekCislo and seven FinancniCastkaType amounts.
        ''' All five lists of VykazFin204UUkazateleZavazneStatniRozpocet use it, so adding or
        ''' removing a member here changes the row shape in every one of them at once.
        ''' </summary>
        Private ukazatelNazevField As nazevType
        
        Private radekCisloField As RadekCisloType1
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        Private rozpocetKonecnyField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        ''' <summary>
        ''' ProstredkyMimorozpoctove, NarokyVydajeNespotrebovane and PrevodProstredkuRF are declared
        ''' after Vysledek, so when set they are the last children of each row element.
        ''' </summary>
        Private prostredkyMimorozpoctoveField As FinancniCastkaType
        
        Private narokyVydajeNespotrebovaneField As FinancniCastkaType
        
        ''' <summary>
        ''' Like every amount in this row, these three are neither summed nor compared with the
        ''' budget amounts; each holds exactly what was assigned.
        ''' </summary>
        Private prevodProstredkuRFField As FinancniCastkaType
        
        '''<remarks/>
        Public Property UkazatelNazev() As nazevType
            Get
                Return Me.ukazatelNazevField
            End Get
            Set
                Me.ukazatelNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RadekCislo() As RadekCisloType1
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As FinancniCastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyMimorozpoctove() As FinancniCastkaType
            Get
                Return Me.prostredkyMimorozpoctoveField
            End Get
            Set
                Me.prostredkyMimorozpoctoveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyVydajeNespotrebovane() As FinancniCastkaType
            Get
                Return Me.narokyVydajeNespotrebovaneField
            End Get
            Set
                Me.narokyVydajeNespotrebovaneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrevodProstredkuRF() As FinancniCastkaType
            Get
                Return Me.prevodProstredkuRFField
            End Get
            Set
                Me.prevodProstredkuRFField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek4
        
        ''' <summary>
        ''' Classifies the row by ProgramCislo, typed FinancovaniProgramoveType, in place of
        ''' Paragraf, followed by Polozka and four amounts in the same order as
        ''' VykazFin204UVykazRadek1.
        ''' </summary>
        Private programCisloField As FinancovaniProgramoveType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        Private rozpocetKonecnyField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property ProgramCislo() As FinancovaniProgramoveType
            Get
                ' ProgramCislo is the first child element of the row because it is the first
                ' declared property.
                Return Me.programCisloField
            End Get
            Set
                Me.programCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As FinancniCastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class TransferyPujckyPoskytnuteTypeVykazRadek
        
        ''' <summary>
        ''' Row with ZnakUcelovy, JednotkaUzemniKod, Polozka and a single Vysledek amount, with no
        ''' budget amounts.
        ''' </summary>
        Private znakUcelovyField As znakUcelovyType
        
        ''' <summary>
        ''' JednotkaUzemniKod is typed NutsKodVycetType, so only values that type admits can be
        ''' stored; the class adds no further check.
        ''' </summary>
        Private jednotkaUzemniKodField As NutsKodVycetType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property ZnakUcelovy() As znakUcelovyType
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                ' znakUcelovyType inherits IdentifikatorType without adding members, so the value
                ' assigned here serializes with IdentifikatorType's content under a named
                ' Fin_2_04_U type.
                Me.znakUcelovyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUzemniKod() As NutsKodVycetType
            Get
                Return Me.jednotkaUzemniKodField
            End Get
            Set
                Me.jednotkaUzemniKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class znakUcelovyType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek5
        
        ''' <summary>
        ''' Bank account row: UcetNazev, UcetKod, DruhOrganizaceKod and BankaKod identify the
        ''' account, and StavPocatecni, StavKoncovy and ZmenaStavu carry balances.
        ''' VykazFin204UVykazRadek3 names its end balance StavKonecObdobi instead of StavKoncovy, so
        ''' code filling both row kinds sets a differently named property, and writes a differently
        ''' named element, for each.
        ''' </summary>
        Private ucetNazevField As nazevType
        
        Private ucetKodField As ucetKodType
        
        ''' <summary>
        ''' druhOrganizaceKodType inherits IdentifikatorType without adding members; its own XmlType
        ''' attribute makes it a named type in the Fin_2_04_U namespace.
        ''' </summary>
        Private druhOrganizaceKodField As druhOrganizaceKodType
        
        Private bankaKodField As BankaKodType
        
        Private stavPocatecniField As FinancniCastkaType
        
        Private stavKoncovyField As FinancniCastkaType
        
        ''' <summary>
        ''' ZmenaStavu is not derived: with StavPocatecni 200 and StavKoncovy 120 the row holds -80
        ''' only if the caller assigns -80, and it keeps any other value just as readily.
        ''' </summary>
        Private zmenaStavuField As FinancniCastkaType
        
        '''<remarks/>
        Public Property UcetNazev() As nazevType
            Get
                Return Me.ucetNazevField
            End Get
            Set
                Me.ucetNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UcetKod() As ucetKodType
            Get
                Return Me.ucetKodField
            End Get
            Set
                Me.ucetKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DruhOrganizaceKod() As druhOrganizaceKodType
            Get
                Return Me.druhOrganizaceKodField
            End Get
            Set
                Me.druhOrganizaceKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BankaKod() As BankaKodType
            Get
                Return Me.bankaKodField
            End Get
            Set
                Me.bankaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavPocatecni() As FinancniCastkaType
            Get
                Return Me.stavPocatecniField
            End Get
            Set
                Me.stavPocatecniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavKoncovy() As FinancniCastkaType
            Get
                Return Me.stavKoncovyField
            End Get
            Set
                Me.stavKoncovyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZmenaStavu() As FinancniCastkaType
            Get
                Return Me.zmenaStavuField
            End Get
            Set
                Me.zmenaStavuField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class druhOrganizaceKodType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek6
        
        ''' <summary>
        ''' Row with Paragraf and Polozka codes, Nastroj and Zdroj financing codes, and three
        ''' amounts: RozpocetSchvaleny, RozpocetPoZmenach and Vysledek.
        ''' </summary>
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private nastrojField As FinancovaniNastrojType
        
        ''' <summary>
        ''' Nastroj is declared before Zdroj, so the serializer writes Nastroj first; both sit
        ''' between Polozka and the amounts.
        ''' </summary>
        Private zdrojField As FinancovaniZdrojType
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Nastroj() As FinancovaniNastrojType
            Get
                Return Me.nastrojField
            End Get
            Set
                Me.nastrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zdroj() As FinancovaniZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Partial Public Class VykazFin204UVykazRadek7
        
        ''' <summary>
        ''' VykazFin204UVykazRadek6 plus RozpocetKonecny between RozpocetPoZmenach and Vysledek, the
        ''' same relation VykazFin204UVykazRadek1 has to VykazFin204UVykazRadek. None of the row
        ''' classes share a base class or interface, so code that handles several row kinds has to
        ''' address each class on its own.
        ''' </summary>
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private nastrojField As FinancovaniNastrojType
        
        Private zdrojField As FinancovaniZdrojType
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        ''' <summary>
        ''' Reading a row that lacks RozpocetKonecny leaves this field at its default; nothing
        ''' copies RozpocetPoZmenach or Vysledek into it.
        ''' </summary>
        Private rozpocetKonecnyField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Nastroj() As FinancovaniNastrojType
            Get
                Return Me.nastrojField
            End Get
            Set
                Me.nastrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zdroj() As FinancovaniZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As FinancniCastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                ' As in every class here, the setter is the only write path, and the serializer
                ' uses it too when reading Vysledek.
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
End Namespace
