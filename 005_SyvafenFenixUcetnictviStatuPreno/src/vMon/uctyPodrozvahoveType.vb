' Holds the child elements of one XML element for the XmlSerializer. Each private field stores one
' child object, and a matching public property reads or replaces it through a plain get and set.
' When reading a document, the serializer creates this class and passes each recognised child
' element to the matching setter. When writing, it reads every getter and writes one element for
' each value that is not Nothing. That element takes its name from the property and sits in the
' StatementTypes namespace. No property depends on another, no call order is required, and nothing
' checks that one value agrees with any other.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace vMon
''' <summary>
''' XmlType places this class's schema type in the UcetniZaverkaPriloha namespace, while each
''' property below puts its own element in the StatementTypes namespace, so a serialized instance
''' always mixes the two namespaces. Serializable lets field-based serializers copy the private
''' fields directly, without going through the properties.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class uctyPodrozvahoveType
    
    ''' <summary>
    ''' Each private field below backs exactly one public property and is touched only by that
    ''' property. None of them is initialised, so a new instance starts with every child at its
    ''' type's default value, which is Nothing when the type is a class.
    ''' </summary>
    Private majetekJednotkaUcetniSoucetField As MajetekJednotkaUcetniSoucetType
    
    ''' <summary>
    ''' This field and the field for MajetekHmotnyDlouhodobyDrobnyJiny below differ by one word and
    ''' have different types, but they share no storage, so assigning one never changes the other.
    ''' </summary>
    Private majetekNehmotnyDlouhodobyDrobnyJinyField As MajetekNehmotnyDlouhodobyDrobnyJinyType
    
    Private majetekHmotnyDlouhodobyDrobnyJinyField As MajetekHmotnyDlouhodobyDrobnyJinyType
    
    ''' <summary>
    ''' MajetekOstatni has its own type and field, and nothing else in the class reads or writes it.
    ''' </summary>
    Private majetekOstatniField As MajetekOstatniType
    
    ''' <summary>
    ''' The field's type name uses Odepsane while the property is named with Vyrazene. The XML
    ''' element name comes from the property, so it appears as PohledavkyZavazkyVyrazeneSoucet, and
    ''' its contents take the shape of PohledavkyZavazkyOdepsaneSoucetType.
    ''' </summary>
    Private pohledavkyZavazkyVyrazeneSoucetField As PohledavkyZavazkyOdepsaneSoucetType
    
    ''' <summary>
    ''' PohledavkyVyrazene and ZavazkyVyrazene are stored separately from the Soucet field above.
    ''' Setting either of them leaves that field exactly as it was.
    ''' </summary>
    Private pohledavkyVyrazeneField As PohledavkyVyrazeneType
    
    Private zavazkyVyrazeneField As ZavazkyVyrazeneType
    
    ''' <summary>
    ''' The class has several fields ending in Soucet, each declared next to related items. No code
    ''' here adds those items up or compares them with the Soucet value; each value is kept exactly
    ''' as assigned.
    ''' </summary>
    Private pohledavkyPodmineneUzivaniMajetkuJineSoucetField As PohledavkyPodmineneUzivaniMajetkuJineSoucetType
    
    Private pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType
    
    Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType
    
    Private pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType
    
    Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType
    
    Private pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType
    
    Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType
    
    ''' <summary>
    ''' Like the other Soucet fields, this one is independent. Clearing or changing the fields
    ''' declared after it leaves it untouched, and it can be serialized on its own while they stay
    ''' Nothing.
    ''' </summary>
    Private pohledavkyPodmineneDalsiSoucetField As PohledavkyPodmineneDalsiSoucetType
    
    Private pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType
    
    Private pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType
    
    Private pohledavkyPodmineneKratkodobeSmlouvyJineField As PohledavkyPodmineneKratkodobeSmlouvyJineType
    
    Private pohledavkyPodmineneDlouhodobeSmlouvyJineField As PohledavkyPodmineneDlouhodobeSmlouvyJineType
    
    Private pohledavkyPodmineneKratkodobeZahraniciField As PohledavkyPodmineneKratkodobeZahraniciType
    
    Private pohledavkyPodmineneDlouhodobeZahraniciField As PohledavkyPodmineneDlouhodobeZahraniciType
    
    Private pohledavkyPodmineneKratkodobeZdrojeJineField As PohledavkyPodmineneKratkodobeZdrojeJineType
    
    Private pohledavkyPodmineneDlouhodobeZdrojeJineField As PohledavkyPodmineneDlouhodobeZdrojeJineType
    
    ''' <summary>
    ''' The two Uhrady fields use their own types, which differ from the Pohledavky types around
    ''' them, so a Pohledavky object cannot be assigned here under Option Strict.
    ''' </summary>
    Private uhradyPohledavekPodmineneKratkodobeField As UhradyPohledavekPodmineneKratkodobeType
    
    Private uhradyPohledavekPodmineneDlouhodobeField As UhradyPohledavekPodmineneDlouhodobeType
    
    Private pohledavkyPodmineneKratkodobeRizeniField As PohledavkyPodmineneKratkodobeRizeniType
    
    Private pohledavkyPodmineneDlouhodobeRizeniField As PohledavkyPodmineneDlouhodobeRizeniType
    
    Private zavazkyPodmineneKratkodobeMajetekCiziSoucetField As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType
    
    ''' <summary>
    ''' The four leasing fields use only two types, so Operativni and Financni values are
    ''' interchangeable at compile time. Swapping them compiles without error but writes each value
    ''' under the other element's name. Only the property name tells them apart in the XML.
    ''' </summary>
    Private zavazkyPodmineneKratkodobeLeasingOperativniField As ZavazkyPodmineneKratkodobeLeasingType
    
    Private zavazkyPodmineneDlouhodobeLeasingOperativniField As ZavazkyPodmineneDlouhodobeLeasingType
    
    Private zavazkyPodmineneKratkodobeLeasingFinancniField As ZavazkyPodmineneKratkodobeLeasingType
    
    ''' <summary>
    ''' This field has the same type as the Dlouhodobe Operativni field two entries up. As with the
    ''' Kratkodobe pair, the backing property and its element name are the only things that separate
    ''' them.
    ''' </summary>
    Private zavazkyPodmineneDlouhodobeLeasingFinancniField As ZavazkyPodmineneDlouhodobeLeasingType
    
    Private zavazkyPodmineneKratkodobeMajetekCiziVypujckaField As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType
    
    Private zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType
    
    Private zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField As ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType
    
    Private zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField As ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType
    
    ''' <summary>
    ''' ZavazkyPodmineneDalsiSoucet is not linked to the Smlouvy, Zahranici, PredpisyPravni, Garance
    ''' or Rizeni fields declared after it. Each field holds only its own object.
    ''' </summary>
    Private zavazkyPodmineneDalsiSoucetField As ZavazkyPodmineneDalsiSoucetType
    
    Private zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType
    
    Private zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType
    
    Private zavazkyPodmineneKratkodobeSmlouvyJineField As ZavazkyPodmineneKratkodobeSmlouvyJineType
    
    Private zavazkyPodmineneDlouhodobeSmlouvyJineField As ZavazkyPodmineneDlouhodobeSmlouvyJineType
    
    Private zavazkyPodmineneKratkodobeZahraniciField As ZavazkyPodmineneKratkodobeZahraniciType
    
    Private zavazkyPodmineneDlouhodobeZahraniciField As ZavazkyPodmineneDlouhodobeZahraniciType
    
    Private zavazkyPodmineneKratkodobePredpisyPravniField As ZavazkyPodmineneKratkodobePredpisyPravniType
    
    Private zavazkyPodmineneDlouhodobePredpisyPravniField As ZavazkyPodmineneDlouhodobePredpisyPravniType
    
    ''' <summary>
    ''' The two Garance groups use four distinct types, so, unlike the leasing fields, a Jednorazove
    ''' value cannot be put into an Ostatni slot by mistake.
    ''' </summary>
    Private zavazkyPodmineneKratkodobeGaranceJednorazoveField As ZavazkyPodmineneKratkodobeGaranceJednorazoveType
    
    Private zavazkyPodmineneDlouhodobeGaranceJednorazoveField As ZavazkyPodmineneDlouhodobeGaranceJednorazoveType
    
    Private zavazkyPodmineneKratkodobeGaranceOstatniField As ZavazkyPodmineneKratkodobeGaranceOstatniType
    
    Private zavazkyPodmineneDlouhodobeGaranceOstatniField As ZavazkyPodmineneDlouhodobeGaranceOstatniType
    
    Private zavazkyPodmineneKratkodobeRizeniField As ZavazkyPodmineneKratkodobeRizeniType
    
    Private zavazkyPodmineneDlouhodobeRizeniField As ZavazkyPodmineneDlouhodobeRizeniType
    
    ''' <summary>
    ''' UcetVyrovnavaciSoucet and UcetVyrovnavaciUctyPodrozvahove, at the end of the list, have
    ''' different types and separate fields. Filling one never fills or checks the other.
    ''' </summary>
    Private ucetVyrovnavaciSoucetField As UcetVyrovnavaciSoucetType
    
    ''' <summary>
    ''' Each of the four Aktiva and Pasiva fields has its own type, so the compiler rejects
    ''' assigning an Aktiva object to a Pasiva property.
    ''' </summary>
    Private aktivaPodminenaKratkodobaOstatniField As AktivaPodminenaKratkodobaOstatniType
    
    Private aktivaPodminenaDlouhodobaOstatniField As AktivaPodminenaDlouhodobaOstatniType
    
    Private pasivaPodminenaKratkodobaOstatniField As PasivaPodminenaKratkodobaOstatniType
    
    Private pasivaPodminenaDlouhodobaOstatniField As PasivaPodminenaDlouhodobaOstatniType
    
    ''' <summary>
    ''' This is the last backing field. Its property is declared last as well, which keeps each
    ''' field next to its accessor when new pairs are added at the end.
    ''' </summary>
    Private ucetVyrovnavaciUctyPodrozvahoveField As UcetVyrovnavaciUctyPodrozvahoveType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekJednotkaUcetniSoucet() As MajetekJednotkaUcetniSoucetType
        Get
            ' When the type is a class, the getter returns the stored reference. Changes made
            ' through that reference therefore show up in this instance and in whatever it
            ' serializes later.
            Return Me.majetekJednotkaUcetniSoucetField
        End Get
        Set
            ' Setters store any value of the declared type, Nothing included, without checks. The
            ' XmlSerializer uses the same setter when it reads a matching element, so the last
            ' assignment is the one kept.
            Me.majetekJednotkaUcetniSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekNehmotnyDlouhodobyDrobnyJiny() As MajetekNehmotnyDlouhodobyDrobnyJinyType
        Get
            ' XmlElement sets only a namespace, so the element name is the property name. Renaming
            ' this property renames the element, and documents that use the old name would then no
            ' longer bind to it.
            Return Me.majetekNehmotnyDlouhodobyDrobnyJinyField
        End Get
        Set
            ' Assigning Nothing here and then serializing writes no
            ' MajetekNehmotnyDlouhodobyDrobnyJiny element at all, because the attribute does not
            ' set IsNullable.
            Me.majetekNehmotnyDlouhodobyDrobnyJinyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekHmotnyDlouhodobyDrobnyJiny() As MajetekHmotnyDlouhodobyDrobnyJinyType
        Get
            ' If an input element has the right name but is in the UcetniZaverkaPriloha namespace,
            ' the serializer does not bind it. This property then stays Nothing, and the element
            ' is reported as unknown instead.
            Return Me.majetekHmotnyDlouhodobyDrobnyJinyField
        End Get
        Set
            Me.majetekHmotnyDlouhodobyDrobnyJinyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekOstatni() As MajetekOstatniType
        Get
            ' For example, with only MajetekOstatni set, serializing this object writes one child
            ' element, MajetekOstatni, in the StatementTypes namespace; every other property is
            ' skipped because it is Nothing.
            Return Me.majetekOstatniField
        End Get
        Set
            Me.majetekOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyZavazkyVyrazeneSoucet() As PohledavkyZavazkyOdepsaneSoucetType
        Get
            ' The getter returns a PohledavkyZavazkyOdepsaneSoucetType while the element is named
            ' PohledavkyZavazkyVyrazeneSoucet. Code searching the XML must use the property name,
            ' not the type name.
            Return Me.pohledavkyZavazkyVyrazeneSoucetField
        End Get
        Set
            ' Replacing this value does not change PohledavkyVyrazene or ZavazkyVyrazene, even
            ' when they hold the items this Soucet is meant to cover.
            Me.pohledavkyZavazkyVyrazeneSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyVyrazene() As PohledavkyVyrazeneType
        Get
            Return Me.pohledavkyVyrazeneField
        End Get
        Set
            ' After a document is read, this holds Nothing whenever the PohledavkyVyrazene element
            ' was absent. Callers should test for Nothing before they use its members.
            Me.pohledavkyVyrazeneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyVyrazene() As ZavazkyVyrazeneType
        Get
            ' ZavazkyVyrazene follows the same pattern as the properties around it: a plain read
            ' of its field, with no lazy creation, so reading it never allocates an object.
            Return Me.zavazkyVyrazeneField
        End Get
        Set
            Me.zavazkyVyrazeneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneUzivaniMajetkuJineSoucet() As PohledavkyPodmineneUzivaniMajetkuJineSoucetType
        Get
            ' None of the elements sets Order. The serializer writes them in the order it reflects
            ' these properties, so moving a property block can change the order of elements in the
            ' output.
            Return Me.pohledavkyPodmineneUzivaniMajetkuJineSoucetField
        End Get
        Set
            Me.pohledavkyPodmineneUzivaniMajetkuJineSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatne() As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType
        Get
            ' The Kratkodobe and Dlouhodobe properties come in pairs, but each has its own type
            ' and field. Setting one member of a pair never fills the other.
            Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatne() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujcka() As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType
        Get
            ' The Vypujcka pair works the same way as the Uplatne pair above. The two are separate
            ' slots, and the class does not keep them consistent.
            Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujcka() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuJine() As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType
        Get
            ' This getter and the one for the Dlouhodobe Jine property return separate objects,
            ' even when both were read from one document.
            Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuJine() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDalsiSoucet() As PohledavkyPodmineneDalsiSoucetType
        Get
            ' PohledavkyPodmineneDalsiSoucet, like PohledavkyPodmineneUzivaniMajetkuJineSoucet, is
            ' only a stored value. The class does not recompute it when the properties after it
            ' change.
            Return Me.pohledavkyPodmineneDalsiSoucetField
        End Get
        Set
            Me.pohledavkyPodmineneDalsiSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodoby() As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType
        Get
            Return Me.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField
        End Get
        Set
            ' When a document is read, the setter receives the object built from the
            ' PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodoby element, and this field
            ' keeps that reference without any conversion.
            Me.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodoby() As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeSmlouvyJine() As PohledavkyPodmineneKratkodobeSmlouvyJineType
        Get
            ' The SmlouvyJine properties are a separate pair from SmlouvyProdejMajetekDlouhodoby,
            ' with their own types, so their values cannot be assigned to each other.
            Return Me.pohledavkyPodmineneKratkodobeSmlouvyJineField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeSmlouvyJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeSmlouvyJine() As PohledavkyPodmineneDlouhodobeSmlouvyJineType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeSmlouvyJineField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeSmlouvyJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeZahranici() As PohledavkyPodmineneKratkodobeZahraniciType
        Get
            ' The Zahranici pair keeps the same pattern of one field per property. Its elements
            ' are written only when a value has been assigned.
            Return Me.pohledavkyPodmineneKratkodobeZahraniciField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeZahraniciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeZahranici() As PohledavkyPodmineneDlouhodobeZahraniciType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeZahraniciField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeZahraniciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeZdrojeJine() As PohledavkyPodmineneKratkodobeZdrojeJineType
        Get
            ' The ZdrojeJine properties are the last pair in this Pohledavky group before the
            ' Uhrady and Rizeni properties.
            Return Me.pohledavkyPodmineneKratkodobeZdrojeJineField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeZdrojeJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeZdrojeJine() As PohledavkyPodmineneDlouhodobeZdrojeJineType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeZdrojeJineField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeZdrojeJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UhradyPohledavekPodmineneKratkodobe() As UhradyPohledavekPodmineneKratkodobeType
        Get
            ' The getter for UhradyPohledavekPodmineneKratkodobe returns Nothing on a new
            ' instance, because no constructor fills any field.
            Return Me.uhradyPohledavekPodmineneKratkodobeField
        End Get
        Set
            Me.uhradyPohledavekPodmineneKratkodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UhradyPohledavekPodmineneDlouhodobe() As UhradyPohledavekPodmineneDlouhodobeType
        Get
            Return Me.uhradyPohledavekPodmineneDlouhodobeField
        End Get
        Set
            Me.uhradyPohledavekPodmineneDlouhodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneKratkodobeRizeni() As PohledavkyPodmineneKratkodobeRizeniType
        Get
            ' The Rizeni pair closes the Pohledavky properties. The next property starts the
            ' Zavazky group, which has no Soucet property over its Leasing items.
            Return Me.pohledavkyPodmineneKratkodobeRizeniField
        End Get
        Set
            Me.pohledavkyPodmineneKratkodobeRizeniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyPodmineneDlouhodobeRizeni() As PohledavkyPodmineneDlouhodobeRizeniType
        Get
            Return Me.pohledavkyPodmineneDlouhodobeRizeniField
        End Get
        Set
            Me.pohledavkyPodmineneDlouhodobeRizeniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeMajetekCiziSoucet() As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType
        Get
            ' ZavazkyPodmineneKratkodobeMajetekCiziSoucet is a stored value only. The Leasing,
            ' Vypujcka and PredpisyPravni properties after it are not summed into it.
            Return Me.zavazkyPodmineneKratkodobeMajetekCiziSoucetField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeMajetekCiziSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeLeasingOperativni() As ZavazkyPodmineneKratkodobeLeasingType
        Get
            ' This property and ZavazkyPodmineneKratkodobeLeasingFinancni both return
            ' ZavazkyPodmineneKratkodobeLeasingType, so when reading code, check the property name
            ' to see which element is involved.
            Return Me.zavazkyPodmineneKratkodobeLeasingOperativniField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeLeasingOperativniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeLeasingOperativni() As ZavazkyPodmineneDlouhodobeLeasingType
        Get
            Return Me.zavazkyPodmineneDlouhodobeLeasingOperativniField
        End Get
        Set
            ' Assigning the Dlouhodobe financial object here compiles because the types match. It
            ' would then be serialized under the ZavazkyPodmineneDlouhodobeLeasingOperativni
            ' element name.
            Me.zavazkyPodmineneDlouhodobeLeasingOperativniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeLeasingFinancni() As ZavazkyPodmineneKratkodobeLeasingType
        Get
            Return Me.zavazkyPodmineneKratkodobeLeasingFinancniField
        End Get
        Set
            ' Setting this to the same object already stored in the Operativni property makes both
            ' elements write that object's contents, because each field only holds a reference.
            Me.zavazkyPodmineneKratkodobeLeasingFinancniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeLeasingFinancni() As ZavazkyPodmineneDlouhodobeLeasingType
        Get
            Return Me.zavazkyPodmineneDlouhodobeLeasingFinancniField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeLeasingFinancniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeMajetekCiziVypujcka() As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType
        Get
            Return Me.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeMajetekCiziVypujcka() As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType
        Get
            ' The MajetekCizi Vypujcka and PredpisyPravni pairs below use their own types. They do
            ' not accept the Leasing types above.
            Return Me.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravni() As ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType
        Get
            Return Me.zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravni() As ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType
        Get
            Return Me.zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDalsiSoucet() As ZavazkyPodmineneDalsiSoucetType
        Get
            ' ZavazkyPodmineneDalsiSoucet has no link to the Smlouvy through Rizeni properties
            ' that follow. A caller must fill it separately if it should appear.
            Return Me.zavazkyPodmineneDalsiSoucetField
        End Get
        Set
            Me.zavazkyPodmineneDalsiSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodoby() As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType
        Get
            Return Me.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodoby() As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType
        Get
            ' The SmlouvyPorizeniMajetekDlouhodoby pair has the same one-field-per-property design
            ' as the Pohledavky SmlouvyProdejMajetekDlouhodoby pair.
            Return Me.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeSmlouvyJine() As ZavazkyPodmineneKratkodobeSmlouvyJineType
        Get
            Return Me.zavazkyPodmineneKratkodobeSmlouvyJineField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeSmlouvyJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeSmlouvyJine() As ZavazkyPodmineneDlouhodobeSmlouvyJineType
        Get
            Return Me.zavazkyPodmineneDlouhodobeSmlouvyJineField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeSmlouvyJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeZahranici() As ZavazkyPodmineneKratkodobeZahraniciType
        Get
            ' Zahranici values for Zavazky and for Pohledavky have different types, so the
            ' compiler rejects copying one property's object into the other.
            Return Me.zavazkyPodmineneKratkodobeZahraniciField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeZahraniciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeZahranici() As ZavazkyPodmineneDlouhodobeZahraniciType
        Get
            Return Me.zavazkyPodmineneDlouhodobeZahraniciField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeZahraniciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobePredpisyPravni() As ZavazkyPodmineneKratkodobePredpisyPravniType
        Get
            ' ZavazkyPodmineneKratkodobePredpisyPravni is separate from
            ' ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravni. The two similar names map to
            ' two distinct elements and fields.
            Return Me.zavazkyPodmineneKratkodobePredpisyPravniField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobePredpisyPravniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobePredpisyPravni() As ZavazkyPodmineneDlouhodobePredpisyPravniType
        Get
            Return Me.zavazkyPodmineneDlouhodobePredpisyPravniField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobePredpisyPravniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeGaranceJednorazove() As ZavazkyPodmineneKratkodobeGaranceJednorazoveType
        Get
            Return Me.zavazkyPodmineneKratkodobeGaranceJednorazoveField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeGaranceJednorazoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeGaranceJednorazove() As ZavazkyPodmineneDlouhodobeGaranceJednorazoveType
        Get
            ' The Jednorazove and Ostatni Garance properties are each written only when set. An
            ' instance with just one of them set emits only that element.
            Return Me.zavazkyPodmineneDlouhodobeGaranceJednorazoveField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeGaranceJednorazoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeGaranceOstatni() As ZavazkyPodmineneKratkodobeGaranceOstatniType
        Get
            Return Me.zavazkyPodmineneKratkodobeGaranceOstatniField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeGaranceOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeGaranceOstatni() As ZavazkyPodmineneDlouhodobeGaranceOstatniType
        Get
            Return Me.zavazkyPodmineneDlouhodobeGaranceOstatniField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeGaranceOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneKratkodobeRizeni() As ZavazkyPodmineneKratkodobeRizeniType
        Get
            ' The Zavazky Rizeni pair mirrors the Pohledavky Rizeni pair, but with its own types.
            ' The class does not connect the two pairs.
            Return Me.zavazkyPodmineneKratkodobeRizeniField
        End Get
        Set
            Me.zavazkyPodmineneKratkodobeRizeniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZavazkyPodmineneDlouhodobeRizeni() As ZavazkyPodmineneDlouhodobeRizeniType
        Get
            Return Me.zavazkyPodmineneDlouhodobeRizeniField
        End Get
        Set
            Me.zavazkyPodmineneDlouhodobeRizeniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UcetVyrovnavaciSoucet() As UcetVyrovnavaciSoucetType
        Get
            ' UcetVyrovnavaciSoucet is a stored value like the other Soucet properties. It is not
            ' derived from the Aktiva and Pasiva properties after it.
            Return Me.ucetVyrovnavaciSoucetField
        End Get
        Set
            Me.ucetVyrovnavaciSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaPodminenaKratkodobaOstatni() As AktivaPodminenaKratkodobaOstatniType
        Get
            Return Me.aktivaPodminenaKratkodobaOstatniField
        End Get
        Set
            Me.aktivaPodminenaKratkodobaOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaPodminenaDlouhodobaOstatni() As AktivaPodminenaDlouhodobaOstatniType
        Get
            ' The Aktiva pair and the Pasiva pair each hold one object per element, and nothing
            ' here compares Aktiva values against Pasiva values.
            Return Me.aktivaPodminenaDlouhodobaOstatniField
        End Get
        Set
            Me.aktivaPodminenaDlouhodobaOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PasivaPodminenaKratkodobaOstatni() As PasivaPodminenaKratkodobaOstatniType
        Get
            Return Me.pasivaPodminenaKratkodobaOstatniField
        End Get
        Set
            Me.pasivaPodminenaKratkodobaOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PasivaPodminenaDlouhodobaOstatni() As PasivaPodminenaDlouhodobaOstatniType
        Get
            Return Me.pasivaPodminenaDlouhodobaOstatniField
        End Get
        Set
            ' After reading, this is Nothing unless the document contained
            ' PohledavkyPodmineneDlouhodobaOstatni's sibling element
            ' PasivaPodminenaDlouhodobaOstatni in the StatementTypes namespace.
            Me.pasivaPodminenaDlouhodobaOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UcetVyrovnavaciUctyPodrozvahove() As UcetVyrovnavaciUctyPodrozvahoveType
        Get
            ' The last property is written last among this class's elements, as far as reflection
            ' order holds. No later property depends on it.
            Return Me.ucetVyrovnavaciUctyPodrozvahoveField
        End Get
        Set
            ' As with every setter here, assigning Nothing removes the
            ' UcetVyrovnavaciUctyPodrozvahove element from the next serialized output.
            Me.ucetVyrovnavaciUctyPodrozvahoveField = value
        End Set
    End Property
End Class
End Namespace
