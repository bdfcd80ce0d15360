' Defines data holders for several sections of an XML document in the
' urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1 namespace. Each section is an anonymous schema
' type, so its element name comes from the property that holds it, not from the class name.
' XmlSerializer moves data in and out through the public properties. Classes nest others by
' reference, down to types declared elsewhere in vMon. The repeating sections hold arrays written
' as wrapper elements of Radek items. No property checks or converts anything, so the XML is
' exactly what callers assign, and schema rules must be kept by whoever fills these objects.
' Instances share no state, and properties may be set in any order.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace vMon
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastD
    
    ''' <summary>
    ''' The first and last items use PolozkaDHodnotaTextType and the five between them use
    ''' PolozkaDHodnotaType, so under Option Strict a value of one kind cannot be assigned to an
    ''' item of the other. Every field starts as Nothing, and a field still Nothing when serialized
    ''' is left out of the XML. Because of the Serializable attribute, runtime serialization copies
    ''' these private fields, while XmlSerializer goes through the public properties. The two paths
    ''' see the same data because each property maps one-to-one onto its field.
    ''' </summary>
    Private polozkaD1Field As PolozkaDHodnotaTextType
    
    Private polozkaD2Field As PolozkaDHodnotaType
    
    Private polozkaD3Field As PolozkaDHodnotaType
    
    Private polozkaD4Field As PolozkaDHodnotaType
    
    Private polozkaD5Field As PolozkaDHodnotaType
    
    Private polozkaD6Field As PolozkaDHodnotaType
    
    Private polozkaD7Field As PolozkaDHodnotaTextType
    
    '''<remarks/>
    Public Property PolozkaD1() As PolozkaDHodnotaTextType
        Get
            ' The getter returns the stored reference itself, so a caller that changes the
            ' returned object changes what this section will serialize.
            Return Me.polozkaD1Field
        End Get
        Set
            ' Without an XmlElement attribute, the property name is the XML element name, so
            ' renaming any property in these classes changes the document format.
            Me.polozkaD1Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaD2() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD2Field
        End Get
        Set
            Me.polozkaD2Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaD3() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD3Field
        End Get
        Set
            Me.polozkaD3Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaD4() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD4Field
        End Get
        Set
            Me.polozkaD4Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaD5() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD5Field
        End Get
        Set
            Me.polozkaD5Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaD6() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD6Field
        End Get
        Set
            Me.polozkaD6Field = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaD7() As PolozkaDHodnotaTextType
        Get
            Return Me.polozkaD7Field
        End Get
        Set
            Me.polozkaD7Field = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastE
    
    ''' <summary>
    ''' Four independent arrays of the same row type. Each stays Nothing until assigned, and a
    ''' Nothing array leaves its whole wrapper element out of the output.
    ''' </summary>
    Private polozkaE1Field() As PolozkaETypeRadek
    
    Private polozkaE2Field() As PolozkaETypeRadek
    
    Private polozkaE3Field() As PolozkaETypeRadek
    
    Private polozkaE4Field() As PolozkaETypeRadek
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE1() As PolozkaETypeRadek()
        Get
            ' XmlArrayItem names each array entry Radek inside the PolozkaE1 wrapper element.
            ' IsNullable:=false means no entry is written with xsi:nil.
            Return Me.polozkaE1Field
        End Get
        Set
            ' The array is stored by reference, not copied. Changing an entry of the assigned
            ' array later still changes what is written, and changing the row count needs a new
            ' array assigned here.
            Me.polozkaE1Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE2() As PolozkaETypeRadek()
        Get
            Return Me.polozkaE2Field
        End Get
        Set
            Me.polozkaE2Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE3() As PolozkaETypeRadek()
        Get
            ' PolozkaE3 uses the same Radek wrapping and the same row type as the other three
            ' arrays, so one row object placed in two arrays is written once in each.
            Return Me.polozkaE3Field
        End Get
        Set
            Me.polozkaE3Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE4() As PolozkaETypeRadek()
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class PolozkaETypeRadek
    
    ''' <summary>
    ''' One Radek entry of the CastE arrays. It holds a related-item text, a comment body and an
    ''' amount, each left out of the XML when Nothing.
    ''' </summary>
    Private polozkaSouvisejiciField As TextType
    
    Private komentarField As DokumentObsahType
    
    Private castkaField As FinancniCastkaType
    
    '''<remarks/>
    Public Property PolozkaSouvisejici() As TextType
        Get
            Return Me.polozkaSouvisejiciField
        End Get
        Set
            Me.polozkaSouvisejiciField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Komentar() As DokumentObsahType
        Get
            ' Komentar is DokumentObsahType here. The similar row class for the Vyhlaska503
            ' namespace uses _dokumentObsahType, so values do not carry over between the two
            ' without conversion.
            Return Me.komentarField
        End Get
        Set
            Me.komentarField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Castka() As FinancniCastkaType
        Get
            ' The amount is FinancniCastkaType, the same type as the amount members of the Polozka
            ' classes below, so a value can be assigned between them directly.
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastF
    
    ''' <summary>
    ''' Each field has its own type declared elsewhere, so CastF holds at most one object of each
    ''' kind, with no repeating rows. The grouped names such as PolozkaBCD are each a single
    ''' element, not three.
    ''' </summary>
    Private polozkaAField As PolozkaFAType
    
    Private polozkaBCDField As PolozkaFBCDType
    
    Private polozkaEFField As PolozkaFEFType
    
    Private polozkaGField As PolozkaFGType
    
    '''<remarks/>
    Public Property PolozkaA() As PolozkaFAType
        Get
            ' PolozkaA stays Nothing until a PolozkaFAType object is created and assigned. Nothing
            ' here creates it on first access, so callers must assign it before setting its
            ' members.
            Return Me.polozkaAField
        End Get
        Set
            Me.polozkaAField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaBCD() As PolozkaFBCDType
        Get
            Return Me.polozkaBCDField
        End Get
        Set
            Me.polozkaBCDField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaEF() As PolozkaFEFType
        Get
            Return Me.polozkaEFField
        End Get
        Set
            Me.polozkaEFField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PolozkaG() As PolozkaFGType
        Get
            Return Me.polozkaGField
        End Get
        Set
            Me.polozkaGField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaPolozka
    
    ''' <summary>
    ''' The row number uses CastGPolozkaCisloType, and the four amounts share FinancniCastkaType.
    ''' Nothing here relates brutto, korekce and netto: setting ObdobiBezneBrutto and
    ''' ObdobiBezneKorekce leaves ObdobiBezneNetto as Nothing until the caller computes and assigns
    ''' it.
    ''' </summary>
    Private polozkaCisloField As CastGPolozkaCisloType
    
    Private obdobiBezneBruttoField As FinancniCastkaType
    
    Private obdobiBezneKorekceField As FinancniCastkaType
    
    Private obdobiBezneNettoField As FinancniCastkaType
    
    Private obdobiMinuleField As FinancniCastkaType
    
    '''<remarks/>
    Public Property PolozkaCislo() As CastGPolozkaCisloType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneBrutto() As FinancniCastkaType
        Get
            ' The stored amount object is returned as is. Assigning the same FinancniCastkaType
            ' instance to two properties makes later changes to it show in both elements.
            Return Me.obdobiBezneBruttoField
        End Get
        Set
            Me.obdobiBezneBruttoField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneKorekce() As FinancniCastkaType
        Get
            Return Me.obdobiBezneKorekceField
        End Get
        Set
            Me.obdobiBezneKorekceField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneNetto() As FinancniCastkaType
        Get
            Return Me.obdobiBezneNettoField
        End Get
        Set
            Me.obdobiBezneNettoField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinule() As FinancniCastkaType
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaPolozka1
    
    ''' <summary>
    ''' Same five-member shape as UcetniZaverkaPrilohaPolozka, except that the number is
    ''' CastHPolozkaCisloType. Rows of the two classes therefore cannot share one typed array, even
    ''' though their amounts match.
    ''' </summary>
    Private polozkaCisloField As CastHPolozkaCisloType
    
    Private obdobiBezneBruttoField As FinancniCastkaType
    
    Private obdobiBezneKorekceField As FinancniCastkaType
    
    Private obdobiBezneNettoField As FinancniCastkaType
    
    Private obdobiMinuleField As FinancniCastkaType
    
    '''<remarks/>
    Public Property PolozkaCislo() As CastHPolozkaCisloType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneBrutto() As FinancniCastkaType
        Get
            ' ObdobiBezneBrutto has no link to ObdobiBezneNetto, so a row written with only one of
            ' them set carries just that element.
            Return Me.obdobiBezneBruttoField
        End Get
        Set
            Me.obdobiBezneBruttoField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneKorekce() As FinancniCastkaType
        Get
            Return Me.obdobiBezneKorekceField
        End Get
        Set
            Me.obdobiBezneKorekceField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneNetto() As FinancniCastkaType
        Get
            Return Me.obdobiBezneNettoField
        End Get
        Set
            Me.obdobiBezneNettoField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinule() As FinancniCastkaType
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastI
    
    ''' <summary>
    ''' Two members of the same CastIPolozkaType, one per period property, filled independently.
    ''' Assigning one instance to both writes its content twice.
    ''' </summary>
    Private obdobiBezneField As CastIPolozkaType
    
    Private obdobiMinuleField As CastIPolozkaType
    
    '''<remarks/>
    Public Property ObdobiBezne() As CastIPolozkaType
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinule() As CastIPolozkaType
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastJ
    
    ''' <summary>
    ''' Mirrors CastI but uses CastJPolozkaType, so item objects built for one part cannot be
    ''' assigned into the other.
    ''' </summary>
    Private obdobiBezneField As CastJPolozkaType
    
    Private obdobiMinuleField As CastJPolozkaType
    
    '''<remarks/>
    Public Property ObdobiBezne() As CastJPolozkaType
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinule() As CastJPolozkaType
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastK
    
    ''' <summary>
    ''' Both arrays use the same CastkKRadekType row type and Radek item name. A Nothing array is
    ''' left out, and each array is kept by reference exactly as assigned.
    ''' </summary>
    Private polozkaK1Field() As CastkKRadekType
    
    Private polozkaK2Field() As CastkKRadekType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaK1() As CastkKRadekType()
        Get
            Return Me.polozkaK1Field
        End Get
        Set
            Me.polozkaK1Field = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaK2() As CastkKRadekType()
        Get
            ' PolozkaK2 is independent of PolozkaK1. Setting one never fills or resizes the other.
            Return Me.polozkaK2Field
        End Get
        Set
            Me.polozkaK2Field = Value
        End Set
    End Property
End Class
End Namespace
