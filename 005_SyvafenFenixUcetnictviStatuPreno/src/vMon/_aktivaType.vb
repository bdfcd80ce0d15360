Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' Asset side of the balance sheet for XML exchange. XmlSerializer maps each public property to
    ''' a child element with exactly the property's name, in the namespace given here unless a
    ''' property overrides it. Renaming a property or changing this namespace changes the XML, and
    ''' elements in existing documents will no longer bind to it. The class relies on the implicit
    ''' parameterless constructor, which XmlSerializer needs. Adding only a constructor with
    ''' parameters would stop deserialization. DebuggerStepThrough makes the debugger step over
    ''' these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")> _
    Public Class _aktivaType

        ''' <summary>
        ''' Private fields are ignored by XmlSerializer, but the Serializable attribute makes
        ''' runtime serialization store them by field name. Renaming a field therefore affects that
        ''' format even when the XML stays the same.
        ''' </summary>
        Private majetekNehmotnySoucetField As MajetekNehmotnySoucetType

        ''' <summary>
        ''' Each of the fields below follows the same rule as the one above, and for runtime
        ''' serialization each field's type must itself be serializable as well. A field whose type
        ''' lacks the Serializable mark makes that format fail for the whole object, even when the
        ''' XML format works.
        ''' </summary>
        Private majetekNehmotnyDlouhodobyField As majetekNehmotnyDlouhodobyType

        ''' <summary>
        ''' No field has an initializer, so on a new instance every field holds its type's default
        ''' value until a setter or the deserializer assigns it. The getters never create a value on
        ''' demand.
        ''' </summary>
        Private majetekNehmotnyDlouhodobyNedokoncenyField As majetekNehmotnyDlouhodobyNedokoncenyType

        Private majetekNehmotnyPorizeniZalohyPoskytnuteField As majetekNehmotnyPorizeniZalohyPoskytnuteType

        ''' <summary>
        ''' This field sits between the intangible lines and the tangible lines. Its property is
        ''' declared in the same position, so its element is written after
        ''' MajetekNehmotnyPorizeniZalohyPoskytnute and before MajetekHmotnyDlouhodobySoucet.
        ''' </summary>
        Private umisteniFinancniSoucetField As umisteniFinancniSoucetType

        Private majetekHmotnyDlouhodobySoucetField As majetekHmotnyDlouhodobySoucetType

        Private pozemkyAStavbySoucetField As pozemkyAStavbySoucetType

        ''' <summary>
        ''' The field type carries a leading underscore, but neither the field nor the property
        ''' does. Only the property name reaches the XML, so changing this field's name or type name
        ''' leaves the element tag as it is.
        ''' </summary>
        Private pozemkyField As _pozemkyType

        Private stavbyField As _stavbyType

        Private majetekMovitySoucetField As majetekMovitySoucetType

        Private majetekMovityOdepisovanyField As majetekMovityOdepisovanyType

        Private majetekMovityNeodepisovanyField As majetekMovityNeodepisovanyType

        Private majetekHmotnyDlouhodobyNedokoncenyField As majetekHmotnyDlouhodobyNedokoncenyType

        Private majetekHmotnyPorizeniZalohyPoskytnuteField As majetekHmotnyPorizeniZalohyPoskytnuteType

        ''' <summary>
        ''' The fields are listed in the same order as their properties. XmlSerializer takes its
        ''' order from the properties, so reordering only these fields changes nothing in the XML.
        ''' Runtime serialization matches fields by name rather than by position.
        ''' </summary>
        Private majetekFinancniDlouhodobySoucetField As majetekFinancniDlouhodobySoucetType

        Private podilySeskupeniSoucetField As podilySeskupeniSoucetType

        Private podilyOsobyOvladaneField As podilyOsobyOvladaneType

        Private dluhopisyZapujckyUveryOsobyOvladaneField As dluhopisyZapujckyUveryOsobyOvladaneType

        Private podilyVlivPodstatnyField As podilyVlivPodstatnyType

        Private dluhopisyZapujckyUveryOsobyVlivPodstatnyField As dluhopisyZapujckyUveryOsobyVlivPodstatnyType

        Private majetekFinancniDlouhodobyJinySoucetField As majetekFinancniDlouhodobyJinySoucetType

        Private akciePapiryCenneVynosPromenlivyField As akciePapiryCenneVynosPromenlivyType

        Private papiryCenneDluhoveField As papiryCenneDluhoveType

        Private depozitaField As depozitaType

        Private majetekFinancniDlouhodobyOstatniField As majetekFinancniDlouhodobyOstatniType

        ''' <summary>
        ''' Subtotal fields, whose names end in Soucet, are separate storage from the fields of
        ''' their components. Two values that describe the same group can therefore hold different
        ''' figures at the same time.
        ''' </summary>
        Private dluzniciSoucetField As dluzniciSoucetType

        Private pohledavkyPojisteniZdravotniVerejneSoucetField As pohledavkyPojisteniZdravotniVerejneSoucetType

        Private pohledavkyPlatciPojistnehoField As pohledavkyPlatciPojistnehoType

        Private pohledavkyPoskytovatelSluzbyZdravotniField As pohledavkyPoskytovatelSluzbyZdravotniType

        Private pohledavkyPrerozdeleniField As pohledavkyPrerozdeleniType

        Private pohledavkyNahradySkodPojisteniField As pohledavkyNahradySkodPojisteniType

        Private pohledavkyPreplatkyFondZajistovaciField As pohledavkyPreplatkyFondZajistovaciType

        Private pohledavkySmlouvyMezinarodniField As pohledavkySmlouvyMezinarodniType

        Private polozkyDohadneAktivniField As polozkyDohadneAktivniType

        Private pohledavkyPojisteniZdravotniVerejneOstatniField As pohledavkyPojisteniZdravotniVerejneOstatniType

        Private pohledavkyOstatniSoucetField As pohledavkyOstatniSoucetType

        ''' <summary>
        ''' Like pozemkyField, this field uses an underscored type, and its property name is the
        ''' only thing that shapes the XML tag.
        ''' </summary>
        Private pohledavkyOstatniKratkodobeField As _pohledavkyOstatniKratkodobeType

        Private pohledavkyOstatniDlouhodobeField As pohledavkyOstatniDlouhodobeType

        Private aktivaOstatniSoucetField As aktivaOstatniSoucetType

        Private zasobyField As zasobyType

        Private hotovostUctyPokladnaSoucetField As hotovostUctyPokladnaSoucetType

        Private uctyBankovniZvlastniSoucetField As uctyBankovniZvlastniSoucetType

        Private uctyBankovniZvlastniFondZakladniField As uctyBankovniZvlastniFondZakladniType

        Private uctyBankovniZvlastniFondRezervniField As uctyBankovniZvlastniFondRezervniType

        Private uctyBankovniZvlastniFondProvozniField As uctyBankovniZvlastniFondProvozniType

        Private uctyBankovniZvlastniFondSocialniField As uctyBankovniZvlastniFondSocialniType

        Private uctyBankovniZvlastniFondReprodukceField As uctyBankovniZvlastniFondReprodukceType

        Private uctyBankovniZvlastniFondPrevenceField As uctyBankovniZvlastniFondPrevenceType

        Private uctyBankovniZvlastniFondUhradaPrevenceField As uctyBankovniZvlastniFondUhradaPrevenceType

        Private uctyBankovniZvlastniFondUhradaZprostredkovaniField As uctyBankovniZvlastniFondUhradaZprostredkovaniType

        Private uctyBankovniZvlastniFondUhradaProstredkyZamestnavateleField As uctyBankovniZvlastniFondUhradaProstredkyZamestnavateleType

        Private uctyBankovniZvlastniOstatniField As uctyBankovniZvlastniOstatniType

        Private pokladnaHodnotyPokladniJineField As pokladnaHodnotyPokladniJineType

        Private aktivaJinaField As aktivaJinaType

        Private rozliseniCasoveSoucetField As rozliseniCasoveSoucetType

        Private nakladyObdobiPristiField As nakladyObdobiPristiType

        Private prijmyObdobiPristiField As prijmyObdobiPristiType

        ''' <summary>
        ''' The field type name AktivaSoucetType does not match the property name AktivaCelkem.
        ''' XmlSerializer takes the tag from the property, so the type name never appears as an
        ''' element name.
        ''' </summary>
        Private aktivaCelkemField As AktivaSoucetType

        ''' <summary>
        ''' This is the only line with its own element namespace. When reading, an element with the
        ''' same local name in the class namespace is not matched, and the property stays Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property MajetekNehmotnySoucet() As MajetekNehmotnySoucetType
            Get
                ' The getter returns the field exactly as stored and substitutes no default. After
                ' reading a document that has no element of this name in the StatementTypes
                ' namespace, it returns the unset value.
                Return Me.majetekNehmotnySoucetField
            End Get
            Set(ByVal value As MajetekNehmotnySoucetType)
                ' The setter accepts any value, Nothing included. During reading, XmlSerializer
                ' assigns through it only when it meets a matching element, so absent elements
                ' never pass through here.
                Me.majetekNehmotnySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' From here on no property carries an XmlElementAttribute, so each element takes the
        ''' property name and the class namespace. Properties are written in declaration order, so
        ''' moving a property moves its element in the output. Any property left Nothing produces no
        ''' element. A missing element leaves the property Nothing after reading, so every line
        ''' needs a null check before use.
        ''' </summary>
        Public Property MajetekNehmotnyDlouhodoby() As majetekNehmotnyDlouhodobyType
            Get
                ' The getter has no side effects. XmlSerializer reads it once per write, and
                ' callers may read it any number of times without changing the object.
                Return Me.majetekNehmotnyDlouhodobyField
            End Get
            Set(ByVal value As majetekNehmotnyDlouhodobyType)
                ' The class has no companion Specified properties, so whether this element appears
                ' in the output is decided only by the value stored here. Setting it back to
                ' Nothing is the way to drop the line from the next write.
                Me.majetekNehmotnyDlouhodobyField = value
            End Set
        End Property

        ''' <summary>
        ''' XML names are case-sensitive, so the element must be spelled with the capital M used by
        ''' this property. A document that uses the lowercase spelling of the type name will not
        ''' bind, and the property stays unset.
        ''' </summary>
        Public Property MajetekNehmotnyDlouhodobyNedokonceny() As majetekNehmotnyDlouhodobyNedokoncenyType
            Get
                Return Me.majetekNehmotnyDlouhodobyNedokoncenyField
            End Get
            Set(ByVal value As majetekNehmotnyDlouhodobyNedokoncenyType)
                Me.majetekNehmotnyDlouhodobyNedokoncenyField = value
            End Set
        End Property

        ''' <summary>
        ''' Reading a document fills this property only through its setter. XmlSerializer needs the
        ''' line type to be public and constructible without arguments, or it cannot create the
        ''' value it assigns here.
        ''' </summary>
        Public Property MajetekNehmotnyPorizeniZalohyPoskytnute() As majetekNehmotnyPorizeniZalohyPoskytnuteType
            Get
                Return Me.majetekNehmotnyPorizeniZalohyPoskytnuteField
            End Get
            Set(ByVal value As majetekNehmotnyPorizeniZalohyPoskytnuteType)
                Me.majetekNehmotnyPorizeniZalohyPoskytnuteField = value
            End Set
        End Property

        ''' <summary>
        ''' This line's position among the properties decides its place in the output. Moving the
        ''' declaration into the financial group below would move the element there as well, and
        ''' readers that expect the current order could reject the document.
        ''' </summary>
        Public Property UmisteniFinancniSoucet() As umisteniFinancniSoucetType
            Get
                Return Me.umisteniFinancniSoucetField
            End Get
            Set(ByVal value As umisteniFinancniSoucetType)
                Me.umisteniFinancniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The tangible group opens with its subtotal. Because output follows declaration order,
        ''' the subtotal element is written before any of the component elements that follow.
        ''' </summary>
        Public Property MajetekHmotnyDlouhodobySoucet() As majetekHmotnyDlouhodobySoucetType
            Get
                Return Me.majetekHmotnyDlouhodobySoucetField
            End Get
            Set(ByVal value As majetekHmotnyDlouhodobySoucetType)
                Me.majetekHmotnyDlouhodobySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal precedes its two parts, so a reader that consumes the XML in sequence
        ''' meets the total before Pozemky and Stavby. No code here relates the three values.
        ''' </summary>
        Public Property PozemkyAStavbySoucet() As pozemkyAStavbySoucetType
            Get
                Return Me.pozemkyAStavbySoucetField
            End Get
            Set(ByVal value As pozemkyAStavbySoucetType)
                Me.pozemkyAStavbySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name comes from the property, not from the type name, so the leading
        ''' underscore in the type name does not appear in the element.
        ''' </summary>
        Public Property Pozemky() As _pozemkyType
            Get
                Return Me.pozemkyField
            End Get
            Set(ByVal value As _pozemkyType)
                Me.pozemkyField = value
            End Set
        End Property

        ''' <summary>
        ''' Stavby follows Pozemky directly. Swapping the two declarations would swap their elements
        ''' in every written document.
        ''' </summary>
        Public Property Stavby() As _stavbyType
            Get
                Return Me.stavbyField
            End Get
            Set(ByVal value As _stavbyType)
                Me.stavbyField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal and the two lines after it are three independent values. Setting
        ''' MajetekMovityOdepisovany or MajetekMovityNeodepisovany leaves this one untouched.
        ''' </summary>
        Public Property MajetekMovitySoucet() As majetekMovitySoucetType
            Get
                Return Me.majetekMovitySoucetField
            End Get
            Set(ByVal value As majetekMovitySoucetType)
                Me.majetekMovitySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The property name decides the element name, and the property's place decides the
        ''' element's position, which is right after MajetekMovitySoucet.
        ''' </summary>
        Public Property MajetekMovityOdepisovany() As majetekMovityOdepisovanyType
            Get
                Return Me.majetekMovityOdepisovanyField
            End Get
            Set(ByVal value As majetekMovityOdepisovanyType)
                Me.majetekMovityOdepisovanyField = value
            End Set
        End Property

        ''' <summary>
        ''' Any element with this name in the class namespace is read into this property. An element
        ''' with the same name in another namespace is skipped, and the property keeps its previous
        ''' value.
        ''' </summary>
        Public Property MajetekMovityNeodepisovany() As majetekMovityNeodepisovanyType
            Get
                Return Me.majetekMovityNeodepisovanyField
            End Get
            Set(ByVal value As majetekMovityNeodepisovanyType)
                Me.majetekMovityNeodepisovanyField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter and setter only pass the field through. There is no locking, so concurrent
        ''' writers to the same instance are not coordinated with each other.
        ''' </summary>
        Public Property MajetekHmotnyDlouhodobyNedokonceny() As majetekHmotnyDlouhodobyNedokoncenyType
            Get
                Return Me.majetekHmotnyDlouhodobyNedokoncenyField
            End Get
            Set(ByVal value As majetekHmotnyDlouhodobyNedokoncenyType)
                Me.majetekHmotnyDlouhodobyNedokoncenyField = value
            End Set
        End Property

        ''' <summary>
        ''' This line closes the tangible group in output order, right before the long-term
        ''' financial subtotal.
        ''' </summary>
        Public Property MajetekHmotnyPorizeniZalohyPoskytnute() As majetekHmotnyPorizeniZalohyPoskytnuteType
            Get
                Return Me.majetekHmotnyPorizeniZalohyPoskytnuteField
            End Get
            Set(ByVal value As majetekHmotnyPorizeniZalohyPoskytnuteType)
                Me.majetekHmotnyPorizeniZalohyPoskytnuteField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal starts the long-term financial group. Like the other subtotals, it is
        ''' written even when none of its component properties is set, as long as the subtotal
        ''' itself holds a value.
        ''' </summary>
        Public Property MajetekFinancniDlouhodobySoucet() As majetekFinancniDlouhodobySoucetType
            Get
                Return Me.majetekFinancniDlouhodobySoucetField
            End Get
            Set(ByVal value As majetekFinancniDlouhodobySoucetType)
                Me.majetekFinancniDlouhodobySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The subtotal for holdings comes before the four lines that follow it, and it is stored
        ''' separately from each of them.
        ''' </summary>
        Public Property PodilySeskupeniSoucet() As podilySeskupeniSoucetType
            Get
                Return Me.podilySeskupeniSoucetField
            End Get
            Set(ByVal value As podilySeskupeniSoucetType)
                Me.podilySeskupeniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class inspects the contents of a line object. A value assigned here is
        ''' serialized as it is.
        ''' </summary>
        Public Property PodilyOsobyOvladane() As podilyOsobyOvladaneType
            Get
                Return Me.podilyOsobyOvladaneField
            End Get
            Set(ByVal value As podilyOsobyOvladaneType)
                Me.podilyOsobyOvladaneField = value
            End Set
        End Property

        ''' <summary>
        ''' Each property maps to exactly one element name. A document that repeats this element
        ''' does not produce a list, because the property holds a single value.
        ''' </summary>
        Public Property DluhopisyZapujckyUveryOsobyOvladane() As dluhopisyZapujckyUveryOsobyOvladaneType
            Get
                Return Me.dluhopisyZapujckyUveryOsobyOvladaneField
            End Get
            Set(ByVal value As dluhopisyZapujckyUveryOsobyOvladaneType)
                Me.dluhopisyZapujckyUveryOsobyOvladaneField = value
            End Set
        End Property

        ''' <summary>
        ''' The position of this property between the two debt lines decides where its element is
        ''' written, which is after DluhopisyZapujckyUveryOsobyOvladane.
        ''' </summary>
        Public Property PodilyVlivPodstatny() As podilyVlivPodstatnyType
            Get
                Return Me.podilyVlivPodstatnyField
            End Get
            Set(ByVal value As podilyVlivPodstatnyType)
                Me.podilyVlivPodstatnyField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored field unchanged and computes nothing. Reading it on an
        ''' unset instance gives the field's default value.
        ''' </summary>
        Public Property DluhopisyZapujckyUveryOsobyVlivPodstatny() As dluhopisyZapujckyUveryOsobyVlivPodstatnyType
            Get
                Return Me.dluhopisyZapujckyUveryOsobyVlivPodstatnyField
            End Get
            Set(ByVal value As dluhopisyZapujckyUveryOsobyVlivPodstatnyType)
                Me.dluhopisyZapujckyUveryOsobyVlivPodstatnyField = value
            End Set
        End Property

        ''' <summary>
        ''' This second-level subtotal is independent of MajetekFinancniDlouhodobySoucet above.
        ''' Changing one never updates the other.
        ''' </summary>
        Public Property MajetekFinancniDlouhodobyJinySoucet() As majetekFinancniDlouhodobyJinySoucetType
            Get
                Return Me.majetekFinancniDlouhodobyJinySoucetField
            End Get
            Set(ByVal value As majetekFinancniDlouhodobyJinySoucetType)
                Me.majetekFinancniDlouhodobyJinySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The line has no XmlElementAttribute, so the default naming applies: the property name in
        ''' the RozvahaVyhlaska503 namespace.
        ''' </summary>
        Public Property AkciePapiryCenneVynosPromenlivy() As akciePapiryCenneVynosPromenlivyType
            Get
                Return Me.akciePapiryCenneVynosPromenlivyField
            End Get
            Set(ByVal value As akciePapiryCenneVynosPromenlivyType)
                Me.akciePapiryCenneVynosPromenlivyField = value
            End Set
        End Property

        ''' <summary>
        ''' Renaming this property changes its element name. Documents that already use the current
        ''' name would then leave the renamed property unset when they are read.
        ''' </summary>
        Public Property PapiryCenneDluhove() As papiryCenneDluhoveType
            Get
                Return Me.papiryCenneDluhoveField
            End Get
            Set(ByVal value As papiryCenneDluhoveType)
                Me.papiryCenneDluhoveField = value
            End Set
        End Property

        ''' <summary>
        ''' The property name is short but follows the same mapping as the others. There is no
        ''' alias, so only the exact tag Depozita in the class namespace binds here.
        ''' </summary>
        Public Property Depozita() As depozitaType
            Get
                Return Me.depozitaField
            End Get
            Set(ByVal value As depozitaType)
                Me.depozitaField = value
            End Set
        End Property

        ''' <summary>
        ''' This line is the last one in the long-term financial group. The receivables subtotal is
        ''' written right after it.
        ''' </summary>
        Public Property MajetekFinancniDlouhodobyOstatni() As majetekFinancniDlouhodobyOstatniType
            Get
                Return Me.majetekFinancniDlouhodobyOstatniField
            End Get
            Set(ByVal value As majetekFinancniDlouhodobyOstatniType)
                Me.majetekFinancniDlouhodobyOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal opens the receivables part and is written before the health-insurance
        ''' subtotal and its lines.
        ''' </summary>
        Public Property DluzniciSoucet() As dluzniciSoucetType
            Get
                Return Me.dluzniciSoucetField
            End Get
            Set(ByVal value As dluzniciSoucetType)
                Me.dluzniciSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' Subtotals such as this one are stored independently of their component properties.
        ''' Setting a component never updates the subtotal, and nothing here checks that they agree.
        ''' </summary>
        Public Property PohledavkyPojisteniZdravotniVerejneSoucet() As pohledavkyPojisteniZdravotniVerejneSoucetType
            Get
                Return Me.pohledavkyPojisteniZdravotniVerejneSoucetField
            End Get
            Set(ByVal value As pohledavkyPojisteniZdravotniVerejneSoucetType)
                Me.pohledavkyPojisteniZdravotniVerejneSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the first component after PohledavkyPojisteniZdravotniVerejneSoucet. Its value
        ''' is not summed into that subtotal anywhere in this class.
        ''' </summary>
        Public Property PohledavkyPlatciPojistneho() As pohledavkyPlatciPojistnehoType
            Get
                Return Me.pohledavkyPlatciPojistnehoField
            End Get
            Set(ByVal value As pohledavkyPlatciPojistnehoType)
                Me.pohledavkyPlatciPojistnehoField = value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the passed value without comparing it to the current one. Assigning
        ''' the same value twice has no further effect.
        ''' </summary>
        Public Property PohledavkyPoskytovatelSluzbyZdravotni() As pohledavkyPoskytovatelSluzbyZdravotniType
            Get
                Return Me.pohledavkyPoskytovatelSluzbyZdravotniField
            End Get
            Set(ByVal value As pohledavkyPoskytovatelSluzbyZdravotniType)
                Me.pohledavkyPoskytovatelSluzbyZdravotniField = value
            End Set
        End Property

        ''' <summary>
        ''' The order of this group in the output follows the declarations:
        ''' PohledavkyPlatciPojistneho, PohledavkyPoskytovatelSluzbyZdravotni, then this line and
        ''' those below.
        ''' </summary>
        Public Property PohledavkyPrerozdeleni() As pohledavkyPrerozdeleniType
            Get
                Return Me.pohledavkyPrerozdeleniField
            End Get
            Set(ByVal value As pohledavkyPrerozdeleniType)
                Me.pohledavkyPrerozdeleniField = value
            End Set
        End Property

        ''' <summary>
        ''' The element takes the property name. A tag in a different case or namespace is not
        ''' matched when reading.
        ''' </summary>
        Public Property PohledavkyNahradySkodPojisteni() As pohledavkyNahradySkodPojisteniType
            Get
                Return Me.pohledavkyNahradySkodPojisteniField
            End Get
            Set(ByVal value As pohledavkyNahradySkodPojisteniType)
                Me.pohledavkyNahradySkodPojisteniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is a plain accessor pair with no validation, so any value, Nothing included, is
        ''' kept as given.
        ''' </summary>
        Public Property PohledavkyPreplatkyFondZajistovaci() As pohledavkyPreplatkyFondZajistovaciType
            Get
                Return Me.pohledavkyPreplatkyFondZajistovaciField
            End Get
            Set(ByVal value As pohledavkyPreplatkyFondZajistovaciType)
                Me.pohledavkyPreplatkyFondZajistovaciField = value
            End Set
        End Property

        ''' <summary>
        ''' Moving this declaration changes where its element appears among the receivables elements
        ''' in every document written from now on.
        ''' </summary>
        Public Property PohledavkySmlouvyMezinarodni() As pohledavkySmlouvyMezinarodniType
            Get
                Return Me.pohledavkySmlouvyMezinarodniField
            End Get
            Set(ByVal value As pohledavkySmlouvyMezinarodniType)
                Me.pohledavkySmlouvyMezinarodniField = value
            End Set
        End Property

        ''' <summary>
        ''' This line belongs to the same receivables block. Its getter and setter behave exactly
        ''' like those around it.
        ''' </summary>
        Public Property PolozkyDohadneAktivni() As polozkyDohadneAktivniType
            Get
                Return Me.polozkyDohadneAktivniField
            End Get
            Set(ByVal value As polozkyDohadneAktivniType)
                Me.polozkyDohadneAktivniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last component of the health-insurance receivables. The next property,
        ''' PohledavkyOstatniSoucet, begins a new subtotal.
        ''' </summary>
        Public Property PohledavkyPojisteniZdravotniVerejneOstatni() As pohledavkyPojisteniZdravotniVerejneOstatniType
            Get
                Return Me.pohledavkyPojisteniZdravotniVerejneOstatniField
            End Get
            Set(ByVal value As pohledavkyPojisteniZdravotniVerejneOstatniType)
                Me.pohledavkyPojisteniZdravotniVerejneOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal heads the two lines after it, PohledavkyOstatniKratkodobe and
        ''' PohledavkyOstatniDlouhodobe. The class stores it separately from both.
        ''' </summary>
        Public Property PohledavkyOstatniSoucet() As pohledavkyOstatniSoucetType
            Get
                Return Me.pohledavkyOstatniSoucetField
            End Get
            Set(ByVal value As pohledavkyOstatniSoucetType)
                Me.pohledavkyOstatniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' As with Pozemky, the underscored type name does not reach the element name, which is
        ''' taken from this property.
        ''' </summary>
        Public Property PohledavkyOstatniKratkodobe() As _pohledavkyOstatniKratkodobeType
            Get
                Return Me.pohledavkyOstatniKratkodobeField
            End Get
            Set(ByVal value As _pohledavkyOstatniKratkodobeType)
                Me.pohledavkyOstatniKratkodobeField = value
            End Set
        End Property

        ''' <summary>
        ''' The long-term counterpart uses a type without an underscore. Both variants serialize by
        ''' property name in the same way.
        ''' </summary>
        Public Property PohledavkyOstatniDlouhodobe() As pohledavkyOstatniDlouhodobeType
            Get
                Return Me.pohledavkyOstatniDlouhodobeField
            End Get
            Set(ByVal value As pohledavkyOstatniDlouhodobeType)
                Me.pohledavkyOstatniDlouhodobeField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal is written before Zasoby and before the cash and bank lines that follow
        ''' it.
        ''' </summary>
        Public Property AktivaOstatniSoucet() As aktivaOstatniSoucetType
            Get
                Return Me.aktivaOstatniSoucetField
            End Get
            Set(ByVal value As aktivaOstatniSoucetType)
                Me.aktivaOstatniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' For example, an instance with only Zasoby and AktivaCelkem set is written as an element
        ''' with just those two children, Zasoby first and AktivaCelkem last, both in the
        ''' RozvahaVyhlaska503 namespace.
        ''' </summary>
        Public Property Zasoby() As zasobyType
            Get
                Return Me.zasobyField
            End Get
            Set(ByVal value As zasobyType)
                Me.zasobyField = value
            End Set
        End Property

        ''' <summary>
        ''' This cash subtotal comes before UctyBankovniZvlastniSoucet and the fund accounts, and it
        ''' is independent of all of them.
        ''' </summary>
        Public Property HotovostUctyPokladnaSoucet() As hotovostUctyPokladnaSoucetType
            Get
                Return Me.hotovostUctyPokladnaSoucetField
            End Get
            Set(ByVal value As hotovostUctyPokladnaSoucetType)
                Me.hotovostUctyPokladnaSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal and the fund accounts that follow are independent values. The setters
        ''' store whatever is passed, Nothing included, with no check against the other lines.
        ''' </summary>
        Public Property UctyBankovniZvlastniSoucet() As uctyBankovniZvlastniSoucetType
            Get
                Return Me.uctyBankovniZvlastniSoucetField
            End Get
            Set(ByVal value As uctyBankovniZvlastniSoucetType)
                Me.uctyBankovniZvlastniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' Nine fund properties follow in a fixed order, from FondZakladni to
        ''' FondUhradaProstredkyZamestnavatele. Their elements are written in exactly that order.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondZakladni() As uctyBankovniZvlastniFondZakladniType
            Get
                Return Me.uctyBankovniZvlastniFondZakladniField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondZakladniType)
                Me.uctyBankovniZvlastniFondZakladniField = value
            End Set
        End Property

        ''' <summary>
        ''' Each fund line has its own field. Setting one fund never affects another fund or the
        ''' subtotal.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondRezervni() As uctyBankovniZvlastniFondRezervniType
            Get
                Return Me.uctyBankovniZvlastniFondRezervniField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondRezervniType)
                Me.uctyBankovniZvlastniFondRezervniField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name comes from the property. Renaming it would break binding for documents
        ''' that already exist.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondProvozni() As uctyBankovniZvlastniFondProvozniType
            Get
                Return Me.uctyBankovniZvlastniFondProvozniField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondProvozniType)
                Me.uctyBankovniZvlastniFondProvozniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is a pass-through accessor. Reading or writing it changes nothing else in the
        ''' instance.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondSocialni() As uctyBankovniZvlastniFondSocialniType
            Get
                Return Me.uctyBankovniZvlastniFondSocialniField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondSocialniType)
                Me.uctyBankovniZvlastniFondSocialniField = value
            End Set
        End Property

        ''' <summary>
        ''' The fund lines are not grouped in a collection, so code that totals them must read each
        ''' property and skip any that are unset.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondReprodukce() As uctyBankovniZvlastniFondReprodukceType
            Get
                Return Me.uctyBankovniZvlastniFondReprodukceField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondReprodukceType)
                Me.uctyBankovniZvlastniFondReprodukceField = value
            End Set
        End Property

        ''' <summary>
        ''' The name differs from the later FondUhradaPrevence only by the middle word. Each
        ''' property maps to its own exact tag, so the two never bind to each other's elements.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondPrevence() As uctyBankovniZvlastniFondPrevenceType
            Get
                Return Me.uctyBankovniZvlastniFondPrevenceField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondPrevenceType)
                Me.uctyBankovniZvlastniFondPrevenceField = value
            End Set
        End Property

        ''' <summary>
        ''' This line sits between FondPrevence and FondUhradaZprostredkovani in the output,
        ''' following declaration order.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondUhradaPrevence() As uctyBankovniZvlastniFondUhradaPrevenceType
            Get
                Return Me.uctyBankovniZvlastniFondUhradaPrevenceField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondUhradaPrevenceType)
                Me.uctyBankovniZvlastniFondUhradaPrevenceField = value
            End Set
        End Property

        ''' <summary>
        ''' Like its neighbours, this line has no namespace override and uses the RozvahaVyhlaska503
        ''' namespace.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondUhradaZprostredkovani() As uctyBankovniZvlastniFondUhradaZprostredkovaniType
            Get
                Return Me.uctyBankovniZvlastniFondUhradaZprostredkovaniField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondUhradaZprostredkovaniType)
                Me.uctyBankovniZvlastniFondUhradaZprostredkovaniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last of the nine fund lines. UctyBankovniZvlastniOstatni follows it as a
        ''' separate value, not as a total of the funds.
        ''' </summary>
        Public Property UctyBankovniZvlastniFondUhradaProstredkyZamestnavatele() As uctyBankovniZvlastniFondUhradaProstredkyZamestnavateleType
            Get
                Return Me.uctyBankovniZvlastniFondUhradaProstredkyZamestnavateleField
            End Get
            Set(ByVal value As uctyBankovniZvlastniFondUhradaProstredkyZamestnavateleType)
                Me.uctyBankovniZvlastniFondUhradaProstredkyZamestnavateleField = value
            End Set
        End Property

        ''' <summary>
        ''' This remainder line is stored independently. No code here derives it from the subtotal
        ''' minus the funds.
        ''' </summary>
        Public Property UctyBankovniZvlastniOstatni() As uctyBankovniZvlastniOstatniType
            Get
                Return Me.uctyBankovniZvlastniOstatniField
            End Get
            Set(ByVal value As uctyBankovniZvlastniOstatniType)
                Me.uctyBankovniZvlastniOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' This line follows the bank accounts and precedes AktivaJina in the written output.
        ''' </summary>
        Public Property PokladnaHodnotyPokladniJine() As pokladnaHodnotyPokladniJineType
            Get
                Return Me.pokladnaHodnotyPokladniJineField
            End Get
            Set(ByVal value As pokladnaHodnotyPokladniJineType)
                Me.pokladnaHodnotyPokladniJineField = value
            End Set
        End Property

        ''' <summary>
        ''' This is a single-value property, so only one element with this name is bound when
        ''' reading.
        ''' </summary>
        Public Property AktivaJina() As aktivaJinaType
            Get
                Return Me.aktivaJinaField
            End Get
            Set(ByVal value As aktivaJinaType)
                Me.aktivaJinaField = value
            End Set
        End Property

        ''' <summary>
        ''' This subtotal comes before its two components, NakladyObdobiPristi and
        ''' PrijmyObdobiPristi, and neither component updates it.
        ''' </summary>
        Public Property RozliseniCasoveSoucet() As rozliseniCasoveSoucetType
            Get
                Return Me.rozliseniCasoveSoucetField
            End Get
            Set(ByVal value As rozliseniCasoveSoucetType)
                Me.rozliseniCasoveSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the value as given. RozliseniCasoveSoucet is not recalculated when
        ''' this line changes.
        ''' </summary>
        Public Property NakladyObdobiPristi() As nakladyObdobiPristiType
            Get
                Return Me.nakladyObdobiPristiField
            End Get
            Set(ByVal value As nakladyObdobiPristiType)
                Me.nakladyObdobiPristiField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last component line before the grand total. Its element is written
        ''' immediately before AktivaCelkem.
        ''' </summary>
        Public Property PrijmyObdobiPristi() As prijmyObdobiPristiType
            Get
                Return Me.prijmyObdobiPristiField
            End Get
            Set(ByVal value As prijmyObdobiPristiType)
                Me.prijmyObdobiPristiField = value
            End Set
        End Property

        ''' <summary>
        ''' Written last because it is declared last. Unlike MajetekNehmotnySoucet it has no
        ''' namespace override, so its element is in the class namespace. Nothing in this class
        ''' derives it from the lines above, so the caller must fill it.
        ''' </summary>
        Public Property AktivaCelkem() As AktivaSoucetType
            Get
                ' The getter returns the stored total as it is. It does not add up any of the
                ' properties above, so an unset total stays unset even when every line is filled.
                Return Me.aktivaCelkemField
            End Get
            Set(ByVal value As AktivaSoucetType)
                ' The total is assigned only here or by the deserializer. Any change to the lines
                ' above needs a matching assignment here to keep the figures consistent.
                Me.aktivaCelkemField = value
            End Set
        End Property
    End Class

End Namespace
