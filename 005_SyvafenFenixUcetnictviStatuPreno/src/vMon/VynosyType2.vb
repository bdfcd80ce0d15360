' Holds one group of values for a statement as a plain data container for XmlSerializer, with
' thirty-seven private fields each exposed by a public property that only reads or writes it. The
' class-level XmlType attribute maps the class to the schema type VynosyType in the
' VykazZiskuAztratSF namespace. Each property's XmlElement attribute places its child element in
' either the StatementTypes or the AccountTypes namespace. Values arrive only through the setters
' or deserialization and leave only through the getters or serialization. No member checks,
' computes or links values, so any agreement between them is up to the code that fills the object.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' The XML type name is VynosyType, not the class name, so renaming this class leaves the XML
    ''' unchanged, but changing TypeName or the namespace breaks matching against the schema.
    ''' DebuggerStepThrough makes the debugger step over these accessors, and Serializable lets
    ''' runtime serializers copy the private fields directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VynosyType", [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratSF:v1")>
    Public Class VynosyType2
        ''' <summary>
        ''' Backing fields in the same order as their properties; the properties, not these fields,
        ''' carry the XML mapping, so adding a field here without a property leaves it out of the
        ''' XML.
        ''' </summary>
        Private vynosySoucetField As VynosySoucetType
        Private vynosyCinnostSoucetField As VynosyCinnostSoucetType
        Private trzbyVyrobkyField As TrzbyVyrobkyType
        Private trzbySluzbyField As TrzbySluzbyType
        Private trzbyPronajemField As TrzbyPronajemType
        Private trzbyZboziField As TrzbyZboziType
        Private vynosyVykonyVlastniJineField As VynosyVykonyVlastniJineType
        Private pokutyUrokySmluvniTrida6Field As PokutyUrokySmluvniTrida6Type
        Private pokutyPenaleJineField As PokutyPenaleJineType
        Private vynosyPohledavkyVyrazeneField As VynosyPohledavkyVyrazeneType
        Private trzbyMaterialProdejField As TrzbyMaterialProdejType
        Private vynosyMajetekDlouhodobyNehmotnyProdejField As VynosyMajetekDlouhodobyNehmotnyProdejType
        Private vynosyMajetekDlouhodobyHmotnyProdejField As VynosyMajetekDlouhodobyHmotnyProdejType
        Private vynosyPozemkyProdejField As VynosyPozemkyProdejType
        Private fondyCerpaniField As FondyCerpaniType
        Private vynosyCinnostOstatniField As VynosyCinnostOstatniType
        Private vynosyFinancniSoucetField As VynosyFinancniSoucetType
        Private trzbyPapiryCenneField As TrzbyPapiryCenneType
        Private urokyTrida6Field As UrokyTrida6Type
        Private ziskyKursoveField As ZiskyKursoveType
        Private vynosyPreceneniField As VynosyPreceneniType
        Private vynosyMajetekFinancniField As VynosyMajetekFinancniType
        Private vynosyFinancniOstatniField As VynosyFinancniOstatniType
        Private vynosyDanePoplatkySoucetField As VynosyDanePoplatkySoucetType
        Private vynosyDanSpotrebniField As VynosyDanSpotrebniType
        Private vynosyDaneEnergetickeField As VynosyDaneEnergetickeType
        Private vynosyDanSilnicniField As VynosyDanSilnicniType
        Private vynosyDanePoplatkyOstatniField As VynosyDanePoplatkyOstatniType
        Private vynosyTransferySoucetField As VynosyTransferySoucetType
        Private vynosyTransferyInstituceVladniUstredniVybraneField As VynosyTransferyInstituceVladniUstredniVybraneType
        Private daneSdileneVynosySoucetField As DaneSdileneVynosySoucetType
        Private vynosySdileneDanePrijemOsobyFyzickeField As VynosySdileneDanePrijemOsobyFyzickeType
        Private vynosySdileneDanePrijemOsobyPravnickeField As VynosySdileneDanePrijemOsobyPravnickeType
        Private vynosySdileneDanHodnotaPridanaField As VynosySdileneDanHodnotaPridanaType
        Private vynosySdileneDaneSpotrebniField As VynosySdileneDaneSpotrebniType
        Private vynosyDaneMajetkoveSdileneField As VynosyDaneMajetkoveSdileneType
        Private vynosyDaneSdilenePoplatkyField As VynosyDaneSdilenePoplatkyType
        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create the object before it
        ''' assigns elements through the setters; every field starts as its type's default until
        ''' set.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Element name is the property name in the StatementTypes namespace, so renaming the
        ''' property renames the XML element and breaks reading existing documents.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosySoucet() As VynosySoucetType
            Get
                Return Me.vynosySoucetField
            End Get
            Set(value As VynosySoucetType)
                Me.vynosySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as VynosySoucet: stored as given, never recalculated from the other
        ''' properties of this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyCinnostSoucet() As VynosyCinnostSoucetType
            Get
                Return Me.vynosyCinnostSoucetField
            End Get
            Set(value As VynosyCinnostSoucetType)
                Me.vynosyCinnostSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The first property mapped to the AccountTypes namespace; moving it to StatementTypes
        ''' would make the serializer look for a different qualified element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property TrzbyVyrobky() As TrzbyVyrobkyType
            Get
                Return Me.trzbyVyrobkyField
            End Get
            Set(value As TrzbyVyrobkyType)
                Me.trzbyVyrobkyField = value
            End Set
        End Property

        ''' <summary>
        ''' AccountTypes namespace, like TrzbyVyrobky before it; the namespace is fixed per
        ''' property, not per class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property TrzbySluzby() As TrzbySluzbyType
            Get
                Return Me.trzbySluzbyField
            End Get
            Set(value As TrzbySluzbyType)
                Me.trzbySluzbyField = value
            End Set
        End Property

        ''' <summary>
        ''' Back to StatementTypes, although its neighbours here use AccountTypes, so check each
        ''' attribute separately when editing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property TrzbyPronajem() As TrzbyPronajemType
            Get
                Return Me.trzbyPronajemField
            End Get
            Set(value As TrzbyPronajemType)
                Me.trzbyPronajemField = value
            End Set
        End Property

        ''' <summary>
        ''' AccountTypes namespace; the getter returns exactly what the setter or deserializer
        ''' stored.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property TrzbyZbozi() As TrzbyZboziType
            Get
                Return Me.trzbyZboziField
            End Get
            Set(value As TrzbyZboziType)
                Me.trzbyZboziField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; an element missing from the input leaves this field at its
        ''' default after deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyVykonyVlastniJine() As VynosyVykonyVlastniJineType
            Get
                Return Me.vynosyVykonyVlastniJineField
            End Get
            Set(value As VynosyVykonyVlastniJineType)
                Me.vynosyVykonyVlastniJineField = value
            End Set
        End Property

        ''' <summary>
        ''' One of nine properties in the AccountTypes namespace; the other twenty-eight use
        ''' StatementTypes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property PokutyUrokySmluvniTrida6() As PokutyUrokySmluvniTrida6Type
            Get
                Return Me.pokutyUrokySmluvniTrida6Field
            End Get
            Set(value As PokutyUrokySmluvniTrida6Type)
                Me.pokutyUrokySmluvniTrida6Field = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the setter accepts any value of the declared type without
        ''' checks.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PokutyPenaleJine() As PokutyPenaleJineType
            Get
                Return Me.pokutyPenaleJineField
            End Get
            Set(value As PokutyPenaleJineType)
                Me.pokutyPenaleJineField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; its position in the declaration order fixes where the element
        ''' appears in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyPohledavkyVyrazene() As VynosyPohledavkyVyrazeneType
            Get
                Return Me.vynosyPohledavkyVyrazeneField
            End Get
            Set(value As VynosyPohledavkyVyrazeneType)
                Me.vynosyPohledavkyVyrazeneField = value
            End Set
        End Property

        ''' <summary>
        ''' AccountTypes namespace; reordering properties changes the element order written out,
        ''' which a schema sequence may reject.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property TrzbyMaterialProdej() As TrzbyMaterialProdejType
            Get
                Return Me.trzbyMaterialProdejField
            End Get
            Set(value As TrzbyMaterialProdejType)
                Me.trzbyMaterialProdejField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; plain read and write with no side effects on other fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyMajetekDlouhodobyNehmotnyProdej() As VynosyMajetekDlouhodobyNehmotnyProdejType
            Get
                Return Me.vynosyMajetekDlouhodobyNehmotnyProdejField
            End Get
            Set(value As VynosyMajetekDlouhodobyNehmotnyProdejType)
                Me.vynosyMajetekDlouhodobyNehmotnyProdejField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace, in step with the property declared just above it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyMajetekDlouhodobyHmotnyProdej() As VynosyMajetekDlouhodobyHmotnyProdejType
            Get
                Return Me.vynosyMajetekDlouhodobyHmotnyProdejField
            End Get
            Set(value As VynosyMajetekDlouhodobyHmotnyProdejType)
                Me.vynosyMajetekDlouhodobyHmotnyProdejField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; no default value is supplied, so an unset value stays at its
        ''' type default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyPozemkyProdej() As VynosyPozemkyProdejType
            Get
                Return Me.vynosyPozemkyProdejField
            End Get
            Set(value As VynosyPozemkyProdejType)
                Me.vynosyPozemkyProdejField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; stored and returned without conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondyCerpani() As FondyCerpaniType
            Get
                Return Me.fondyCerpaniField
            End Get
            Set(value As FondyCerpaniType)
                Me.fondyCerpaniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the last property before the block that starts with
        ''' VynosyFinancniSoucet.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyCinnostOstatni() As VynosyCinnostOstatniType
            Get
                Return Me.vynosyCinnostOstatniField
            End Get
            Set(value As VynosyCinnostOstatniType)
                Me.vynosyCinnostOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; like the other values named Soucet it is not derived from the
        ''' properties that follow.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyFinancniSoucet() As VynosyFinancniSoucetType
            Get
                Return Me.vynosyFinancniSoucetField
            End Get
            Set(value As VynosyFinancniSoucetType)
                Me.vynosyFinancniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' AccountTypes namespace; declaration order puts this element directly after
        ''' VynosyFinancniSoucet in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property TrzbyPapiryCenne() As TrzbyPapiryCenneType
            Get
                Return Me.trzbyPapiryCenneField
            End Get
            Set(value As TrzbyPapiryCenneType)
                Me.trzbyPapiryCenneField = value
            End Set
        End Property

        ''' <summary>
        ''' AccountTypes namespace; no rounding or range check happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property UrokyTrida6() As UrokyTrida6Type
            Get
                Return Me.urokyTrida6Field
            End Get
            Set(value As UrokyTrida6Type)
                Me.urokyTrida6Field = value
            End Set
        End Property

        ''' <summary>
        ''' AccountTypes namespace; reading and writing do not affect any other property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property ZiskyKursove() As ZiskyKursoveType
            Get
                Return Me.ziskyKursoveField
            End Get
            Set(value As ZiskyKursoveType)
                Me.ziskyKursoveField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace, between two AccountTypes neighbours.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyPreceneni() As VynosyPreceneniType
            Get
                Return Me.vynosyPreceneniField
            End Get
            Set(value As VynosyPreceneniType)
                Me.vynosyPreceneniField = value
            End Set
        End Property

        ''' <summary>
        ''' The last of the nine AccountTypes properties; every property after it uses
        ''' StatementTypes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property VynosyMajetekFinancni() As VynosyMajetekFinancniType
            Get
                Return Me.vynosyMajetekFinancniField
            End Get
            Set(value As VynosyMajetekFinancniType)
                Me.vynosyMajetekFinancniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; closes the block of values that starts at
        ''' VynosyFinancniSoucet.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyFinancniOstatni() As VynosyFinancniOstatniType
            Get
                Return Me.vynosyFinancniOstatniField
            End Get
            Set(value As VynosyFinancniOstatniType)
                Me.vynosyFinancniOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; held independently of the values that follow it, with no total
        ''' worked out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDanePoplatkySoucet() As VynosyDanePoplatkySoucetType
            Get
                Return Me.vynosyDanePoplatkySoucetField
            End Get
            Set(value As VynosyDanePoplatkySoucetType)
                Me.vynosyDanePoplatkySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the setter overwrites any earlier value without notice.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDanSpotrebni() As VynosyDanSpotrebniType
            Get
                Return Me.vynosyDanSpotrebniField
            End Get
            Set(value As VynosyDanSpotrebniType)
                Me.vynosyDanSpotrebniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the element appears in the XML only if the serializer finds a
        ''' value to write.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDaneEnergeticke() As VynosyDaneEnergetickeType
            Get
                Return Me.vynosyDaneEnergetickeField
            End Get
            Set(value As VynosyDaneEnergetickeType)
                Me.vynosyDaneEnergetickeField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; no events are raised on change, so callers must re-read it
        ''' themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDanSilnicni() As VynosyDanSilnicniType
            Get
                Return Me.vynosyDanSilnicniField
            End Get
            Set(value As VynosyDanSilnicniType)
                Me.vynosyDanSilnicniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the last entry of the group that starts at
        ''' VynosyDanePoplatkySoucet.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDanePoplatkyOstatni() As VynosyDanePoplatkyOstatniType
            Get
                Return Me.vynosyDanePoplatkyOstatniField
            End Get
            Set(value As VynosyDanePoplatkyOstatniType)
                Me.vynosyDanePoplatkyOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; stored as given, not recalculated from the next property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyTransferySoucet() As VynosyTransferySoucetType
            Get
                Return Me.vynosyTransferySoucetField
            End Get
            Set(value As VynosyTransferySoucetType)
                Me.vynosyTransferySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the name is long but maps one to one onto the element name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyTransferyInstituceVladniUstredniVybrane() As VynosyTransferyInstituceVladniUstredniVybraneType
            Get
                Return Me.vynosyTransferyInstituceVladniUstredniVybraneField
            End Get
            Set(value As VynosyTransferyInstituceVladniUstredniVybraneType)
                Me.vynosyTransferyInstituceVladniUstredniVybraneField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; begins the final group of properties, each mapped like the
        ''' ones above.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property DaneSdileneVynosySoucet() As DaneSdileneVynosySoucetType
            Get
                Return Me.daneSdileneVynosySoucetField
            End Get
            Set(value As DaneSdileneVynosySoucetType)
                Me.daneSdileneVynosySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; a plain accessor whose only effect is on its own field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosySdileneDanePrijemOsobyFyzicke() As VynosySdileneDanePrijemOsobyFyzickeType
            Get
                Return Me.vynosySdileneDanePrijemOsobyFyzickeField
            End Get
            Set(value As VynosySdileneDanePrijemOsobyFyzickeType)
                Me.vynosySdileneDanePrijemOsobyFyzickeField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; its declared position fixes the output order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosySdileneDanePrijemOsobyPravnicke() As VynosySdileneDanePrijemOsobyPravnickeType
            Get
                Return Me.vynosySdileneDanePrijemOsobyPravnickeField
            End Get
            Set(value As VynosySdileneDanePrijemOsobyPravnickeType)
                Me.vynosySdileneDanePrijemOsobyPravnickeField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the value passes through unchanged in both directions.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosySdileneDanHodnotaPridana() As VynosySdileneDanHodnotaPridanaType
            Get
                Return Me.vynosySdileneDanHodnotaPridanaField
            End Get
            Set(value As VynosySdileneDanHodnotaPridanaType)
                Me.vynosySdileneDanHodnotaPridanaField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; with no validation, a value outside the schema's limits only
        ''' fails where the XML is checked.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosySdileneDaneSpotrebni() As VynosySdileneDaneSpotrebniType
            Get
                Return Me.vynosySdileneDaneSpotrebniField
            End Get
            Set(value As VynosySdileneDaneSpotrebniType)
                Me.vynosySdileneDaneSpotrebniField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; second to last in the element order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDaneMajetkoveSdilene() As VynosyDaneMajetkoveSdileneType
            Get
                Return Me.vynosyDaneMajetkoveSdileneField
            End Get
            Set(value As VynosyDaneMajetkoveSdileneType)
                Me.vynosyDaneMajetkoveSdileneField = value
            End Set
        End Property

        ''' <summary>
        ''' StatementTypes namespace; the last element written for this type, so any new property
        ''' declared below it would follow it in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VynosyDaneSdilenePoplatky() As VynosyDaneSdilenePoplatkyType
            Get
                Return Me.vynosyDaneSdilenePoplatkyField
            End Get
            Set(value As VynosyDaneSdilenePoplatkyType)
                Me.vynosyDaneSdilenePoplatkyField = value
            End Set
        End Property
    End Class

End Namespace
