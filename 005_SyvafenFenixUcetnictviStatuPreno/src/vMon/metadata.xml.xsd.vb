' Defines three mutable data-holder classes that XmlSerializer maps to and from XML. The first two
' classes take their XML type namespace from one schema URN and the third from another, each set
' by its XmlTypeAttribute. Each class keeps one private backing field per child element and
' exposes it through a property whose getter and setter only read and write that field.
' Deserialize creates an instance through the implicit parameterless constructor and fills the
' properties from the child elements it finds. Serialize reads the properties back and writes them
' out as elements. No member computes, checks or links any value, so every consistency rule
' between items is left to callers and to the schema.
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' All three classes carry the same attribute set. GeneratedCode marks the class as produced by
    ''' the System.Xml tooling, and Serializable opts the private fields into runtime serialization.
    ''' DebuggerStepThrough makes step-into go straight past the accessors, and
    ''' DesignerCategory("code") keeps the designer from treating the file as a component. Only
    ''' Namespace is set on XmlType, so the XML type name is the class name exactly as written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class ucetNetechnickyType
        
        ''' <summary>
        ''' Backing fields end in Field because VB identifiers are case-insensitive, so a field
        ''' spelled like its property and differing only in case would clash with it. Each field
        ''' starts as Nothing and stays so after reading XML that lacks the matching element.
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
        
        Private vysledekHospodareniPoZdaneniField As _vysledekHospodareniPoZdaneniType
        
        Private nakladyMimoradneField As nakladyMimoradneType
        
        Private vynosyMimoradneField As vynosyMimoradneType
        
        Private daneOstatniNeuvedeneField As daneOstatniNeuvedeneType
        
        Private vysledekHospodareniObdobiUcetniField As vysledekHospodareniObdobiUcetniType
        
        ''' <summary>
        ''' No property carries an XmlElement attribute, so each is written as a child element named
        ''' exactly like the property. Renaming any property therefore changes the XML produced and
        ''' stops existing documents from filling that property on read.
        ''' </summary>
        Public Property UcetTechnickyMezisoucet() As ucetTechnickyMezisoucetType
            Get
                ' The getter creates nothing on demand: a property never set, or whose element was
                ' absent, reads back as Nothing. Callers must test for that before going into the
                ' nested item.
                Return Me.ucetTechnickyMezisoucetField
            End Get
            Set
                ' The setter stores whatever it is given, Nothing included, with no range, sign or
                ' consistency check. For a reference-typed member, assigning Nothing makes
                ' Serialize omit that element.
                Me.ucetTechnickyMezisoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialize writes the elements in the order the properties are declared, and the schema
        ''' this class targets may check that sequence. Keep the declaration order intact when
        ''' adding or moving properties.
        ''' </summary>
        Public Property VynosyUmisteniFinancni() As vynosyUmisteniFinancniType
            Get
                Return Me.vynosyUmisteniFinancniField
            End Get
            Set
                Me.vynosyUmisteniFinancniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On read, XmlSerializer matches child elements by name and namespace, not by position. It
        ''' skips elements it does not recognise instead of rejecting them, so a misspelled element
        ''' in the input silently leaves the intended property at Nothing. It also does no schema
        ''' validation of values.
        ''' </summary>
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
        ''' This type name starts with a capital V, unlike its neighbours. VB resolves type names
        ''' case-insensitively, so the spelling does not affect lookup, and the element name still
        ''' comes from the property.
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
        
        Public Property DanPrijem() As danPrijemType
            Get
                Return Me.danPrijemField
            End Get
            Set
                Me.danPrijemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property type carries a leading underscore that the property name lacks. Only the
        ''' property name reaches the element, so the underscore shows up only where the type name
        ''' itself is emitted.
        ''' </summary>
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
        ''' As the last declared member, this is the final element Serialize writes for
        ''' ucetNetechnickyType. A property appended after it would be written after it.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class ucetTechnickyType
        
        ''' <summary>
        ''' Because of Serializable, runtime formatter serialization records these private fields by
        ''' name. Renaming a field changes that form, even though the XML, which follows the
        ''' property names, stays the same.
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
        ''' Instances hold plain fields with no locking. If one thread sets properties while another
        ''' reads the same object, the threads need outside synchronisation.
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
        
        Public Property NakladyPlneniPojistnaOcistena() As nakladyPlneniPojistnaOcistenaType
            Get
                Return Me.nakladyPlneniPojistnaOcistenaField
            End Get
            Set
                Me.nakladyPlneniPojistnaOcistenaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' NakladyPlneniPojistna sits among siblings sharing its stem: the Ocistena variant above
        ''' and the Hruba and Zajistovatele variants below. Each is a separate field, and no setter
        ''' recalculates or compares the others, so the code that fills the object must keep them in
        ''' agreement.
        ''' </summary>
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
        ''' The three NakladyRezervaZmenyStavuPojistnaPlneni properties (plain, Hruba, Zajistovatel)
        ''' are likewise independent. Setting one leaves the other two untouched, and a reader may
        ''' find any mix of them present or Nothing.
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
        
        ''' <summary>
        ''' With DebuggerStepThrough on the class, step-into from calling code moves straight past
        ''' this getter. When tracing which value is read, stop in the caller rather than here.
        ''' </summary>
        Public Property Premie() As premieType
            Get
                Return Me.premieField
            End Get
            Set
                Me.premieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' NakladyProvozniCiste is followed by four properties with the same prefix: Smlouvy,
        ''' ZmenaStavu, RezieSpravni and ProvizePodily. The class neither sums them nor checks them
        ''' against this one, so their relation holds only if the producer of the data keeps it.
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
        ''' Each setter writes only its own field. Replacing this value, or any other, leaves the
        ''' remaining 23 properties exactly as they were, so partial updates are possible.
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
        ''' This property has the same ucetTechnickyMezisoucetType as the first member of
        ''' ucetNetechnickyType, so both containers carry an item of one shape. Nothing here copies
        ''' or compares the two instances.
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
    
    ''' <summary>
    ''' Same attribute set as the classes above, but the XmlType namespace is the second URN.
    ''' Changing it would stop XML written against the current namespace from binding to this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Public Class _pasivaType
        
        ''' <summary>
        ''' Several item types in this class carry a leading underscore: this field's type and those
        ''' of RozdilyOcenovaci, RezervySoucet and ZavazkyOstatni. As above, that prefix lives only
        ''' in the type names and not in the element names.
        ''' </summary>
        Private kapitalVlastniSoucetField As _kapitalVlastniSoucetType
        
        Private jmeniZakladniField As jmeniZakladniType
        
        Private rozdilyOcenovaciField As _rozdilyOcenovaciType
        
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
        
        Private fondyZiskOstatniSoucetField As fondyZiskOstatniSoucetType
        
        ''' <summary>
        ''' The field name is the full type name plus Field. Its property, further down, is named
        ''' identically to the type.
        ''' </summary>
        Private zdrojPodilyOsobyOvladaneTypeField As zdrojPodilyOsobyOvladaneType
        
        Private fondyJineOstatniField As fondyJineOstatniType
        
        Private fondyPojisteniZdravotniVerejneSoucetField As fondyPojisteniZdravotniVerejneSoucetType
        
        Private fondyPojisteniZdravotniVerejneZakladniField As fondyPojisteniZdravotniVerejneZakladniType
        
        Private fondyPojisteniZdravotniVerejneRezervniField As fondyPojisteniZdravotniVerejneRezervniType
        
        Private vysledekHospodareniObdobiMinuleField As vysledekHospodareniObdobiMinuleType
        
        Private vysledekHospodareniObdobiBezneUcetniField As vysledekHospodareniObdobiBezneUcetniType
        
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
        
        Private zavazkyOstatniField As _zavazkyOstatniType
        
        Private pasivaOstatniSoucetField As pasivaOstatniSoucetType
        
        Private rozliseniCasoveSoucetField As rozliseniCasoveSoucetType
        
        Private vydajeObdobiPristiField As vydajeObdobiPristiType
        
        Private vynosyObdobiPristiField As vynosyObdobiPristiType
        
        ''' <summary>
        ''' Field and property are called PasivaCelkem while the type is PasivaSoucetType. The
        ''' element written follows the property name, not the type name.
        ''' </summary>
        Private pasivaCelkemField As PasivaSoucetType
        
        Public Property KapitalVlastniSoucet() As _kapitalVlastniSoucetType
            Get
                Return Me.kapitalVlastniSoucetField
            End Get
            Set
                Me.kapitalVlastniSoucetField = value
            End Set
        End Property
        
        Public Property JmeniZakladni() As jmeniZakladniType
            Get
                Return Me.jmeniZakladniField
            End Get
            Set
                Me.jmeniZakladniField = value
            End Set
        End Property
        
        Public Property RozdilyOcenovaci() As _rozdilyOcenovaciType
            Get
                Return Me.rozdilyOcenovaciField
            End Get
            Set
                Me.rozdilyOcenovaciField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FondyKapitaloveOstatniSoucet is followed by nine properties with the same prefix, from
        ''' FondProvozni to Jine. Each is an independent field, and nothing here adds, compares or
        ''' updates them, so any agreement between the Soucet value and the nine must come from the
        ''' code that fills this object.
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
        
        Public Property FondyZiskOstatniSoucet() As fondyZiskOstatniSoucetType
            Get
                Return Me.fondyZiskOstatniSoucetField
            End Get
            Set
                Me.fondyZiskOstatniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property has the same name as its type. In the As clause VB resolves that name to
        ''' the type, while the element written is named ZdrojPodilyOsobyOvladaneType after the
        ''' property, including the Type suffix.
        ''' </summary>
        Public Property ZdrojPodilyOsobyOvladaneType() As zdrojPodilyOsobyOvladaneType
            Get
                Return Me.zdrojPodilyOsobyOvladaneTypeField
            End Get
            Set
                Me.zdrojPodilyOsobyOvladaneTypeField = value
            End Set
        End Property
        
        Public Property FondyJineOstatni() As fondyJineOstatniType
            Get
                Return Me.fondyJineOstatniField
            End Get
            Set
                Me.fondyJineOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FondyPojisteniZdravotniVerejneSoucet and its two siblings, Zakladni and Rezervni, are
        ''' stored separately. No member derives one from the others.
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
        
        Public Property VysledekHospodareniObdobiMinule() As vysledekHospodareniObdobiMinuleType
            Get
                Return Me.vysledekHospodareniObdobiMinuleField
            End Get
            Set
                Me.vysledekHospodareniObdobiMinuleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing copies this value from, or compares it with, VysledekHospodareniObdobiUcetni in
        ''' ucetNetechnickyType. The two have different types and different schema namespaces, so
        ''' any link between them is kept by the caller.
        ''' </summary>
        Public Property VysledekHospodareniObdobiBezneUcetni() As vysledekHospodareniObdobiBezneUcetniType
            Get
                Return Me.vysledekHospodareniObdobiBezneUcetniField
            End Get
            Set
                Me.vysledekHospodareniObdobiBezneUcetniField = value
            End Set
        End Property
        
        Public Property RezervySoucet() As _rezervySoucetType
            Get
                Return Me.rezervySoucetField
            End Get
            Set
                Me.rezervySoucetField = value
            End Set
        End Property
        
        Public Property VeriteleSoucet() As veriteleSoucetType
            Get
                Return Me.veriteleSoucetField
            End Get
            Set
                Me.veriteleSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ZavazkyPojisteniZdravotniVerejneSoucet is followed by seven properties sharing its
        ''' prefix, from Platci to Ostatni. As with the other Soucet groups, setting any of them
        ''' triggers no recalculation.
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
        ''' ZavazkyOstatniSoucet precedes DluhyDanove, DluhyZabezpeceniSocialni and ZavazkyOstatni.
        ''' The class keeps no sum or check across that run of properties.
        ''' </summary>
        Public Property ZavazkyOstatniSoucet() As zavazkyOstatniSoucetType
            Get
                Return Me.zavazkyOstatniSoucetField
            End Get
            Set
                Me.zavazkyOstatniSoucetField = value
            End Set
        End Property
        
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
        
        Public Property ZavazkyOstatni() As _zavazkyOstatniType
            Get
                Return Me.zavazkyOstatniField
            End Get
            Set
                Me.zavazkyOstatniField = value
            End Set
        End Property
        
        Public Property PasivaOstatniSoucet() As pasivaOstatniSoucetType
            Get
                Return Me.pasivaOstatniSoucetField
            End Get
            Set
                Me.pasivaOstatniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' RozliseniCasoveSoucet is followed by VydajeObdobiPristi and VynosyObdobiPristi. All
        ''' three are independent optional members, so any of them can be Nothing while the others
        ''' are set.
        ''' </summary>
        Public Property RozliseniCasoveSoucet() As rozliseniCasoveSoucetType
            Get
                Return Me.rozliseniCasoveSoucetField
            End Get
            Set
                Me.rozliseniCasoveSoucetField = value
            End Set
        End Property
        
        Public Property VydajeObdobiPristi() As vydajeObdobiPristiType
            Get
                Return Me.vydajeObdobiPristiField
            End Get
            Set
                Me.vydajeObdobiPristiField = value
            End Set
        End Property
        
        Public Property VynosyObdobiPristi() As vynosyObdobiPristiType
            Get
                Return Me.vynosyObdobiPristiField
            End Get
            Set
                Me.vynosyObdobiPristiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As the last declared member, PasivaCelkem is the final element Serialize writes for this
        ''' class. Anything inserted below it in the declarations would follow it in the output.
        ''' </summary>
        Public Property PasivaCelkem() As PasivaSoucetType
            Get
                Return Me.pasivaCelkemField
            End Get
            Set
                Me.pasivaCelkemField = value
            End Set
        End Property
    End Class
End Namespace
