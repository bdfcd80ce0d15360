' Defines XML-serializable data holders for messages in the Risre and Messaging schema namespaces.
' An EnvelopeType wraps a header, a body and a footer, and the body carries either an InboxType or
' a RisreZpravaType. The Risre classes nest document types such as RozpoctoveOpatreniType and
' RezervaceType, each owning an array of line-item objects. The classes hold no logic:
' XmlSerializer reads their attributes to map properties to elements and attributes. Constructors
' create child objects for most reference fields, so a newly built tree already serializes its
' full element structure, while any property set to Nothing drops its element from the output.
Namespace WsRisre
    
    ''' <summary>
    ''' The XmlType namespace puts this type in the Risre schema namespace, and its child elements
    ''' that name no namespace of their own are written there too. DebuggerStepThrough makes the
    ''' debugger step over these accessors instead of into them. Serializable also allows runtime
    ''' serialization, which needs every referenced child type to be serializable in turn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniIdentifikaceType
        
        ''' <summary>
        ''' Each of the three fields is created in the constructor, so a new object never exposes
        ''' Nothing here and writes all three elements, even when they are still empty.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        ''' <summary>
        ''' RokType is also used by RozpoctoveOpatreniType, which makes values easy to copy between
        ''' the two. Copying the reference shares a single object, so later changes on one side show
        ''' up on the other.
        ''' </summary>
        Private rokField As RokType
        
        ''' <summary>
        ''' Declared as TextType so that either of the two element choices on Item can be stored.
        ''' The runtime class of the stored object, not this declared type, decides which element
        ''' name is written.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, then every field gets its own new instance. Two
            ' objects built this way therefore never alias the same Kapitola, Rok or Item.
            MyBase.New
            Me.kapitolaField = New KapitolaType()
            Me.rokField = New RokType()
            ' This default is a RozpoctoveOpatreniCisloType, so a new instance writes
            ' RozpoctoveOpatreniCislo. Assign a DokladPuvodniCislo1Type to write DokladPuvodniCislo.
            Me.itemField = New RozpoctoveOpatreniCisloType()
        End Sub
        
        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                ' The element name Kapitola comes from the property name, because no XmlElement
                ' name is given. Renaming the property therefore renames the XML element.
                Return Me.kapitolaField
            End Get
            Set
                ' Stores the reference exactly as given, with no copy and no check. Assigning
                ' Nothing makes XmlSerializer leave the Kapitola element out of the output.
                Me.kapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                ' Assigning Nothing removes the Rok element from the output, and the getter then
                ' returns Nothing to later readers.
                Me.rokField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DokladPuvodniCislo", GetType(DokladPuvodniCislo1Type)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniCislo", GetType(RozpoctoveOpatreniCisloType))>  _
        Public Property Item() As TextType
            Get
                ' After deserialization this holds whichever of the two listed elements appeared
                ' in the input. Readers must test the runtime type, RozpoctoveOpatreniCisloType or
                ' DokladPuvodniCislo1Type, to learn which element was read.
                Return Me.itemField
            End Get
            Set
                ' Only the two runtime types listed in the XmlElement attributes have an element
                ' name mapped here. A value of any other runtime class, a plain TextType included,
                ' cannot be written under this property.
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniVypisType
        
        ''' <summary>
        ''' Pairs a DokladRozpoctovyType with a ZpracovaniHlaseniType. Both are created up front, so
        ''' a fresh object writes both elements.
        ''' </summary>
        Private dokladRozpoctovyField As DokladRozpoctovyType
        
        ''' <summary>
        ''' The element is named ZpracovaniVysledek after the property, not ZpracovaniHlaseni after
        ''' its type. The property name is what appears in the XML.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Sub New()
            ' Each field gets a separate empty instance, so callers can fill nested values through
            ' the getters right away, without first assigning new objects.
            MyBase.New
            Me.dokladRozpoctovyField = New DokladRozpoctovyType()
            Me.zpracovaniVysledekField = New ZpracovaniHlaseniType()
        End Sub
        
        '''<remarks/>
        Public Property DokladRozpoctovy() As DokladRozpoctovyType
            Get
                Return Me.dokladRozpoctovyField
            End Get
            Set
                ' Replaces the whole child object. Any other code that still holds the old
                ' DokladRozpoctovyType reference keeps the old values.
                Me.dokladRozpoctovyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                ' Setting Nothing drops the ZpracovaniVysledek element from the output, and
                ' readers of this property then need a null check.
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniType
        
        ''' <summary>
        ''' Holds one document's header values plus its Polozka line items. Several fields share a
        ''' type but map to different element names, taken from their property names.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType
        
        ''' <summary>
        ''' Fixed to DokladPuvodniCislo1Type, so this class always writes a DokladPuvodniCislo
        ''' element. RozpoctoveOpatreniIdentifikaceType.Item, by contrast, offers a choice of two
        ''' elements.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private dokladPuvodniDatumField As DokladDatumType
        
        ''' <summary>
        ''' Uses the same DokladDatumType as dokladPuvodniDatumField but gets its own instance in
        ''' the constructor. The two date elements therefore stay independent.
        ''' </summary>
        Private dokladDatumZaneseniEvidenceChronologickaField As DokladDatumType
        
        Private operaceTypField As OperaceTypType
        
        ''' <summary>
        ''' This field and cisloJednaciKapitolaField are both CisloJednaciType. They are told apart
        ''' in XML only by their property names.
        ''' </summary>
        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType
        
        Private cisloJednaciKapitolaField As CisloJednaciType
        
        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType
        
        Private pracovnikKapitolaField As PracovnikKapitolaType
        
        Private dokladTextField As DokladTextType
        
        Private textDoprovodnyField As TextDoprovodnyType
        
        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType
        
        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType
        
        Private dokladOpravnyCisloField As DokladOpravnyCisloType
        
        ''' <summary>
        ''' Holds the line items. It starts as a zero-length array rather than Nothing, so Length
        ''' checks and For Each loops work on a new object without a null test.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType
        
        '''<remarks/>
        Public Sub New()
            ' The order of the assignments below has no effect on the XML. The serializer follows
            ' the members' declared order, not the order of construction.
            MyBase.New
            Me.kapitolaField = New KapitolaType()
            Me.rokField = New RokType()
            Me.dokladPuvodniCisloField = New DokladPuvodniCislo1Type()
            Me.dokladPuvodniDatumField = New DokladDatumType()
            ' A second, separate DokladDatumType. Reusing the instance from the line above would
            ' make both date elements change together.
            Me.dokladDatumZaneseniEvidenceChronologickaField = New DokladDatumType()
            Me.operaceTypField = New OperaceTypType()
            Me.cisloJednaciOrganizacniSlozkaStatuField = New CisloJednaciType()
            ' A separate instance from the one on the line above, for the same reason as the two
            ' date fields.
            Me.cisloJednaciKapitolaField = New CisloJednaciType()
            Me.pracovnikOrganizacniSlozkaStatuField = New PracovnikOrganizacniSlozkaStatuType()
            Me.pracovnikKapitolaField = New PracovnikKapitolaType()
            Me.dokladTextField = New DokladTextType()
            Me.textDoprovodnyField = New TextDoprovodnyType()
            Me.aplikaceHlavickaCisloField = New AplikaceHlavickaCisloType()
            Me.aplikaceHlavickaRokField = New AplikaceHlavickaRokType()
            Me.dokladOpravnyCisloField = New DokladOpravnyCisloType()
            ' An upper bound of -1 gives an empty array, so no Polozka elements are written.
            ' Arrays have a fixed length: to add items, build a longer array (for example with
            ' ReDim Preserve or a List's ToArray) and assign it through Polozka.
            Me.polozkaField = New RozpoctoveOpatreniPolozkaType(-1) {}
        End Sub
        
        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                ' A new object returns an empty DokladPuvodniCislo1Type here, not Nothing, so
                ' nested values can be set directly on the returned object.
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set
                Me.dokladPuvodniDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDatumZaneseniEvidenceChronologicka() As DokladDatumType
            Get
                Return Me.dokladDatumZaneseniEvidenceChronologickaField
            End Get
            Set
                ' Assigning the same DokladDatumType object used by DokladPuvodniDatum makes the
                ' two properties share one object. Both elements then always carry equal values.
                Me.dokladDatumZaneseniEvidenceChronologickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set
                ' Setting Nothing here leaves CisloJednaciOrganizacniSlozkaStatu untouched and
                ' only drops the CisloJednaciKapitola element.
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set
                Me.pracovnikKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set
                Me.dokladTextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set
                Me.textDoprovodnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                ' Like the other header values, this is created empty in the constructor. The
                ' element is written even if the caller never sets it.
                Return Me.dokladOpravnyCisloField
            End Get
            Set
                Me.dokladOpravnyCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                ' Because XmlElement is applied to an array, each item is written as a repeated
                ' Polozka element directly inside this element, with no wrapping list element. For
                ' example, an array of three items gives three sibling Polozka elements.
                Return Me.polozkaField
            End Get
            Set
                ' Assigning Nothing writes no Polozka elements, just as the empty array does. The
                ' getter then returns Nothing, so loops over it need a guard.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniPolozkaType
        
        ''' <summary>
        ''' One entry of RozpoctoveOpatreniType.Polozka. Every field is created in the constructor,
        ''' so a new item serializes a full set of empty child elements.
        ''' </summary>
        Private cisloField As RozpoctoveOpatreniPolozkaCisloType
        
        ''' <summary>
        ''' CastkaType is shared with RezervacePolozkaType. A line's amount can be copied between
        ''' the two item classes, but copying the reference makes both lines share one object.
        ''' </summary>
        Private castkaField As CastkaType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private ucelField As Ucel1Type
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private paragrafField As ParagrafType
        
        Private rozpocetDruhField As RozpocetDruhType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        ''' <summary>
        ''' The element is written as Text because of the property name. Its type,
        ''' RozpoctoveOpatreniPolozkaTextType, differs from the Text type used by
        ''' RezervacePolozkaType.
        ''' </summary>
        Private textField As RozpoctoveOpatreniPolozkaTextType
        
        Private narokDruhField As NarokDruhType
        
        '''<remarks/>
        Public Sub New()
            ' Each item built here owns its own child objects. Items placed in the same Polozka
            ' array therefore do not share values unless a caller assigns the same reference to
            ' several of them.
            MyBase.New
            Me.cisloField = New RozpoctoveOpatreniPolozkaCisloType()
            Me.castkaField = New CastkaType()
            Me.polozkaRozpoctovaField = New PolozkaRozpoctovaType()
            Me.mistoFinancniField = New MistoFinancniType()
            Me.zdrojField = New ZdrojType()
            Me.ucelField = New Ucel1Type()
            Me.edsSmvsAkceField = New EdsSmvsAkce1Type()
            Me.paragrafField = New ParagrafType()
            Me.rozpocetDruhField = New RozpocetDruhType()
            Me.strukturaPrijmovaVydajovaField = New StrukturaPrijmovaVydajovaType()
            Me.textField = New RozpoctoveOpatreniPolozkaTextType()
            Me.narokDruhField = New NarokDruhType()
        End Sub
        
        '''<remarks/>
        Public Property Cislo() As RozpoctoveOpatreniPolozkaCisloType
            Get
                ' Nothing in this class keeps Cislo unique across the items of one array.
                ' Duplicate numbers are written as given.
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                ' Returns the live child object. Changing its members changes what this item
                ' serializes, with no further setter call needed.
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                ' Storing Nothing removes the Paragraf element only from this item. Other items in
                ' the same array are unaffected.
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetDruh() As RozpocetDruhType
            Get
                Return Me.rozpocetDruhField
            End Get
            Set
                Me.rozpocetDruhField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As RozpoctoveOpatreniPolozkaTextType
            Get
                ' Property and element are both named Text. Inside the class, calls to a function
                ' named Text resolve to this property, not to another member.
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokDruh() As NarokDruhType
            Get
                Return Me.narokDruhField
            End Get
            Set
                ' The last declared member, so NarokDruh is the final child element written for
                ' each item.
                Me.narokDruhField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceType
        
        ''' <summary>
        ''' Holds one document's header values plus its Polozka line items, mirroring
        ''' RozpoctoveOpatreniType but with its own set of child types.
        ''' </summary>
        Private rezervaceTypField As RezervaceTypType
        
        Private rezervaceDruhField As RezervaceDruhType
        
        ''' <summary>
        ''' Shares DokladPuvodniCislo1Type with RozpoctoveOpatreniType. A value copied across by
        ''' reference is shared by both objects, not duplicated.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private poznamkaField As Poznamka1Type
        
        Private popisField As Popis1Type
        
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type
        
        ''' <summary>
        ''' This field and rezervaceInkasniPriznakField are both PriznakType. They are told apart
        ''' only by the element names taken from their properties.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        Private symbolVariabilniField As SymbolVariabilni1Type
        
        Private symbolSpecifickyField As SymbolSpecificky1Type
        
        ''' <summary>
        ''' Line items, written as repeated Polozka elements. The array starts empty, never Nothing,
        ''' on a new object.
        ''' </summary>
        Private polozkaField() As RezervacePolozkaType
        
        '''<remarks/>
        Public Sub New()
            ' Every field below gets a fresh object, so a new object writes all header elements,
            ' even empty ones. Drop an element by setting its property to Nothing.
            MyBase.New
            Me.rezervaceTypField = New RezervaceTypType()
            Me.rezervaceDruhField = New RezervaceDruhType()
            Me.dokladPuvodniCisloField = New DokladPuvodniCislo1Type()
            Me.rozpocetAktualizaceDatumField = New RozpocetAktualizaceDatumType()
            Me.poznamkaField = New Poznamka1Type()
            Me.popisField = New Popis1Type()
            Me.zakazkaVerejnaCisloEvidencniField = New ZakazkaVerejnaCisloEvidencni1Type()
            Me.kontrolaRidiciPriznakField = New PriznakType()
            ' A second PriznakType instance, separate from the one above. Sharing one object would
            ' force both flag elements to hold the same value.
            Me.rezervaceInkasniPriznakField = New PriznakType()
            Me.ucetBankovniInkasovanyCisloField = New UcetBankovniInkasovanyCisloType()
            Me.organizaceInkasujiciUcetBankovniCisloField = New OrganizaceInkasujiciUcetBankovniCisloType()
            Me.organizaceInkasujiciUcetBankaKodField = New OrganizaceInkasujiciUcetBankaKodType()
            Me.symbolVariabilniField = New SymbolVariabilni1Type()
            Me.symbolSpecifickyField = New SymbolSpecificky1Type()
            ' An empty array with upper bound -1, so no Polozka elements are written until items
            ' are assigned through Polozka.
            Me.polozkaField = New RezervacePolozkaType(-1) {}
        End Sub
        
        '''<remarks/>
        Public Property RezervaceTyp() As RezervaceTypType
            Get
                Return Me.rezervaceTypField
            End Get
            Set
                Me.rezervaceTypField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceDruh() As RezervaceDruhType
            Get
                Return Me.rezervaceDruhField
            End Get
            Set
                Me.rezervaceDruhField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetAktualizaceDatum() As RozpocetAktualizaceDatumType
            Get
                Return Me.rozpocetAktualizaceDatumField
            End Get
            Set
                Me.rozpocetAktualizaceDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Popis() As Popis1Type
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencni1Type
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                ' Returns the live PriznakType object. Setting members on it changes the
                ' serialized flag without calling the setter.
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UcetBankovniInkasovanyCislo() As UcetBankovniInkasovanyCisloType
            Get
                Return Me.ucetBankovniInkasovanyCisloField
            End Get
            Set
                Me.ucetBankovniInkasovanyCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCisloType
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKodType
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolVariabilni() As SymbolVariabilni1Type
            Get
                Return Me.symbolVariabilniField
            End Get
            Set
                ' Replaces the reference with no check. Nothing drops the SymbolVariabilni element
                ' from the output.
                Me.symbolVariabilniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolSpecificky() As SymbolSpecificky1Type
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set
                Me.symbolSpecifickyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervacePolozkaType()
            Get
                ' Each array item is written as a sibling Polozka element. The element name is the
                ' same one RozpoctoveOpatreniType uses, but the item type here is
                ' RezervacePolozkaType.
                Return Me.polozkaField
            End Get
            Set
                ' Replacing the array swaps all line items at once. Code that holds the old array
                ' keeps the old items.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervacePolozkaType
        
        ''' <summary>
        ''' One entry of RezervaceType.Polozka. Many field types match those of
        ''' RozpoctoveOpatreniPolozkaType, but they are declared in a different order, so the child
        ''' element order differs between the two item classes.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' Holds a RezervaceViceletaIdentifikaceType that pairs a number with an item number. It is
        ''' created in the constructor, so every new item writes this element, even while both parts
        ''' are empty.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        Private splatnostDatumField As SplatnostDatumType
        
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' RezervacePolozkaText1Type here differs from RozpoctoveOpatreniPolozkaTextType in the
        ''' other item class. The two Text values cannot be assigned across without conversion.
        ''' </summary>
        Private textField As RezervacePolozkaText1Type
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        '''<remarks/>
        Public Sub New()
            ' Every field is given its own new instance, so an item never starts with a Nothing
            ' child. Items built separately share no child objects.
            MyBase.New
            Me.cisloField = New RezervacePolozkaCisloType()
            ' The nested reference object gets its own two child instances from its own
            ' constructor. A single New here therefore builds the whole reference subtree.
            Me.referenceRezervaceViceletaField = New RezervaceViceletaIdentifikaceType()
            Me.splatnostDatumField = New SplatnostDatumType()
            Me.castkaField = New CastkaType()
            Me.textField = New RezervacePolozkaText1Type()
            Me.mistoFinancniField = New MistoFinancniType()
            Me.zdrojField = New ZdrojType()
            Me.paragrafField = New ParagrafType()
            Me.polozkaRozpoctovaField = New PolozkaRozpoctovaType()
            Me.edsSmvsAkceField = New EdsSmvsAkce1Type()
            Me.strukturaPrijmovaVydajovaField = New StrukturaPrijmovaVydajovaType()
            Me.ucelField = New Ucel1Type()
            Me.jednotkaZaznamovaField = New JednotkaZaznamova1Type()
            Me.jednotkaUzemniField = New JednotkaUzemni1Type()
            Me.znakUcelovyField = New ZnakUcelovy1Type()
        End Sub
        
        '''<remarks/>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceType
            Get
                ' Returns the live reference object, so its Cislo and PolozkaCislo can be set in
                ' place without a new object.
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                ' Setting Nothing drops the ReferenceRezervaceViceleta element from this item
                ' only.
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                ' Same CastkaType as in RozpoctoveOpatreniPolozkaType. Sharing one instance across
                ' items links their amounts.
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As RezervacePolozkaText1Type
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaZaznamova() As JednotkaZaznamova1Type
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUzemni() As JednotkaUzemni1Type
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZnakUcelovy() As ZnakUcelovy1Type
            Get
                ' The last declared member, so ZnakUcelovy is the final child element written for
                ' each item.
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceViceletaIdentifikaceType
        
        ''' <summary>
        ''' Pairs a RezervaceCislo1Type with a RezervacePolozkaCisloType. Both are created in the
        ''' constructor, so the two elements are written even when empty.
        ''' </summary>
        Private cisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Uses the same RezervacePolozkaCisloType as RezervacePolozkaType.Cislo, so that value can
        ''' be assigned here directly. Assigning the reference makes both properties share one
        ''' object.
        ''' </summary>
        Private polozkaCisloField As RezervacePolozkaCisloType
        
        '''<remarks/>
        Public Sub New()
            ' Creating fresh children means a caller can fill Cislo and PolozkaCislo in place
            ' right after construction.
            MyBase.New
            Me.cisloField = New RezervaceCislo1Type()
            Me.polozkaCisloField = New RezervacePolozkaCisloType()
        End Sub
        
        '''<remarks/>
        Public Property Cislo() As RezervaceCislo1Type
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                ' Assigning Nothing leaves only the Cislo element inside this reference.
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class EnvelopeType
        
        ''' <summary>
        ''' The outer message object, in the Messaging namespace. The three parts are written as
        ''' EnvelopeHeader, EnvelopeBody and EnvelopeFooter in declared order.
        ''' </summary>
        Private envelopeHeaderField As EnvelopeHeaderType
        
        Private envelopeBodyField As EnvelopeBodyType
        
        Private envelopeFooterField As EnvelopeFooterType
        
        '''<remarks/>
        Public Sub New()
            ' All three parts start as empty instances, so a new envelope already writes a header,
            ' a body and a footer. The body has no Item until one is set.
            MyBase.New
            Me.envelopeHeaderField = New EnvelopeHeaderType()
            Me.envelopeBodyField = New EnvelopeBodyType()
            Me.envelopeFooterField = New EnvelopeFooterType()
        End Sub
        
        '''<remarks/>
        Public Property EnvelopeHeader() As EnvelopeHeaderType
            Get
                Return Me.envelopeHeaderField
            End Get
            Set
                Me.envelopeHeaderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EnvelopeBody() As EnvelopeBodyType
            Get
                ' Returns the live body. Setting its Item through this getter is enough to place
                ' content in the envelope.
                Return Me.envelopeBodyField
            End Get
            Set
                Me.envelopeBodyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EnvelopeFooter() As EnvelopeFooterType
            Get
                Return Me.envelopeFooterField
            End Get
            Set
                ' Assigning Nothing omits the EnvelopeFooter element from the output.
                Me.envelopeFooterField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class EnvelopeHeaderType
        
        ''' <summary>
        ''' This field and referenceTransactionIdField are both MessageIdType. They are written as
        ''' separate elements named after their properties.
        ''' </summary>
        Private transactionIdField As MessageIdType
        
        ''' <summary>
        ''' Created in the constructor like transactionIdField, so a new header writes a
        ''' ReferenceTransactionId element even when nothing is referenced, unless it is set to
        ''' Nothing.
        ''' </summary>
        Private referenceTransactionIdField As MessageIdType
        
        Private dateTimeCreatedField As DatumCasType
        
        Private senderField As SenderSubjectType
        
        Private recipientField As RecipientSubjectType
        
        Private authenticationField As AuthenticationType
        
        ''' <summary>
        ''' Not created in the constructor, so it stays Nothing and the Sequence element is omitted
        ''' until a caller assigns a SequenceType.
        ''' </summary>
        Private sequenceField As SequenceType
        
        '''<remarks/>
        Public Sub New()
            ' Creates every header field except sequenceField. A fresh header therefore writes six
            ' child elements and leaves out Sequence.
            MyBase.New
            Me.transactionIdField = New MessageIdType()
            Me.referenceTransactionIdField = New MessageIdType()
            Me.dateTimeCreatedField = New DatumCasType()
            Me.senderField = New SenderSubjectType()
            Me.recipientField = New RecipientSubjectType()
            Me.authenticationField = New AuthenticationType()
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TransactionId() As MessageIdType
            Get
                ' The XmlElement Namespace moves this element into the Common schema namespace,
                ' while its siblings stay in the Messaging namespace of this class.
                Return Me.transactionIdField
            End Get
            Set
                ' Stores the reference as given. Reusing one MessageIdType for both TransactionId
                ' and ReferenceTransactionId makes the two elements always equal.
                Me.transactionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ReferenceTransactionId() As MessageIdType
            Get
                ' Also written in the Common schema namespace, like TransactionId.
                Return Me.referenceTransactionIdField
            End Get
            Set
                Me.referenceTransactionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateTimeCreated() As DatumCasType
            Get
                ' Written in the Messaging namespace, because no namespace override is given on
                ' this property.
                Return Me.dateTimeCreatedField
            End Get
            Set
                Me.dateTimeCreatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sender() As SenderSubjectType
            Get
                Return Me.senderField
            End Get
            Set
                Me.senderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Recipient() As RecipientSubjectType
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Authentication() As AuthenticationType
            Get
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sequence() As SequenceType
            Get
                ' Returns Nothing on a new header, so callers reading it must check for Nothing
                ' before use.
                Return Me.sequenceField
            End Get
            Set
                ' Assigning a SequenceType makes the Sequence element appear as the last child of
                ' the header.
                Me.sequenceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class EnvelopeBodyType
        
        ''' <summary>
        ''' Typed as Object so it can hold either listed choice. It starts as Nothing, so a new body
        ''' writes no child element.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Written as an attribute, not an element, because of the XmlAttribute on ID. It starts as
        ''' Nothing, so the attribute is omitted.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning Nothing is the same as the field's default value. The ID attribute is left
            ' out until a value is set.
            Me.idField = Nothing
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Inbox", GetType(InboxType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaRisre", GetType(RisreZpravaType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
        Public Property Item() As Object
            Get
                ' After deserialization this holds an InboxType or a RisreZpravaType, depending on
                ' which element was present. Readers test the runtime type to tell them apart.
                Return Me.itemField
            End Get
            Set
                ' An InboxType value is written as Inbox in this class's Messaging namespace. A
                ' RisreZpravaType value is written as ZpravaRisre in the Risre namespace. Other
                ' types have no element name mapped here.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>  _
        Public Property ID() As String
            Get
                ' DataType ID maps this to xs:ID. Under XML Schema such a value must be an NCName
                ' and unique among the ID values of the document.
                Return Me.idField
            End Get
            Set
                ' Stores the string as given, and setting Nothing removes the ID attribute from
                ' the output.
                Me.idField = value
            End Set
        End Property
    End Class
End Namespace
