Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VynosyType", [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratUSC:v1")>  _
    Partial Public Class VynosyType3
        
        ''' <summary>
        ''' TypeName maps this class to the schema type VynosyType in the VykazZiskuAztratUSC
        ''' namespace. The class can be renamed without changing the XML, but TypeName and the
        ''' namespace cannot. No property uses that namespace: every element explicitly names
        ''' StatementTypes or AccountTypes.
        ''' </summary>
        Private vynosySoucetField As VynosySoucetType
        
        ''' <summary>
        ''' Elements are written in the order the properties are declared. Inserting a property in
        ''' the middle shifts every later element in the output, so new properties go where the
        ''' sequence requires them.
        ''' </summary>
        Private vynosyCinnostSoucetField As VynosyCinnostSoucetType
        
        ''' <summary>
        ''' TrzbyVyrobky, TrzbySluzby and TrzbyZbozi are in AccountTypes, while TrzbyPronajem,
        ''' declared between them, is in StatementTypes. The namespace goes with each element, not
        ''' with the shared name prefix.
        ''' </summary>
        Private trzbyVyrobkyField As TrzbyVyrobkyType
        
        ''' <summary>
        ''' Like every field here, this one is private, and XmlSerializer never writes it directly.
        ''' It reaches the value only through the public property, so the field name can change
        ''' without touching documents, while the property name cannot.
        ''' </summary>
        Private trzbySluzbyField As TrzbySluzbyType
        
        ''' <summary>
        ''' SerializableAttribute also lets runtime serializers store private fields by name. For
        ''' those serializers, renaming a field such as this one breaks restoring data saved under
        ''' the old name, even though the XML output stays identical.
        ''' </summary>
        Private trzbyPronajemField As TrzbyPronajemType
        
        ''' <summary>
        ''' In output order the four Trzby elements run AccountTypes, AccountTypes, StatementTypes,
        ''' AccountTypes, so the namespace changes into StatementTypes and back within four
        ''' elements. A reader that assumes one namespace for the whole group will miss either
        ''' TrzbyPronajem or the other three.
        ''' </summary>
        Private trzbyZboziField As TrzbyZboziType
        
        ''' <summary>
        ''' From here the sequence is back in StatementTypes until PokutyUrokySmluvniTrida6.
        ''' PoplatkySpravniVynosy, PoplatkyMistniVynosy and VynosyVykonyVlastniJine form one
        ''' unbroken run of three.
        ''' </summary>
        Private poplatkySpravniVynosyField As PoplatkySpravniVynosyType
        
        ''' <summary>
        ''' The declared type of each property, here PoplatkyMistniVynosyType, decides what is
        ''' written inside its element. Swapping that type changes the element's content while its
        ''' name and namespace stay the same.
        ''' </summary>
        Private poplatkyMistniVynosyField As PoplatkyMistniVynosyType
        
        ''' <summary>
        ''' To the serializer, a Nothing property and an absent element are the same thing. After
        ''' reading, the object cannot tell an element that was left out of the document from one
        ''' that never existed in the data.
        ''' </summary>
        Private vynosyVykonyVlastniJineField As VynosyVykonyVlastniJineType
        
        ''' <summary>
        ''' PokutyUrokySmluvniTrida6 is in AccountTypes, and PokutyPenaleJine right after it is in
        ''' StatementTypes. An element read in the wrong namespace is not matched to its property,
        ''' which then stays Nothing with no error raised.
        ''' </summary>
        Private pokutyUrokySmluvniTrida6Field As PokutyUrokySmluvniTrida6Type
        
        ''' <summary>
        ''' Namespace strings are compared character for character, including the closing segment of
        ''' the URN. A document that spells StatementTypes any other way leaves this property, and
        ''' every other StatementTypes property, unread.
        ''' </summary>
        Private pokutyPenaleJineField As PokutyPenaleJineType
        
        ''' <summary>
        ''' VynosyPohledavkyVyrazene closes the StatementTypes run that began at PokutyPenaleJine.
        ''' The next element, TrzbyMaterialProdej, switches to AccountTypes for a single element.
        ''' </summary>
        Private vynosyPohledavkyVyrazeneField As VynosyPohledavkyVyrazeneType
        
        ''' <summary>
        ''' TrzbyMaterialProdej is in AccountTypes. The three properties after it,
        ''' VynosyMajetekDlouhodobyNehmotnyProdej, VynosyMajetekDlouhodobyHmotnyProdej and
        ''' VynosyPozemkyProdej, return to StatementTypes, as do FondyCerpani and
        ''' VynosyCinnostOstatni.
        ''' </summary>
        Private trzbyMaterialProdejField As TrzbyMaterialProdejType
        
        ''' <summary>
        ''' VynosyMajetekDlouhodobyNehmotnyProdej and VynosyMajetekDlouhodobyHmotnyProdej differ
        ''' only by the letters Ne. Names are matched whole, so a misspelt incoming element binds to
        ''' neither property and does not fall back to the neighbouring one.
        ''' </summary>
        Private vynosyMajetekDlouhodobyNehmotnyProdejField As VynosyMajetekDlouhodobyNehmotnyProdejType
        
        ''' <summary>
        ''' XML names are case-sensitive. An incoming element such as
        ''' vynosyMajetekDlouhodobyHmotnyProdej, with a lower-case first letter, does not bind to
        ''' this property.
        ''' </summary>
        Private vynosyMajetekDlouhodobyHmotnyProdejField As VynosyMajetekDlouhodobyHmotnyProdejType
        
        Private vynosyPozemkyProdejField As VynosyPozemkyProdejType
        
        ''' <summary>
        ''' Counting FondyCerpani, six consecutive elements, from
        ''' VynosyMajetekDlouhodobyNehmotnyProdej through VynosyFinancniSoucet, all use
        ''' StatementTypes before TrzbyPapiryCenne switches to AccountTypes.
        ''' </summary>
        Private fondyCerpaniField As FondyCerpaniType
        
        ''' <summary>
        ''' Every property here holds a single value and none holds a list, so each element is
        ''' written at most once per instance. One instance therefore yields between zero and
        ''' thirty-four child elements.
        ''' </summary>
        Private vynosyCinnostOstatniField As VynosyCinnostOstatniType
        
        ''' <summary>
        ''' VynosyFinancniSoucet is in StatementTypes, and the three elements right after it are in
        ''' AccountTypes.
        ''' </summary>
        Private vynosyFinancniSoucetField As VynosyFinancniSoucetType
        
        ''' <summary>
        ''' TrzbyPapiryCenne, UrokyTrida6 and ZiskyKursove are in AccountTypes. VynosyPreceneni is
        ''' in StatementTypes, and VynosyMajetekFinancni is in AccountTypes again.
        ''' </summary>
        Private trzbyPapiryCenneField As TrzbyPapiryCenneType
        
        ''' <summary>
        ''' UrokyTrida6 and PokutyUrokySmluvniTrida6 are separate elements with separate names, both
        ''' in AccountTypes. Neither one binds the other's element.
        ''' </summary>
        Private urokyTrida6Field As UrokyTrida6Type
        
        Private ziskyKursoveField As ZiskyKursoveType
        
        Private vynosyPreceneniField As VynosyPreceneniType
        
        ''' <summary>
        ''' VynosyMajetekFinancni is the last AccountTypes element. Counting from the top, it is the
        ''' ninth of the thirty-four properties to use that namespace, and the other twenty-five are
        ''' all in StatementTypes.
        ''' </summary>
        Private vynosyMajetekFinancniField As VynosyMajetekFinancniType
        
        ''' <summary>
        ''' From VynosyFinancniOstatni to the end of the class, every property uses StatementTypes.
        ''' That covers nine elements, written in the order declared.
        ''' </summary>
        Private vynosyFinancniOstatniField As VynosyFinancniOstatniType
        
        ''' <summary>
        ''' Setting VynosyTransferySoucet has no effect on
        ''' VynosyTransferyInstituceVladniMistniVybrane or on any other property, because each
        ''' setter writes only its own field.
        ''' </summary>
        Private vynosyTransferySoucetField As VynosyTransferySoucetType
        
        ''' <summary>
        ''' The XmlElementAttribute here sets only the namespace and no ElementName. The element is
        ''' therefore named with the full property name, unshortened.
        ''' </summary>
        Private vynosyTransferyInstituceVladniMistniVybraneField As VynosyTransferyInstituceVladniMistniVybraneType
        
        ''' <summary>
        ''' DaneSdileneVynosySoucet is declared before the six VynosySdilene and VynosyDane
        ''' properties that follow it, so its element precedes theirs in the output.
        ''' </summary>
        Private daneSdileneVynosySoucetField As DaneSdileneVynosySoucetType
        
        ''' <summary>
        ''' Worked case: if only VynosySdileneDanePrijemOsobyFyzicke is set among these seven, the
        ''' output carries that one element and no DaneSdileneVynosySoucet element, since no code
        ''' fills in the sum.
        ''' </summary>
        Private vynosySdileneDanePrijemOsobyFyzickeField As VynosySdileneDanePrijemOsobyFyzickeType
        
        Private vynosySdileneDanePrijemOsobyPravnickeField As VynosySdileneDanePrijemOsobyPravnickeType
        
        ''' <summary>
        ''' VynosySdileneDanHodnotaPridana uses Dan where its neighbours use Dane. Incoming element
        ''' names must match this exact spelling to bind.
        ''' </summary>
        Private vynosySdileneDanHodnotaPridanaField As VynosySdileneDanHodnotaPridanaType
        
        Private vynosySdileneDaneSpotrebniField As VynosySdileneDaneSpotrebniType
        
        ''' <summary>
        ''' VynosyDaneMajetkoveSdilene puts Dane before Sdilene, the reverse of the VynosySdilene
        ''' properties above it. The element name follows the property spelling as declared.
        ''' </summary>
        Private vynosyDaneMajetkoveSdileneField As VynosyDaneMajetkoveSdileneType
        
        ''' <summary>
        ''' This is the last field, and its property is the last member, so when set its element is
        ''' the final child written.
        ''' </summary>
        Private vynosyDaneSdilenePoplatkyField As VynosyDaneSdilenePoplatkyType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosySoucet() As VynosySoucetType
            Get
                ' Getters return the stored value unchanged and compute nothing. A value such as
                ' VynosySoucet is kept exactly as assigned and is never derived from the other
                ' properties in this class.
                Return Me.vynosySoucetField
            End Get
            Set
                ' Assigning Nothing leaves this element out of the next serialization. An element
                ' missing on read also leaves the field Nothing.
                Me.vynosySoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyCinnostSoucet() As VynosyCinnostSoucetType
            Get
                ' Returns Nothing until the property is assigned, or until a read document carries
                ' a VynosyCinnostSoucet element in StatementTypes.
                Return Me.vynosyCinnostSoucetField
            End Get
            Set
                ' Nothing is checked or converted here. Any VynosyCinnostSoucetType instance or
                ' Nothing is accepted, and the value is never compared with the other properties.
                Me.vynosyCinnostSoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property TrzbyVyrobky() As TrzbyVyrobkyType
            Get
                ' XmlSerializer calls this getter while writing. Whatever it returns at that
                ' moment, Nothing included, decides whether a TrzbyVyrobky element appears.
                Return Me.trzbyVyrobkyField
            End Get
            Set
                Me.trzbyVyrobkyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property TrzbySluzby() As TrzbySluzbyType
            Get
                ' The DebuggerStepThroughAttribute on the class makes the debugger step over these
                ' accessors rather than into them when stepping through calling code.
                Return Me.trzbySluzbyField
            End Get
            Set
                Me.trzbySluzbyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property TrzbyPronajem() As TrzbyPronajemType
            Get
                ' This property uses StatementTypes even though the Trzby properties around it use
                ' AccountTypes. Changing it to match its neighbours would move the element into
                ' another namespace.
                Return Me.trzbyPronajemField
            End Get
            Set
                ' The setter raises no change notification and records nothing about the
                ' assignment. Code that needs to know whether TrzbyPronajem changed has to compare
                ' the values itself.
                Me.trzbyPronajemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property TrzbyZbozi() As TrzbyZboziType
            Get
                Return Me.trzbyZboziField
            End Get
            Set
                Me.trzbyZboziField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PoplatkySpravniVynosy() As PoplatkySpravniVynosyType
            Get
                Return Me.poplatkySpravniVynosyField
            End Get
            Set
                Me.poplatkySpravniVynosyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PoplatkyMistniVynosy() As PoplatkyMistniVynosyType
            Get
                ' On read, XmlSerializer fills this property by calling the setter with the object
                ' it built from the matching element. Anything a setter does therefore also
                ' happens during deserialization.
                Return Me.poplatkyMistniVynosyField
            End Get
            Set
                Me.poplatkyMistniVynosyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyVykonyVlastniJine() As VynosyVykonyVlastniJineType
            Get
                Return Me.vynosyVykonyVlastniJineField
            End Get
            Set
                Me.vynosyVykonyVlastniJineField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PokutyUrokySmluvniTrida6() As PokutyUrokySmluvniTrida6Type
            Get
                Return Me.pokutyUrokySmluvniTrida6Field
            End Get
            Set
                Me.pokutyUrokySmluvniTrida6Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PokutyPenaleJine() As PokutyPenaleJineType
            Get
                ' XmlSerializer only includes properties that have a public getter and a public
                ' setter. Removing this setter would drop PokutyPenaleJine from both reading and
                ' writing, with no error raised.
                Return Me.pokutyPenaleJineField
            End Get
            Set
                Me.pokutyPenaleJineField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyPohledavkyVyrazene() As VynosyPohledavkyVyrazeneType
            Get
                Return Me.vynosyPohledavkyVyrazeneField
            End Get
            Set
                Me.vynosyPohledavkyVyrazeneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property TrzbyMaterialProdej() As TrzbyMaterialProdejType
            Get
                Return Me.trzbyMaterialProdejField
            End Get
            Set
                Me.trzbyMaterialProdejField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyMajetekDlouhodobyNehmotnyProdej() As VynosyMajetekDlouhodobyNehmotnyProdejType
            Get
                Return Me.vynosyMajetekDlouhodobyNehmotnyProdejField
            End Get
            Set
                Me.vynosyMajetekDlouhodobyNehmotnyProdejField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyMajetekDlouhodobyHmotnyProdej() As VynosyMajetekDlouhodobyHmotnyProdejType
            Get
                Return Me.vynosyMajetekDlouhodobyHmotnyProdejField
            End Get
            Set
                Me.vynosyMajetekDlouhodobyHmotnyProdejField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyPozemkyProdej() As VynosyPozemkyProdejType
            Get
                Return Me.vynosyPozemkyProdejField
            End Get
            Set
                Me.vynosyPozemkyProdejField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property FondyCerpani() As FondyCerpaniType
            Get
                Return Me.fondyCerpaniField
            End Get
            Set
                Me.fondyCerpaniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyCinnostOstatni() As VynosyCinnostOstatniType
            Get
                Return Me.vynosyCinnostOstatniField
            End Get
            Set
                Me.vynosyCinnostOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyFinancniSoucet() As VynosyFinancniSoucetType
            Get
                Return Me.vynosyFinancniSoucetField
            End Get
            Set
                ' VynosyFinancniSoucet is an independent element like every other property here.
                ' Assigning it does not create, clear or adjust the financial elements declared
                ' after it.
                Me.vynosyFinancniSoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property TrzbyPapiryCenne() As TrzbyPapiryCenneType
            Get
                Return Me.trzbyPapiryCenneField
            End Get
            Set
                Me.trzbyPapiryCenneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property UrokyTrida6() As UrokyTrida6Type
            Get
                ' The element name is taken from the property exactly, including the digit.
                ' Renaming the property renames the XML element, and documents carrying the old
                ' name would no longer bind.
                Return Me.urokyTrida6Field
            End Get
            Set
                Me.urokyTrida6Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property ZiskyKursove() As ZiskyKursoveType
            Get
                Return Me.ziskyKursoveField
            End Get
            Set
                Me.ziskyKursoveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyPreceneni() As VynosyPreceneniType
            Get
                Return Me.vynosyPreceneniField
            End Get
            Set
                Me.vynosyPreceneniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property VynosyMajetekFinancni() As VynosyMajetekFinancniType
            Get
                Return Me.vynosyMajetekFinancniField
            End Get
            Set
                Me.vynosyMajetekFinancniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyFinancniOstatni() As VynosyFinancniOstatniType
            Get
                Return Me.vynosyFinancniOstatniField
            End Get
            Set
                ' The getter and setter take no lock. An instance that is read and written from
                ' several threads needs coordination outside this class.
                Me.vynosyFinancniOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyTransferySoucet() As VynosyTransferySoucetType
            Get
                Return Me.vynosyTransferySoucetField
            End Get
            Set
                Me.vynosyTransferySoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyTransferyInstituceVladniMistniVybrane() As VynosyTransferyInstituceVladniMistniVybraneType
            Get
                Return Me.vynosyTransferyInstituceVladniMistniVybraneField
            End Get
            Set
                Me.vynosyTransferyInstituceVladniMistniVybraneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DaneSdileneVynosySoucet() As DaneSdileneVynosySoucetType
            Get
                Return Me.daneSdileneVynosySoucetField
            End Get
            Set
                ' Setting DaneSdileneVynosySoucet to Nothing removes only the sum element from the
                ' output. Any of the six elements after it that are set are still written.
                Me.daneSdileneVynosySoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosySdileneDanePrijemOsobyFyzicke() As VynosySdileneDanePrijemOsobyFyzickeType
            Get
                Return Me.vynosySdileneDanePrijemOsobyFyzickeField
            End Get
            Set
                Me.vynosySdileneDanePrijemOsobyFyzickeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosySdileneDanePrijemOsobyPravnicke() As VynosySdileneDanePrijemOsobyPravnickeType
            Get
                Return Me.vynosySdileneDanePrijemOsobyPravnickeField
            End Get
            Set
                Me.vynosySdileneDanePrijemOsobyPravnickeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosySdileneDanHodnotaPridana() As VynosySdileneDanHodnotaPridanaType
            Get
                Return Me.vynosySdileneDanHodnotaPridanaField
            End Get
            Set
                Me.vynosySdileneDanHodnotaPridanaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosySdileneDaneSpotrebni() As VynosySdileneDaneSpotrebniType
            Get
                Return Me.vynosySdileneDaneSpotrebniField
            End Get
            Set
                Me.vynosySdileneDaneSpotrebniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyDaneMajetkoveSdilene() As VynosyDaneMajetkoveSdileneType
            Get
                Return Me.vynosyDaneMajetkoveSdileneField
            End Get
            Set
                Me.vynosyDaneMajetkoveSdileneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VynosyDaneSdilenePoplatky() As VynosyDaneSdilenePoplatkyType
            Get
                Return Me.vynosyDaneSdilenePoplatkyField
            End Get
            Set
                ' With this property set to Nothing, the output ends with whichever earlier
                ' property is the last one set, for example VynosyDaneMajetkoveSdilene.
                Me.vynosyDaneSdilenePoplatkyField = value
            End Set
        End Property
    End Class
End Namespace
