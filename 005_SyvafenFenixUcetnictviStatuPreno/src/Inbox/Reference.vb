' Defines plain data classes for XML in the urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1
' namespace. Each class is a set of public read/write properties over private fields, with no
' logic of its own. Most values are FinancniCastkaType objects. PolozkaFAType nests
' PolozkaFATypeFondTvorba and PolozkaFATypeFondCerpani, so a tree of objects maps onto nested XML
' elements. Every constructor fills every reference field with a fresh instance, so a new object
' can be filled through property chains without Nothing checks. Nothing here checks amounts,
' totals or the relation between parts, so callers own those rules.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaBType
        
        ''' <summary>
        ''' PolozkaBType holds exactly two FinancniCastkaType values. With XmlSerializer each public
        ''' property becomes a child element named after the property, so renaming a property
        ''' changes the XML it reads and writes. Serializable also lets runtime serializers copy
        ''' these private fields directly.
        ''' </summary>
        Private obdobiBezneField As FinancniCastkaType
        
        Private obdobiMinuleField As FinancniCastkaType
        
        ''' <summary>
        ''' The setter stores whatever it is given, including Nothing. After Nothing is assigned,
        ''' this getter returns Nothing and XmlSerializer leaves the element out. Code that chains
        ''' into the amount must then check for it.
        ''' </summary>
        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to build the object when
        ''' reading. Because both amounts are created here, input that lacks one of the two elements
        ''' still leaves an empty FinancniCastkaType in place, not Nothing. A Nothing check
        ''' therefore cannot tell a missing element from a present one.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.obdobiBezneField = New FinancniCastkaType
            Me.obdobiMinuleField = New FinancniCastkaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaCType
        
        ''' <summary>
        ''' PolozkaCType has the same two-amount shape as PolozkaBType, but it is a separate type.
        ''' An instance of one cannot be passed where the other is declared.
        ''' </summary>
        Private obdobiBezneField As FinancniCastkaType
        
        Private obdobiMinuleField As FinancniCastkaType
        
        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                ' No copy is made: the stored object is the caller's instance, so later changes
                ' made through the caller's reference show up here too.
                Me.obdobiBezneField = value
            End Set
        End Property
        
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' After construction both amounts exist, so for example item.ObdobiMinule can be
        ''' dereferenced at once without a Nothing check.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.obdobiBezneField = New FinancniCastkaType
            Me.obdobiMinuleField = New FinancniCastkaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaA5Type
        
        ''' <summary>
        ''' PolozkaA5Type follows the same two-amount pattern as PolozkaBType and PolozkaCType. The
        ''' same rules on Nothing and shared references apply.
        ''' </summary>
        Private obdobiBezneField As FinancniCastkaType
        
        Private obdobiMinuleField As FinancniCastkaType
        
        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both fields get independent instances, so filling one amount never changes the other.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.obdobiBezneField = New FinancniCastkaType
            Me.obdobiMinuleField = New FinancniCastkaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaDHodnotaType
        
        ''' <summary>
        ''' PolozkaDHodnotaType wraps a single HodnotaType value and adds no other data.
        ''' </summary>
        Private hodnotaField As HodnotaType
        
        Public Property Hodnota() As HodnotaType
            Get
                Return Me.hodnotaField
            End Get
            Set
                Me.hodnotaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hodnota is pre-created, so a new object already serializes a Hodnota element even if
        ''' nothing was assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.hodnotaField = New HodnotaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaDHodnotaTextType
        
        ''' <summary>
        ''' PolozkaDHodnotaTextType pairs a HodnotaType value with a DokumentObsahType value. The
        ''' two are stored independently, and nothing ties one to the other.
        ''' </summary>
        Private hodnotaField As HodnotaType
        
        Private textField As DokumentObsahType
        
        Public Property Hodnota() As HodnotaType
            Get
                Return Me.hodnotaField
            End Get
            Set
                Me.hodnotaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text replaces the whole DokumentObsahType reference. Callers that kept the old instance
        ''' no longer affect this object.
        ''' </summary>
        Public Property Text() As DokumentObsahType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text is created before Hodnota here, but neither constructor call reads the other field,
        ''' so the order carries no meaning.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.textField = New DokumentObsahType
            Me.hodnotaField = New HodnotaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaFAType
        
        ''' <summary>
        ''' PolozkaFAType combines two single amounts with two nested breakdown objects. Nothing
        ''' here computes or checks a relation between FondStavPocatecni, FondTvorba, FondCerpani
        ''' and FondStavKonecny; whatever is assigned or read is kept as is.
        ''' </summary>
        Private fondStavPocatecniField As FinancniCastkaType
        
        Private fondTvorbaField As PolozkaFATypeFondTvorba
        
        Private fondCerpaniField As PolozkaFATypeFondCerpani
        
        Private fondStavKonecnyField As FinancniCastkaType
        
        Public Property FondStavPocatecni() As FinancniCastkaType
            Get
                Return Me.fondStavPocatecniField
            End Get
            Set
                Me.fondStavPocatecniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FondTvorba is typed as the anonymous PolozkaFATypeFondTvorba, so its XML content sits
        ''' inline inside this element.
        ''' </summary>
        Public Property FondTvorba() As PolozkaFATypeFondTvorba
            Get
                Return Me.fondTvorbaField
            End Get
            Set
                ' Assigning here swaps out the whole nested object with all of its amounts. It
                ' does not copy values into the existing one.
                Me.fondTvorbaField = value
            End Set
        End Property
        
        Public Property FondCerpani() As PolozkaFATypeFondCerpani
            Get
                Return Me.fondCerpaniField
            End Get
            Set
                Me.fondCerpaniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FondStavKonecny is an ordinary stored amount. It is never derived from the other three
        ''' properties.
        ''' </summary>
        Public Property FondStavKonecny() As FinancniCastkaType
            Get
                Return Me.fondStavKonecnyField
            End Get
            Set
                Me.fondStavKonecnyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' All four fields are created, and the two nested constructors create their own amounts in
        ''' turn. A new PolozkaFAType therefore already holds 2 + 6 + 10 = 18 FinancniCastkaType
        ''' instances in its tree.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.fondStavKonecnyField = New FinancniCastkaType
            Me.fondTvorbaField = New PolozkaFATypeFondTvorba
            Me.fondStavPocatecniField = New FinancniCastkaType
            Me.fondCerpaniField = New PolozkaFATypeFondCerpani
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaFATypeFondCerpani
        
        ''' <summary>
        ''' AnonymousType:=true marks this as a schema type without its own name. Here it serves as
        ''' the type of PolozkaFAType.FondCerpani. It holds ten amounts: FondCerpaniSoucet and nine
        ''' others.
        ''' </summary>
        Private fondCerpaniSoucetField As FinancniCastkaType
        
        Private pujckyUcelBytovyField As FinancniCastkaType
        
        Private stravovaniField As FinancniCastkaType
        
        Private rekreaceField As FinancniCastkaType
        
        Private kulturaField As FinancniCastkaType
        
        Private pujckyVypomociSocialniField As FinancniCastkaType
        
        Private daryPoskytnuteField As FinancniCastkaType
        
        Private uhradaPripojisteniPenzijniField As FinancniCastkaType
        
        Private uhradaPojisteniSoukromeZivotniField As FinancniCastkaType
        
        Private fondUzitiOstatniField As FinancniCastkaType
        
        ''' <summary>
        ''' FondCerpaniSoucet is stored like any other field. The class never adds up the other nine
        ''' amounts into it, and never compares them with it.
        ''' </summary>
        Public Property FondCerpaniSoucet() As FinancniCastkaType
            Get
                Return Me.fondCerpaniSoucetField
            End Get
            Set
                Me.fondCerpaniSoucetField = value
            End Set
        End Property
        
        Public Property PujckyUcelBytovy() As FinancniCastkaType
            Get
                Return Me.pujckyUcelBytovyField
            End Get
            Set
                Me.pujckyUcelBytovyField = value
            End Set
        End Property
        
        Public Property Stravovani() As FinancniCastkaType
            Get
                Return Me.stravovaniField
            End Get
            Set
                Me.stravovaniField = value
            End Set
        End Property
        
        Public Property Rekreace() As FinancniCastkaType
            Get
                Return Me.rekreaceField
            End Get
            Set
                Me.rekreaceField = value
            End Set
        End Property
        
        Public Property Kultura() As FinancniCastkaType
            Get
                Return Me.kulturaField
            End Get
            Set
                Me.kulturaField = value
            End Set
        End Property
        
        Public Property PujckyVypomociSocialni() As FinancniCastkaType
            Get
                Return Me.pujckyVypomociSocialniField
            End Get
            Set
                Me.pujckyVypomociSocialniField = value
            End Set
        End Property
        
        Public Property DaryPoskytnute() As FinancniCastkaType
            Get
                Return Me.daryPoskytnuteField
            End Get
            Set
                Me.daryPoskytnuteField = value
            End Set
        End Property
        
        Public Property UhradaPripojisteniPenzijni() As FinancniCastkaType
            Get
                Return Me.uhradaPripojisteniPenzijniField
            End Get
            Set
                Me.uhradaPripojisteniPenzijniField = value
            End Set
        End Property
        
        Public Property UhradaPojisteniSoukromeZivotni() As FinancniCastkaType
            Get
                Return Me.uhradaPojisteniSoukromeZivotniField
            End Get
            Set
                Me.uhradaPojisteniSoukromeZivotniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FondUzitiOstatni is the last of the ten amounts. Like the others, it is independent of
        ''' FondCerpaniSoucet.
        ''' </summary>
        Public Property FondUzitiOstatni() As FinancniCastkaType
            Get
                Return Me.fondUzitiOstatniField
            End Get
            Set
                Me.fondUzitiOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the ten fields gets a fresh instance. The assignments are in alphabetical order
        ''' and none depends on another, so reordering them changes nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.daryPoskytnuteField = New FinancniCastkaType
            Me.fondCerpaniSoucetField = New FinancniCastkaType
            Me.fondUzitiOstatniField = New FinancniCastkaType
            Me.kulturaField = New FinancniCastkaType
            Me.pujckyUcelBytovyField = New FinancniCastkaType
            Me.pujckyVypomociSocialniField = New FinancniCastkaType
            Me.rekreaceField = New FinancniCastkaType
            Me.stravovaniField = New FinancniCastkaType
            Me.uhradaPojisteniSoukromeZivotniField = New FinancniCastkaType
            Me.uhradaPripojisteniPenzijniField = New FinancniCastkaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaFATypeFondTvorba
        
        ''' <summary>
        ''' PolozkaFATypeFondTvorba is the anonymous type behind PolozkaFAType.FondTvorba. It holds
        ''' six amounts: FondTvorbaSoucet plus five others. The class neither computes nor checks
        ''' FondTvorbaSoucet.
        ''' </summary>
        Private fondTvorbaSoucetField As FinancniCastkaType
        
        Private pridelZakladniField As FinancniCastkaType
        
        Private splatkyPujcekBytField As FinancniCastkaType
        
        Private nahradySkodField As FinancniCastkaType
        
        Private daryField As FinancniCastkaType
        
        Private fondTvorbaOstatniField As FinancniCastkaType
        
        Public Property FondTvorbaSoucet() As FinancniCastkaType
            Get
                Return Me.fondTvorbaSoucetField
            End Get
            Set
                Me.fondTvorbaSoucetField = value
            End Set
        End Property
        
        Public Property PridelZakladni() As FinancniCastkaType
            Get
                Return Me.pridelZakladniField
            End Get
            Set
                Me.pridelZakladniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' SplatkyPujcekByt is a plain stored amount. Its field is set twice in the constructor
        ''' below, but this property just returns whichever instance is current.
        ''' </summary>
        Public Property SplatkyPujcekByt() As FinancniCastkaType
            Get
                Return Me.splatkyPujcekBytField
            End Get
            Set
                Me.splatkyPujcekBytField = value
            End Set
        End Property
        
        Public Property NahradySkod() As FinancniCastkaType
            Get
                Return Me.nahradySkodField
            End Get
            Set
                Me.nahradySkodField = value
            End Set
        End Property
        
        Public Property Dary() As FinancniCastkaType
            Get
                Return Me.daryField
            End Get
            Set
                Me.daryField = value
            End Set
        End Property
        
        Public Property FondTvorbaOstatni() As FinancniCastkaType
            Get
                Return Me.fondTvorbaOstatniField
            End Get
            Set
                Me.fondTvorbaOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' All six fields end non-Nothing. splatkyPujcekBytField is assigned twice, so the instance
        ''' from the later assignment is the one kept, and the earlier one is dropped unused.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.daryField = New FinancniCastkaType
            Me.nahradySkodField = New FinancniCastkaType
            Me.splatkyPujcekBytField = New FinancniCastkaType
            Me.fondTvorbaSoucetField = New FinancniCastkaType
            Me.fondTvorbaOstatniField = New FinancniCastkaType
            Me.pridelZakladniField = New FinancniCastkaType
            Me.splatkyPujcekBytField = New FinancniCastkaType
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Partial Public Class PolozkaFBCDTypePolozkaFDFondCerpani
        
        ''' <summary>
        ''' PolozkaFBCDTypePolozkaFDFondCerpani is another anonymous type in the same namespace. It
        ''' holds six amounts: FondCerpaniSoucet and five others. It shares property names such as
        ''' FondCerpaniSoucet with PolozkaFATypeFondCerpani, but it is a separate class with its own
        ''' fields.
        ''' </summary>
        Private fondCerpaniSoucetField As FinancniCastkaType
        
        Private hospodareniVysledekZhorsenyUhradaField As FinancniCastkaType
        
        Private sankceUhradaField As FinancniCastkaType
        
        Private fondInvesticniPosileniField As FinancniCastkaType
        
        Private nesouladCasovyVynosyNakladyPreklenutiField As FinancniCastkaType
        
        Private ostatniField As FinancniCastkaType
        
        ''' <summary>
        ''' As in the other breakdown classes, FondCerpaniSoucet here is set and read directly and
        ''' is not derived from the five amounts that follow.
        ''' </summary>
        Public Property FondCerpaniSoucet() As FinancniCastkaType
            Get
                Return Me.fondCerpaniSoucetField
            End Get
            Set
                Me.fondCerpaniSoucetField = value
            End Set
        End Property
        
        Public Property HospodareniVysledekZhorsenyUhrada() As FinancniCastkaType
            Get
                Return Me.hospodareniVysledekZhorsenyUhradaField
            End Get
            Set
                Me.hospodareniVysledekZhorsenyUhradaField = value
            End Set
        End Property
        
        Public Property SankceUhrada() As FinancniCastkaType
            Get
                Return Me.sankceUhradaField
            End Get
            Set
                Me.sankceUhradaField = value
            End Set
        End Property
        
        Public Property FondInvesticniPosileni() As FinancniCastkaType
            Get
                Return Me.fondInvesticniPosileniField
            End Get
            Set
                Me.fondInvesticniPosileniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' NesouladCasovyVynosyNakladyPreklenuti is a property name and so also an element name.
        ''' Renaming it breaks round-tripping of existing XML.
        ''' </summary>
        Public Property NesouladCasovyVynosyNakladyPreklenuti() As FinancniCastkaType
            Get
                Return Me.nesouladCasovyVynosyNakladyPreklenutiField
            End Get
            Set
                Me.nesouladCasovyVynosyNakladyPreklenutiField = value
            End Set
        End Property
        
        Public Property Ostatni() As FinancniCastkaType
            Get
                Return Me.ostatniField
            End Get
            Set
                Me.ostatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The six fields are created in reverse order of declaration. No assignment reads another
        ''' field, so the order has no effect, and the new object exposes six empty, non-Nothing
        ''' amounts.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.ostatniField = New FinancniCastkaType
            Me.nesouladCasovyVynosyNakladyPreklenutiField = New FinancniCastkaType
            Me.fondInvesticniPosileniField = New FinancniCastkaType
            Me.sankceUhradaField = New FinancniCastkaType
            Me.hospodareniVysledekZhorsenyUhradaField = New FinancniCastkaType
            Me.fondCerpaniSoucetField = New FinancniCastkaType
        End Sub
    End Class
    
End Namespace
