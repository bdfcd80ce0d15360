Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace Inbox
    
    ''' <summary>
    ''' Maps the liabilities element of the balance sheet schema for XmlSerializer. Its namespace
    ''' differs from the profit and loss types, so even similarly named line types from that file
    ''' are distinct and cannot stand in here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Public Class pasivaType
        
        ''' <summary>
        ''' The field types are used exactly as declared, including leading underscores and the
        ''' trailing 1 in some names. The element names come only from the property names.
        ''' </summary>
        Private kapitalVlastniSoucetField As _kapitalVlastniSoucetType
        
        ''' <summary>
        ''' Like every backing field in this class, this one has no initializer, so it holds its
        ''' type's default until a setter runs or XmlSerializer fills it while reading. The class
        ''' declares no constructor, so the implicit public parameterless one is what the serializer
        ''' uses to create instances.
        ''' </summary>
        Private jmeniZakladniField As jmeniZakladniType1
        
        ''' <summary>
        ''' Because the class carries SerializableAttribute, any formatter that works on fields
        ''' rather than properties would record names such as rozdilyOcenovaciField. Renaming a
        ''' backing field can therefore matter to such a formatter even though XmlSerializer only
        ''' ever looks at the public properties.
        ''' </summary>
        Private rozdilyOcenovaciField As rozdilyOcenovaciType1
        
        ''' <summary>
        ''' This field starts a run of ten declarations that share the fondyKapitaloveOstatni
        ''' prefix. Each has its own declared type, and the compiler checks each assignment against
        ''' that type, so the shared prefix does not let one line's object be stored in a
        ''' neighbouring field.
        ''' </summary>
        Private fondyKapitaloveOstatniSoucetField As fondyKapitaloveOstatniSoucetType
        
        Private fondyKapitaloveOstatniFondProvozniField As fondyKapitaloveOstatniFondProvozniType
        
        Private fondyKapitaloveOstatniFondSocialniField As fondyKapitaloveOstatniFondSocialniType
        
        Private fondyKapitaloveOstatniFondMajetkuField As fondyKapitaloveOstatniFondMajetkuType
        
        Private fondyKapitaloveOstatniFondReprodukceField As fondyKapitaloveOstatniFondReprodukceType
        
        Private fondyKapitaloveOstatniFondPrevenceField As fondyKapitaloveOstatniFondPrevenceType
        
        Private fondyKapitaloveOstatniFondUhradaPrevenceField As fondyKapitaloveOstatniFondUhradaPrevenceType
        
        Private fondyKapitaloveOstatniFondUhradaZprostredkovaniField As fondyKapitaloveOstatniFondUhradaZprostredkovaniType
        
        Private fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleField As fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleType
        
        Private fondyKapitaloveOstatniJineField As fondyKapitaloveOstatniJineType
        
        ''' <summary>
        ''' This field follows the fondyKapitaloveOstatni run directly, but no code in the class
        ''' groups fields. The serializer writes all properties as sibling child elements of the
        ''' same parent, so any grouping exists only in the names.
        ''' </summary>
        Private fondyZiskOstatniSoucetField As fondyZiskOstatniSoucetType
        
        ''' <summary>
        ''' The property below repeats this field's name without the Field suffix, so the element it
        ''' produces ends in Type.
        ''' </summary>
        Private zdrojPodilyOsobyOvladaneTypeField As zdrojPodilyOsobyOvladaneType
        
        ''' <summary>
        ''' The class overrides neither Equals nor GetHashCode. Two pasivaType instances holding
        ''' equal values therefore still compare by reference, and code that needs content equality
        ''' has to compare the properties itself.
        ''' </summary>
        Private fondyJineOstatniField As fondyJineOstatniType
        
        Private fondyPojisteniZdravotniVerejneSoucetField As fondyPojisteniZdravotniVerejneSoucetType
        
        Private fondyPojisteniZdravotniVerejneZakladniField As fondyPojisteniZdravotniVerejneZakladniType
        
        Private fondyPojisteniZdravotniVerejneRezervniField As fondyPojisteniZdravotniVerejneRezervniType
        
        ''' <summary>
        ''' vysledekHospodareniObdobiMinuleField and the field below differ only in their last name
        ''' parts. They hold separate objects, and nothing in the class copies or relates one to the
        ''' other.
        ''' </summary>
        Private vysledekHospodareniObdobiMinuleField As vysledekHospodareniObdobiMinuleType
        
        Private vysledekHospodareniObdobiBezneUcetniField As vysledekHospodareniObdobiBezneUcetniType
        
        ''' <summary>
        ''' This is one of three fields whose declared type starts with an underscore, alongside
        ''' kapitalVlastniSoucetField and zavazkyOstatniField. Renaming the type means changing this
        ''' field and the RezervySoucet property together.
        ''' </summary>
        Private rezervySoucetField As _rezervySoucetType
        
        Private veriteleSoucetField As veriteleSoucetType
        
        Private zavazkyPojisteniZdravotniVerejneSoucetField As zavazkyPojisteniZdravotniVerejneSoucetType
        
        Private zavazkyPojisteniZdravotniVerejnePlatciField As zavazkyPojisteniZdravotniVerejnePlatciType
        
        Private zavazkyPojisteniZdravotniVerejnePoskytovateleField As zavazkyPojisteniZdravotniVerejnePoskytovateleType
        
        Private zavazkyPojisteniZdravotniVerejnePrerozdeleniField As zavazkyPojisteniZdravotniVerejnePrerozdeleniType
        
        Private zavazkyPojisteniZdravotniVerejneFondZajistovaciField As zavazkyPojisteniZdravotniVerejneFondZajistovaciType
        
        Private zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniField As zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniType
        
        Private zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniField As zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniType
        
        Private zavazkyPojisteniZdravotniVerejneOstatniField As zavazkyPojisteniZdravotniVerejneOstatniType
        
        Private zavazkyCennePapiryDluhoveField As zavazkyCennePapiryDluhoveType
        
        Private dluhopisySmenitelneField As dluhopisySmenitelneType
        
        Private zavazkyInstituceFinancniField As zavazkyInstituceFinancniType
        
        Private zavazkyOstatniSoucetField As zavazkyOstatniSoucetType
        
        Private dluhyDanoveField As dluhyDanoveType
        
        Private dluhyZabezpeceniSocialniField As dluhyZabezpeceniSocialniType
        
        ''' <summary>
        ''' zavazkyOstatniField and zavazkyOstatniSoucetField differ by one word and have different
        ''' declared types. A value meant for one cannot be assigned to the other without the
        ''' compiler's type check applying.
        ''' </summary>
        Private zavazkyOstatniField As _zavazkyOstatniType
        
        Private pasivaOstatniSoucetField As pasivaOstatniSoucetType
        
        Private rozliseniCasoveSoucetField As rozliseniCasoveSoucetType
        
        Private vydajeObdobiPristiField As vydajeObdobiPristiType
        
        ''' <summary>
        ''' vydajeObdobiPristiField and this field follow rozliseniCasoveSoucetField. As with the
        ''' other groups, the order of declarations matters only through the matching properties,
        ''' since XmlSerializer reads and writes properties and not fields.
        ''' </summary>
        Private vynosyObdobiPristiField As vynosyObdobiPristiType
        
        ''' <summary>
        ''' The field and property are named PasivaCelkem while the type is PasivaSoucetType. The
        ''' element written is PasivaCelkem.
        ''' </summary>
        Private pasivaCelkemField As PasivaSoucetType
        
        ''' <summary>
        ''' Properties are written in declaration order with the property name as element name. A
        ''' property left as Nothing produces no element, and a missing element reads back as
        ''' Nothing.
        ''' </summary>
        Public Property KapitalVlastniSoucet() As _kapitalVlastniSoucetType
            Get
                ' The getter hands back whatever the field holds, with no lazy creation. A
                ' property that was never set, and was not present in the XML that was read,
                ' returns Nothing, so callers must create the object before setting members on it.
                Return Me.kapitalVlastniSoucetField
            End Get
            Set
                ' The setter stores the value without any check. Nothing is accepted and removes
                ' the element from later output, and assigning twice keeps only the last value.
                Me.kapitalVlastniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic identifiers ignore case, but XML element names do not. Renaming this
        ''' property to jmeniZakladni would still compile everywhere, yet it would write a different
        ''' element and would no longer read existing documents into this property.
        ''' </summary>
        Public Property JmeniZakladni() As jmeniZakladniType1
            Get
                Return Me.jmeniZakladniField
            End Get
            Set
                Me.jmeniZakladniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When reading, XmlSerializer matches an incoming element to this property by its exact
        ''' name. By default an element that matches no property is skipped rather than raising an
        ''' error, so a misspelled element in the input leaves this property Nothing.
        ''' </summary>
        Public Property RozdilyOcenovaci() As rozdilyOcenovaciType1
            Get
                Return Me.rozdilyOcenovaciField
            End Get
            Set
                Me.rozdilyOcenovaciField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The class holds no link between this property and the ones that follow. Each is set and
        ''' written on its own, and nothing here recomputes or checks one from the others.
        ''' </summary>
        Public Property FondyKapitaloveOstatniSoucet() As fondyKapitaloveOstatniSoucetType
            Get
                Return Me.fondyKapitaloveOstatniSoucetField
            End Get
            Set
                Me.fondyKapitaloveOstatniSoucetField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondProvozni() As fondyKapitaloveOstatniFondProvozniType
            Get
                Return Me.fondyKapitaloveOstatniFondProvozniField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondProvozniField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondSocialni() As fondyKapitaloveOstatniFondSocialniType
            Get
                Return Me.fondyKapitaloveOstatniFondSocialniField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondSocialniField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondMajetku() As fondyKapitaloveOstatniFondMajetkuType
            Get
                Return Me.fondyKapitaloveOstatniFondMajetkuField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondMajetkuField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondReprodukce() As fondyKapitaloveOstatniFondReprodukceType
            Get
                Return Me.fondyKapitaloveOstatniFondReprodukceField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondReprodukceField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondPrevence() As fondyKapitaloveOstatniFondPrevenceType
            Get
                Return Me.fondyKapitaloveOstatniFondPrevenceField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondPrevenceField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondUhradaPrevence() As fondyKapitaloveOstatniFondUhradaPrevenceType
            Get
                Return Me.fondyKapitaloveOstatniFondUhradaPrevenceField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondUhradaPrevenceField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondUhradaZprostredkovani() As fondyKapitaloveOstatniFondUhradaZprostredkovaniType
            Get
                Return Me.fondyKapitaloveOstatniFondUhradaZprostredkovaniField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondUhradaZprostredkovaniField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniFondUhradaProstredkyZamestnavatele() As fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleType
            Get
                Return Me.fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleField
            End Get
            Set
                Me.fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleField = value
            End Set
        End Property
        
        Public Property FondyKapitaloveOstatniJine() As fondyKapitaloveOstatniJineType
            Get
                Return Me.fondyKapitaloveOstatniJineField
            End Get
            Set
                Me.fondyKapitaloveOstatniJineField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The declaration position sets where this element appears among its siblings. Moving the
        ''' property above the FondyKapitaloveOstatni properties would move its element ahead of
        ''' theirs in the written XML.
        ''' </summary>
        Public Property FondyZiskOstatniSoucet() As fondyZiskOstatniSoucetType
            Get
                Return Me.fondyZiskOstatniSoucetField
            End Get
            Set
                Me.fondyZiskOstatniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property name ends in Type and matches its type name, which Visual Basic treats as
        ''' the same regardless of case. The XML element is named ZdrojPodilyOsobyOvladaneType, so
        ''' removing the suffix would rename the element.
        ''' </summary>
        Public Property ZdrojPodilyOsobyOvladaneType() As zdrojPodilyOsobyOvladaneType
            Get
                Return Me.zdrojPodilyOsobyOvladaneTypeField
            End Get
            Set
                Me.zdrojPodilyOsobyOvladaneTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FondyKapitaloveOstatniJine, declared above, shares the words Jine and Ostatni in a
        ''' different order. Each property has its own type and its own element, and setting one
        ''' leaves the other untouched.
        ''' </summary>
        Public Property FondyJineOstatni() As fondyJineOstatniType
            Get
                Return Me.fondyJineOstatniField
            End Get
            Set
                Me.fondyJineOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This value and the two after it are written separately. Omitting one omits only its own
        ''' element.
        ''' </summary>
        Public Property FondyPojisteniZdravotniVerejneSoucet() As fondyPojisteniZdravotniVerejneSoucetType
            Get
                Return Me.fondyPojisteniZdravotniVerejneSoucetField
            End Get
            Set
                Me.fondyPojisteniZdravotniVerejneSoucetField = value
            End Set
        End Property
        
        Public Property FondyPojisteniZdravotniVerejneZakladni() As fondyPojisteniZdravotniVerejneZakladniType
            Get
                Return Me.fondyPojisteniZdravotniVerejneZakladniField
            End Get
            Set
                Me.fondyPojisteniZdravotniVerejneZakladniField = value
            End Set
        End Property
        
        Public Property FondyPojisteniZdravotniVerejneRezervni() As fondyPojisteniZdravotniVerejneRezervniType
            Get
                Return Me.fondyPojisteniZdravotniVerejneRezervniField
            End Get
            Set
                Me.fondyPojisteniZdravotniVerejneRezervniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property and VysledekHospodareniObdobiBezneUcetni are independent. Setting or
        ''' clearing one has no effect on the other or on any element except its own.
        ''' </summary>
        Public Property VysledekHospodareniObdobiMinule() As vysledekHospodareniObdobiMinuleType
            Get
                Return Me.vysledekHospodareniObdobiMinuleField
            End Get
            Set
                Me.vysledekHospodareniObdobiMinuleField = value
            End Set
        End Property
        
        Public Property VysledekHospodareniObdobiBezneUcetni() As vysledekHospodareniObdobiBezneUcetniType
            Get
                Return Me.vysledekHospodareniObdobiBezneUcetniField
            End Get
            Set
                Me.vysledekHospodareniObdobiBezneUcetniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The leading underscore belongs only to the Visual Basic type identifier. Callers assign
        ''' an instance of _rezervySoucetType, and the written element is still RezervySoucet.
        ''' </summary>
        Public Property RezervySoucet() As _rezervySoucetType
            Get
                Return Me.rezervySoucetField
            End Get
            Set
                Me.rezervySoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No attribute on this property, or on any other property here, overrides the element
        ''' name, namespace or nullability, so XmlSerializer applies its defaults. Adding an
        ''' XmlElement attribute to a single property would change only that property's element.
        ''' </summary>
        Public Property VeriteleSoucet() As veriteleSoucetType
            Get
                Return Me.veriteleSoucetField
            End Get
            Set
                Me.veriteleSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As above, the values in this group are not derived from one another. The caller fills
        ''' each one that should appear in the report.
        ''' </summary>
        Public Property ZavazkyPojisteniZdravotniVerejneSoucet() As zavazkyPojisteniZdravotniVerejneSoucetType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejneSoucetField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejneSoucetField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejnePlatci() As zavazkyPojisteniZdravotniVerejnePlatciType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejnePlatciField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejnePlatciField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejnePoskytovatele() As zavazkyPojisteniZdravotniVerejnePoskytovateleType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejnePoskytovateleField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejnePoskytovateleField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejnePrerozdeleni() As zavazkyPojisteniZdravotniVerejnePrerozdeleniType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejnePrerozdeleniField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejnePrerozdeleniField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejneFondZajistovaci() As zavazkyPojisteniZdravotniVerejneFondZajistovaciType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejneFondZajistovaciField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejneFondZajistovaciField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejneSmlouvyMezinarodni() As zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivni() As zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniField = value
            End Set
        End Property
        
        Public Property ZavazkyPojisteniZdravotniVerejneOstatni() As zavazkyPojisteniZdravotniVerejneOstatniType
            Get
                Return Me.zavazkyPojisteniZdravotniVerejneOstatniField
            End Get
            Set
                Me.zavazkyPojisteniZdravotniVerejneOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ZavazkyCennePapiryDluhove, DluhopisySmenitelne and ZavazkyInstituceFinancni are
        ''' standalone properties placed between the ZavazkyPojisteniZdravotniVerejne group and
        ''' ZavazkyOstatniSoucet. Each is written only when set.
        ''' </summary>
        Public Property ZavazkyCennePapiryDluhove() As zavazkyCennePapiryDluhoveType
            Get
                Return Me.zavazkyCennePapiryDluhoveField
            End Get
            Set
                Me.zavazkyCennePapiryDluhoveField = value
            End Set
        End Property
        
        Public Property DluhopisySmenitelne() As dluhopisySmenitelneType
            Get
                Return Me.dluhopisySmenitelneField
            End Get
            Set
                Me.dluhopisySmenitelneField = value
            End Set
        End Property
        
        Public Property ZavazkyInstituceFinancni() As zavazkyInstituceFinancniType
            Get
                Return Me.zavazkyInstituceFinancniField
            End Get
            Set
                Me.zavazkyInstituceFinancniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DluhyDanove, DluhyZabezpeceniSocialni and ZavazkyOstatni follow this property as
        ''' siblings and are not nested inside its element. The connection to this Soucet property
        ''' lies only in their names and position.
        ''' </summary>
        Public Property ZavazkyOstatniSoucet() As zavazkyOstatniSoucetType
            Get
                Return Me.zavazkyOstatniSoucetField
            End Get
            Set
                Me.zavazkyOstatniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The class-level DebuggerStepThroughAttribute applies to these accessors, so stepping
        ''' into a read or write of DluhyDanove in a debugger passes over the getter and setter
        ''' instead of entering them.
        ''' </summary>
        Public Property DluhyDanove() As dluhyDanoveType
            Get
                Return Me.dluhyDanoveField
            End Get
            Set
                Me.dluhyDanoveField = value
            End Set
        End Property
        
        Public Property DluhyZabezpeceniSocialni() As dluhyZabezpeceniSocialniType
            Get
                Return Me.dluhyZabezpeceniSocialniField
            End Get
            Set
                Me.dluhyZabezpeceniSocialniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The type name keeps its leading underscore, and the element is named ZavazkyOstatni
        ''' after the property. ZavazkyOstatniSoucet above is a separate property with its own type.
        ''' </summary>
        Public Property ZavazkyOstatni() As _zavazkyOstatniType
            Get
                Return Me.zavazkyOstatniField
            End Get
            Set
                Me.zavazkyOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property is written between ZavazkyOstatni and RozliseniCasoveSoucet. Like the
        ''' others, it is written only when it holds a value, and it is read back only if its
        ''' element is present.
        ''' </summary>
        Public Property PasivaOstatniSoucet() As pasivaOstatniSoucetType
            Get
                Return Me.pasivaOstatniSoucetField
            End Get
            Set
                Me.pasivaOstatniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' VydajeObdobiPristi and VynosyObdobiPristi follow this property as separate siblings.
        ''' Leaving this property Nothing while setting those two still writes both of their
        ''' elements.
        ''' </summary>
        Public Property RozliseniCasoveSoucet() As rozliseniCasoveSoucetType
            Get
                Return Me.rozliseniCasoveSoucetField
            End Get
            Set
                Me.rozliseniCasoveSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter and setter pass the field through unchanged. The value written to XML is
        ''' exactly the object stored here when serialization runs, not a snapshot taken at
        ''' assignment.
        ''' </summary>
        Public Property VydajeObdobiPristi() As vydajeObdobiPristiType
            Get
                Return Me.vydajeObdobiPristiField
            End Get
            Set
                Me.vydajeObdobiPristiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last property before PasivaCelkem. A value set here is written immediately
        ''' ahead of the PasivaCelkem element whenever both are set.
        ''' </summary>
        Public Property VynosyObdobiPristi() As vynosyObdobiPristiType
            Get
                Return Me.vynosyObdobiPristiField
            End Get
            Set
                Me.vynosyObdobiPristiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last declared property, so in practice its element closes the liabilities
        ''' element. New properties placed after it would follow it in the output.
        ''' </summary>
        Public Property PasivaCelkem() As PasivaSoucetType
            Get
                ' No code in the class computes this value from the other properties. A total set
                ' by the caller is written as given, and reading the property returns only what
                ' was assigned or read from XML.
                Return Me.pasivaCelkemField
            End Get
            Set
                ' For example, if a caller sets only KapitalVlastniSoucet and PasivaCelkem, the
                ' serialized element has exactly two children: KapitalVlastniSoucet first and
                ' PasivaCelkem second. After a round trip, every other property reads back as
                ' Nothing.
                Me.pasivaCelkemField = value
            End Set
        End Property
    End Class
    
End Namespace
