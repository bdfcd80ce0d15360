' Declares the object tree for an XML document in the
' urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1 namespace: a header plus two
' sections, CastA and CastE. XmlSerializer walks from UcetniZaverkaPrilohaVyhlaska503 down through
' CastA, whose items A4 and A5 each split into a pair of same-typed members, and through CastE,
' whose four arrays hold _polozkaETypeRadek rows. The row and content types here are separate
' classes from the similarly named ones used in the UcetniZaverkaPriloha classes. Objects of those
' types therefore cannot be moved between the two trees by assignment. Properties only store and
' return references.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace vMon
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class UcetniZaverkaPrilohaVyhlaska503
    
    ''' <summary>
    ''' VykazHlavickaType is the same header class used by the VykazZiskuAztrat classes, so one
    ''' header object can be built once and assigned to several documents. Any later change to it
    ''' then shows in all of them. A section left as Nothing is left out of the XML.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    Private castAField As UcetniZaverkaPrilohaVyhlaska503CastA
    
    Private castEField As UcetniZaverkaPrilohaVyhlaska503CastE
    
    '''<remarks/>
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastA() As UcetniZaverkaPrilohaVyhlaska503CastA
        Get
            ' CastA starts as Nothing. A caller must assign a new
            ' UcetniZaverkaPrilohaVyhlaska503CastA before setting any item inside it.
            Return Me.castAField
        End Get
        Set
            Me.castAField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CastE() As UcetniZaverkaPrilohaVyhlaska503CastE
        Get
            Return Me.castEField
        End Get
        Set
            Me.castEField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class UcetniZaverkaPrilohaVyhlaska503CastA
    
    ''' <summary>
    ''' Items A1 to A3 and A6 to A8 are single _dokumentObsahType values. A4 and A5 have their own
    ''' nested classes because each holds two values. Every item is optional from the serializer's
    ''' side: a Nothing item is simply not written.
    ''' </summary>
    Private polozkaA1Field As _dokumentObsahType
    
    Private polozkaA2Field As _dokumentObsahType
    
    Private polozkaA3Field As _dokumentObsahType
    
    Private polozkaA4Field As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4
    
    Private polozkaA5Field As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA5
    
    Private polozkaA6Field As _dokumentObsahType
    
    Private polozkaA7Field As _dokumentObsahType
    
    Private polozkaA8Field As _dokumentObsahType
    
    '''<remarks/>
    Public Property PolozkaA1() As _dokumentObsahType
        Get
            Return Me.polozkaA1Field
        End Get
        Set
            Me.polozkaA1Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA2() As _dokumentObsahType
        Get
            Return Me.polozkaA2Field
        End Get
        Set
            Me.polozkaA2Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA3() As _dokumentObsahType
        Get
            Return Me.polozkaA3Field
        End Get
        Set
            Me.polozkaA3Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA4() As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4
        Get
            ' The returned wrapper is Nothing until assigned. Nothing creates it on access, so
            ' setting ObdobiBezne through it first needs a new
            ' UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 stored here.
            Return Me.polozkaA4Field
        End Get
        Set
            Me.polozkaA4Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA5() As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA5
        Get
            Return Me.polozkaA5Field
        End Get
        Set
            Me.polozkaA5Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA6() As _dokumentObsahType
        Get
            Return Me.polozkaA6Field
        End Get
        Set
            Me.polozkaA6Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA7() As _dokumentObsahType
        Get
            Return Me.polozkaA7Field
        End Get
        Set
            Me.polozkaA7Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaA8() As _dokumentObsahType
        Get
            Return Me.polozkaA8Field
        End Get
        Set
            Me.polozkaA8Field = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4
    
    ''' <summary>
    ''' Both period members share polozkaA4Type, and neither is derived from the other. A document
    ''' with only ObdobiBezne set writes only that element inside PolozkaA4.
    ''' </summary>
    Private obdobiBezneField As polozkaA4Type
    
    Private obdobiMinuleField As polozkaA4Type
    
    '''<remarks/>
    Public Property ObdobiBezne() As polozkaA4Type
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinule() As polozkaA4Type
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA5
    
    ''' <summary>
    ''' Pairs two _polozkaA5Type values, StavZacatekRoku and StavKonecObdobi. As with A4, no
    ''' relation between the two values is checked, and either may be Nothing.
    ''' </summary>
    Private stavZacatekRokuField As _polozkaA5Type
    
    Private stavKonecObdobiField As _polozkaA5Type
    
    '''<remarks/>
    Public Property StavZacatekRoku() As _polozkaA5Type
        Get
            Return Me.stavZacatekRokuField
        End Get
        Set
            Me.stavZacatekRokuField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property StavKonecObdobi() As _polozkaA5Type
        Get
            Return Me.stavKonecObdobiField
        End Get
        Set
            Me.stavKonecObdobiField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class UcetniZaverkaPrilohaVyhlaska503CastE
    
    ''' <summary>
    ''' Same four Radek arrays as UcetniZaverkaPrilohaCastE, but typed with _polozkaETypeRadek,
    ''' which has no amount member. Code copying between the two shapes must build new rows one by
    ''' one and has nowhere to put Castka.
    ''' </summary>
    Private polozkaE1Field() As _polozkaETypeRadek
    
    Private polozkaE2Field() As _polozkaETypeRadek
    
    Private polozkaE3Field() As _polozkaETypeRadek
    
    Private polozkaE4Field() As _polozkaETypeRadek
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE1() As _polozkaETypeRadek()
        Get
            ' Returns the stored array itself. Changes to its entries affect the next
            ' serialization without reassigning the property.
            Return Me.polozkaE1Field
        End Get
        Set
            Me.polozkaE1Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE2() As _polozkaETypeRadek()
        Get
            Return Me.polozkaE2Field
        End Get
        Set
            Me.polozkaE2Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE3() As _polozkaETypeRadek()
        Get
            Return Me.polozkaE3Field
        End Get
        Set
            Me.polozkaE3Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE4() As _polozkaETypeRadek()
        Get
            Return Me.polozkaE4Field
        End Get
        Set
            Me.polozkaE4Field = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class _polozkaETypeRadek
    
    ''' <summary>
    ''' Declares Komentar before PolozkaSouvisejici, the reverse of PolozkaETypeRadek, and uses
    ''' _dokumentObsahType rather than DokumentObsahType. Keep the declaration order when editing,
    ''' since the serializer takes element order from the members and a schema sequence expects a
    ''' fixed order.
    ''' </summary>
    Private komentarField As _dokumentObsahType
    
    Private polozkaSouvisejiciField As TextType
    
    '''<remarks/>
    Public Property Komentar() As _dokumentObsahType
        Get
            Return Me.komentarField
        End Get
        Set
            Me.komentarField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaSouvisejici() As TextType
        Get
            Return Me.polozkaSouvisejiciField
        End Get
        Set
            Me.polozkaSouvisejiciField = Value
        End Set
    End Property
End Class
End Namespace
