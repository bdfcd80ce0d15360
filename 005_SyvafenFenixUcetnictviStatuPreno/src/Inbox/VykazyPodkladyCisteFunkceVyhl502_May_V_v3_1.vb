' Two data classes hold the parts of a report as typed members, so that an XmlSerializer can read
' and write them under the schema namespace set on each type. Each class keeps one private field
' per member and exposes it through a public read/write property. The property stores and returns
' the value unchanged, with no checks, defaults or computed results. ucetNetechnickyType and
' ucetTechnickyType do not refer to each other, but both carry a member of type
' ucetTechnickyMezisoucetType, so code that fills both must set that value on each. Properties can
' be assigned in any order, and an instance holds only what has been assigned to it.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace Inbox
    
    ''' <summary>
    ''' Serializable lets runtime serializers copy the private fields, and DebuggerStepThrough makes
    ''' the debugger pass over these accessors. DesignerCategory keeps designer tools treating the
    ''' class as code, and XmlType places the type in the given schema namespace. The class has only
    ''' the implicit parameterless constructor, which XmlSerializer needs to create instances while
    ''' reading. Adding a constructor with parameters, without also declaring a parameterless one,
    ''' would stop deserialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class ucetNetechnickyType
        
        ''' <summary>
        ''' Each private field below backs exactly one property and holds the default value of its
        ''' type until its setter runs. The XML serializer goes through the public properties, while
        ''' runtime serializers enabled by the Serializable attribute work on these fields. Renaming
        ''' a field therefore affects that second path but not the XML.
        ''' </summary>
        Private ucetTechnickyMezisoucetField As ucetTechnickyMezisoucetType
        
        Private vynosyUmisteniFinancniField As vynosyUmisteniFinancniType
        
        Private vynosyPodilyZvlastniUvedeniOsobyOvladaneField As vynosyPodilyZvlastniUvedeniOsobyOvladaneType
        
        Private vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneField As vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneType
        
        Private vynosyPozemkyStavbyField As vynosyPozemkyStavbyType
        
        Private vynosyInvesticeOstatniField As vynosyInvesticeOstatniType
        
        Private vynosyUmisteniFinancniZmenaHodnotyField As vynosyUmisteniFinancniZmenaHodnotyType
        
        Private vynosyUmisteniFinancniRealizaceField As vynosyUmisteniFinancniRealizaceType
        
        Private nakladyUmisteniFinancniField As nakladyUmisteniFinancniType
        
        Private nakladyUmisteniFinancniSpravaField As nakladyUmisteniFinancniSpravaType
        
        Private nakladyUmisteniFinancniZmenaHodnotyField As nakladyUmisteniFinancniZmenaHodnotyType
        
        Private nakladyUmisteniFinancniRealizaceField As nakladyUmisteniFinancniRealizaceType
        
        Private vynosyUmisteniFinancniPrevodNezivotniPojisteniField As VynosyUmisteniFinancniPrevodNezivotniPojisteniType
        
        Private vynosyOstatniField As vynosyOstatniType
        
        Private nakladyOstatniField As nakladyOstatniType
        
        Private danPrijemField As danPrijemType
        
        ''' <summary>
        ''' The field's type name begins with an underscore, but the field and property names do
        ''' not. The XML element name comes from the property, so the underscore of the type name
        ''' never appears as an element name.
        ''' </summary>
        Private vysledekHospodareniPoZdaneniField As _vysledekHospodareniPoZdaneniType
        
        Private nakladyMimoradneField As nakladyMimoradneType
        
        Private vynosyMimoradneField As vynosyMimoradneType
        
        Private daneOstatniNeuvedeneField As daneOstatniNeuvedeneType
        
        Private vysledekHospodareniObdobiUcetniField As vysledekHospodareniObdobiUcetniType
        
        ''' <summary>
        ''' No XmlElement attribute is given on any property, so each one is written as an element
        ''' named exactly like the property, here UcetTechnickyMezisoucet. Renaming a property
        ''' changes its element name, and the class will then no longer read XML written with the
        ''' old name.
        ''' </summary>
        Public Property UcetTechnickyMezisoucet() As ucetTechnickyMezisoucetType
            Get
                Return Me.ucetTechnickyMezisoucetField
            End Get
            Set(value As ucetTechnickyMezisoucetType)
                Me.ucetTechnickyMezisoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Order is set on any member, so the element order follows the member order the
        ''' serializer finds on the class. Moving these properties around can change the order of
        ''' elements produced, which a schema with a fixed sequence may reject.
        ''' </summary>
        Public Property VynosyUmisteniFinancni() As vynosyUmisteniFinancniType
            Get
                Return Me.vynosyUmisteniFinancniField
            End Get
            Set
                ' Assigning Nothing is accepted without any check. If the member type is a class,
                ' a Nothing value produces no element on writing. An absent element also leaves
                ' the property at Nothing on reading, so an unset value and a missing one look the
                ' same after a round trip.
                Me.vynosyUmisteniFinancniField = value
            End Set
        End Property
        
        Public Property VynosyPodilyZvlastniUvedeniOsobyOvladane() As vynosyPodilyZvlastniUvedeniOsobyOvladaneType
            Get
                Return Me.vynosyPodilyZvlastniUvedeniOsobyOvladaneField
            End Get
            Set
                Me.vynosyPodilyZvlastniUvedeniOsobyOvladaneField = value
            End Set
        End Property
        
        Public Property VynosyUmisteniOstatniZvlastniUvedeniOsobyOvladane() As vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneType
            Get
                Return Me.vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneField
            End Get
            Set
                Me.vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneField = value
            End Set
        End Property
        
        Public Property VynosyPozemkyStavby() As vynosyPozemkyStavbyType
            Get
                Return Me.vynosyPozemkyStavbyField
            End Get
            Set
                Me.vynosyPozemkyStavbyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each getter hands back the stored value itself rather than building a new one. When the
        ''' member type is a class, changes a caller makes to the returned object are seen through
        ''' this property afterwards.
        ''' </summary>
        Public Property VynosyInvesticeOstatni() As vynosyInvesticeOstatniType
            Get
                Return Me.vynosyInvesticeOstatniField
            End Get
            Set
                Me.vynosyInvesticeOstatniField = value
            End Set
        End Property
        
        Public Property VynosyUmisteniFinancniZmenaHodnoty() As vynosyUmisteniFinancniZmenaHodnotyType
            Get
                Return Me.vynosyUmisteniFinancniZmenaHodnotyField
            End Get
            Set
                Me.vynosyUmisteniFinancniZmenaHodnotyField = value
            End Set
        End Property
        
        Public Property VynosyUmisteniFinancniRealizace() As vynosyUmisteniFinancniRealizaceType
            Get
                Return Me.vynosyUmisteniFinancniRealizaceField
            End Get
            Set
                Me.vynosyUmisteniFinancniRealizaceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setters do not compare values or raise change notifications, so nothing outside this
        ''' class learns that a member was replaced. Code that keeps derived totals must recompute
        ''' them itself after any assignment.
        ''' </summary>
        Public Property NakladyUmisteniFinancni() As nakladyUmisteniFinancniType
            Get
                Return Me.nakladyUmisteniFinancniField
            End Get
            Set
                Me.nakladyUmisteniFinancniField = value
            End Set
        End Property
        
        Public Property NakladyUmisteniFinancniSprava() As nakladyUmisteniFinancniSpravaType
            Get
                Return Me.nakladyUmisteniFinancniSpravaField
            End Get
            Set
                Me.nakladyUmisteniFinancniSpravaField = value
            End Set
        End Property
        
        Public Property NakladyUmisteniFinancniZmenaHodnoty() As nakladyUmisteniFinancniZmenaHodnotyType
            Get
                Return Me.nakladyUmisteniFinancniZmenaHodnotyField
            End Get
            Set
                Me.nakladyUmisteniFinancniZmenaHodnotyField = value
            End Set
        End Property
        
        Public Property NakladyUmisteniFinancniRealizace() As nakladyUmisteniFinancniRealizaceType
            Get
                Return Me.nakladyUmisteniFinancniRealizaceField
            End Get
            Set
                Me.nakladyUmisteniFinancniRealizaceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property's type name starts with a capital V, while the field's declared type starts
        ''' with a lowercase one. Visual Basic names are case-insensitive, so both refer to the same
        ''' type and the assignment needs no conversion.
        ''' </summary>
        Public Property VynosyUmisteniFinancniPrevodNezivotniPojisteni() As VynosyUmisteniFinancniPrevodNezivotniPojisteniType
            Get
                Return Me.vynosyUmisteniFinancniPrevodNezivotniPojisteniField
            End Get
            Set
                Me.vynosyUmisteniFinancniPrevodNezivotniPojisteniField = value
            End Set
        End Property
        
        Public Property VynosyOstatni() As vynosyOstatniType
            Get
                Return Me.vynosyOstatniField
            End Get
            Set
                Me.vynosyOstatniField = value
            End Set
        End Property
        
        Public Property NakladyOstatni() As nakladyOstatniType
            Get
                Return Me.nakladyOstatniField
            End Get
            Set
                Me.nakladyOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Every property is public with both Get and Set, which XmlSerializer needs in order to
        ''' fill it while reading. Making a setter private or removing it would cause that member to
        ''' be skipped during serialization.
        ''' </summary>
        Public Property DanPrijem() As danPrijemType
            Get
                Return Me.danPrijemField
            End Get
            Set
                Me.danPrijemField = value
            End Set
        End Property
        
        Public Property VysledekHospodareniPoZdaneni() As _vysledekHospodareniPoZdaneniType
            Get
                Return Me.vysledekHospodareniPoZdaneniField
            End Get
            Set
                Me.vysledekHospodareniPoZdaneniField = value
            End Set
        End Property
        
        Public Property NakladyMimoradne() As nakladyMimoradneType
            Get
                Return Me.nakladyMimoradneField
            End Get
            Set
                Me.nakladyMimoradneField = value
            End Set
        End Property
        
        Public Property VynosyMimoradne() As vynosyMimoradneType
            Get
                Return Me.vynosyMimoradneField
            End Get
            Set
                Me.vynosyMimoradneField = value
            End Set
        End Property
        
        Public Property DaneOstatniNeuvedene() As daneOstatniNeuvedeneType
            Get
                Return Me.daneOstatniNeuvedeneField
            End Get
            Set
                Me.daneOstatniNeuvedeneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This member comes last in the class, so under the member-order rule above its element is
        ''' written after all the others.
        ''' </summary>
        Public Property VysledekHospodareniObdobiUcetni() As vysledekHospodareniObdobiUcetniType
            Get
                Return Me.vysledekHospodareniObdobiUcetniField
            End Get
            Set
                Me.vysledekHospodareniObdobiUcetniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The same attribute set and schema namespace are used as on ucetNetechnickyType, so elements
    ''' of both classes are qualified with one namespace. Changing the namespace on only one class
    ''' would split the pair across two namespaces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class ucetTechnickyType
        
        ''' <summary>
        ''' There are twenty-four fields, each backing one property of the same name without the
        ''' Field suffix. All of them start at the default value of their type. A freshly created
        ''' instance therefore serializes with no member elements if all member types are classes.
        ''' </summary>
        Private pojistneZaslouzeneOcisteneField As pojistneZaslouzeneOcisteneType
        
        Private pojistneHrubePredepsaneField As pojistneHrubePredepsaneType
        
        Private pojistnePostoupeneField As pojistnePostoupeneType
        
        Private zmenaStavuHrubeVyseRezervyField As zmenaStavuHrubeVyseRezervyType
        
        Private zmenaStavuRezervyZajistovateleField As zmenaStavuRezervyZajistovateleType
        
        Private vynosyUmisteniFinancniPrevodField As vynosyUmisteniFinancniPrevodType
        
        Private vynosyTechnickeOstatniField As vynosyTechnickeOstatniType
        
        Private nakladyPlneniPojistnaOcistenaField As nakladyPlneniPojistnaOcistenaType
        
        Private nakladyPlneniPojistnaField As nakladyPlneniPojistnaType
        
        Private nakladyPlneniPojistnaHrubaField As nakladyPlneniPojistnaHrubaType
        
        Private nakladyPlneniPojistnaZajistovateleField As nakladyPlneniPojistnaZajistovateleType
        
        Private nakladyRezervaZmenyStavuPojistnaPlneniField As nakladyRezervaZmenyStavuPojistnaPlneniType
        
        Private nakladyRezervaZmenyStavuPojistnaPlneniHrubaField As nakladyRezervaZmenyStavuPojistnaPlneniHrubaType
        
        Private nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelField As nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelType
        
        Private zmenyStavuRezervyOstatniTechnickeOcisteneField As zmenyStavuRezervyOstatniTechnickeOcisteneType
        
        Private premieField As premieType
        
        Private nakladyProvozniCisteField As nakladyProvozniCisteType
        
        Private nakladyProvozniCisteSmlouvyField As nakladyProvozniCisteSmlouvyType
        
        Private nakladyProvozniCisteZmenaStavuField As nakladyProvozniCisteZmenaStavuType
        
        Private nakladyProvozniCisteRezieSpravniField As nakladyProvozniCisteRezieSpravniType
        
        Private nakladyProvozniCisteProvizePodilyField As nakladyProvozniCisteProvizePodilyType
        
        Private nakladyTechnickeOstatniField As nakladyTechnickeOstatniType
        
        Private zmenaStavuRezervaVyrovnavaciField As zmenaStavuRezervaVyrovnavaciType
        
        Private ucetTechnickyMezisoucetField As ucetTechnickyMezisoucetType
        
        ''' <summary>
        ''' As in the first class, the element name is the property name, here
        ''' PojistneZaslouzeneOcistene. Because the element name is taken from the property rather
        ''' than the field, the property name must not change if existing XML is to stay readable.
        ''' </summary>
        Public Property PojistneZaslouzeneOcistene() As pojistneZaslouzeneOcisteneType
            Get
                Return Me.pojistneZaslouzeneOcisteneField
            End Get
            Set
                Me.pojistneZaslouzeneOcisteneField = value
            End Set
        End Property
        
        Public Property PojistneHrubePredepsane() As pojistneHrubePredepsaneType
            Get
                Return Me.pojistneHrubePredepsaneField
            End Get
            Set
                Me.pojistneHrubePredepsaneField = value
            End Set
        End Property
        
        Public Property PojistnePostoupene() As pojistnePostoupeneType
            Get
                Return Me.pojistnePostoupeneField
            End Get
            Set
                Me.pojistnePostoupeneField = value
            End Set
        End Property
        
        Public Property ZmenaStavuHrubeVyseRezervy() As zmenaStavuHrubeVyseRezervyType
            Get
                Return Me.zmenaStavuHrubeVyseRezervyField
            End Get
            Set
                Me.zmenaStavuHrubeVyseRezervyField = value
            End Set
        End Property
        
        Public Property ZmenaStavuRezervyZajistovatele() As zmenaStavuRezervyZajistovateleType
            Get
                Return Me.zmenaStavuRezervyZajistovateleField
            End Get
            Set
                Me.zmenaStavuRezervyZajistovateleField = value
            End Set
        End Property
        
        Public Property VynosyUmisteniFinancniPrevod() As vynosyUmisteniFinancniPrevodType
            Get
                Return Me.vynosyUmisteniFinancniPrevodField
            End Get
            Set
                Me.vynosyUmisteniFinancniPrevodField = value
            End Set
        End Property
        
        Public Property VynosyTechnickeOstatni() As vynosyTechnickeOstatniType
            Get
                Return Me.vynosyTechnickeOstatniField
            End Get
            Set
                Me.vynosyTechnickeOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' NakladyPlneniPojistnaOcistena, NakladyPlneniPojistna, NakladyPlneniPojistnaHruba and
        ''' NakladyPlneniPojistnaZajistovatele are independent members. No code here adds one to
        ''' another, so any relation between their values must be kept by whoever fills them.
        ''' </summary>
        Public Property NakladyPlneniPojistnaOcistena() As nakladyPlneniPojistnaOcistenaType
            Get
                Return Me.nakladyPlneniPojistnaOcistenaField
            End Get
            Set
                Me.nakladyPlneniPojistnaOcistenaField = value
            End Set
        End Property
        
        Public Property NakladyPlneniPojistna() As nakladyPlneniPojistnaType
            Get
                Return Me.nakladyPlneniPojistnaField
            End Get
            Set
                Me.nakladyPlneniPojistnaField = value
            End Set
        End Property
        
        Public Property NakladyPlneniPojistnaHruba() As nakladyPlneniPojistnaHrubaType
            Get
                Return Me.nakladyPlneniPojistnaHrubaField
            End Get
            Set
                Me.nakladyPlneniPojistnaHrubaField = value
            End Set
        End Property
        
        Public Property NakladyPlneniPojistnaZajistovatele() As nakladyPlneniPojistnaZajistovateleType
            Get
                Return Me.nakladyPlneniPojistnaZajistovateleField
            End Get
            Set
                Me.nakladyPlneniPojistnaZajistovateleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The three NakladyRezervaZmenyStavuPojistnaPlneni members, plain, Hruba and Zajistovatel,
        ''' are stored separately without any cross-check. Setting one leaves the other two as they
        ''' were.
        ''' </summary>
        Public Property NakladyRezervaZmenyStavuPojistnaPlneni() As nakladyRezervaZmenyStavuPojistnaPlneniType
            Get
                Return Me.nakladyRezervaZmenyStavuPojistnaPlneniField
            End Get
            Set
                Me.nakladyRezervaZmenyStavuPojistnaPlneniField = value
            End Set
        End Property
        
        Public Property NakladyRezervaZmenyStavuPojistnaPlneniHruba() As nakladyRezervaZmenyStavuPojistnaPlneniHrubaType
            Get
                Return Me.nakladyRezervaZmenyStavuPojistnaPlneniHrubaField
            End Get
            Set
                Me.nakladyRezervaZmenyStavuPojistnaPlneniHrubaField = value
            End Set
        End Property
        
        Public Property NakladyRezervaZmenyStavuPojistnaPlneniZajistovatel() As nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelType
            Get
                Return Me.nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelField
            End Get
            Set
                Me.nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelField = value
            End Set
        End Property
        
        Public Property ZmenyStavuRezervyOstatniTechnickeOcistene() As zmenyStavuRezervyOstatniTechnickeOcisteneType
            Get
                Return Me.zmenyStavuRezervyOstatniTechnickeOcisteneField
            End Get
            Set
                Me.zmenyStavuRezervyOstatniTechnickeOcisteneField = value
            End Set
        End Property
        
        Public Property Premie() As premieType
            Get
                Return Me.premieField
            End Get
            Set
                Me.premieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' NakladyProvozniCiste and the four members after it that share its prefix are likewise
        ''' separate values. The class neither sums nor compares them.
        ''' </summary>
        Public Property NakladyProvozniCiste() As nakladyProvozniCisteType
            Get
                Return Me.nakladyProvozniCisteField
            End Get
            Set
                Me.nakladyProvozniCisteField = value
            End Set
        End Property
        
        Public Property NakladyProvozniCisteSmlouvy() As nakladyProvozniCisteSmlouvyType
            Get
                Return Me.nakladyProvozniCisteSmlouvyField
            End Get
            Set
                Me.nakladyProvozniCisteSmlouvyField = value
            End Set
        End Property
        
        Public Property NakladyProvozniCisteZmenaStavu() As nakladyProvozniCisteZmenaStavuType
            Get
                Return Me.nakladyProvozniCisteZmenaStavuField
            End Get
            Set
                Me.nakladyProvozniCisteZmenaStavuField = value
            End Set
        End Property
        
        Public Property NakladyProvozniCisteRezieSpravni() As nakladyProvozniCisteRezieSpravniType
            Get
                Return Me.nakladyProvozniCisteRezieSpravniField
            End Get
            Set
                Me.nakladyProvozniCisteRezieSpravniField = value
            End Set
        End Property
        
        Public Property NakladyProvozniCisteProvizePodily() As nakladyProvozniCisteProvizePodilyType
            Get
                Return Me.nakladyProvozniCisteProvizePodilyField
            End Get
            Set
                Me.nakladyProvozniCisteProvizePodilyField = value
            End Set
        End Property
        
        Public Property NakladyTechnickeOstatni() As nakladyTechnickeOstatniType
            Get
                Return Me.nakladyTechnickeOstatniField
            End Get
            Set
                Me.nakladyTechnickeOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter replaces the stored value outright. Assigning a second time overwrites the
        ''' first value, and no earlier value is kept anywhere.
        ''' </summary>
        Public Property ZmenaStavuRezervaVyrovnavaci() As zmenaStavuRezervaVyrovnavaciType
            Get
                Return Me.zmenaStavuRezervaVyrovnavaciField
            End Get
            Set
                Me.zmenaStavuRezervaVyrovnavaciField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property has the same type and name as UcetTechnickyMezisoucet in
        ''' ucetNetechnickyType, but it is backed by its own field. Assigning one leaves the other
        ''' unchanged unless the caller sets both, and in XML each appears as its own element within
        ''' its own class.
        ''' </summary>
        Public Property UcetTechnickyMezisoucet() As ucetTechnickyMezisoucetType
            Get
                Return Me.ucetTechnickyMezisoucetField
            End Get
            Set
                Me.ucetTechnickyMezisoucetField = value
            End Set
        End Property
    End Class
    
End Namespace
