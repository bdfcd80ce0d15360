' Holds up to 44 optional child values of one XML element so that XmlSerializer can read and write
' it. Each public property maps to a child element with the same name, and the private fields are
' reached only through those properties. No member computes, checks or links one value to another,
' so the object carries only what its caller or the serializer put into it. The class sits in one
' schema namespace, but each child element is qualified by one of two other namespaces, chosen
' property by property. When written, the elements come out in the order the properties are
' declared.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization
Namespace vMon
''' <summary>
''' XmlType gives the type its own namespace. Without the Namespace argument on each property, every
''' child element would inherit this namespace, so the per-property namespaces are what keep the
''' children in their own schemas. Serializable lets runtime serializers walk the private fields,
''' which also requires every field type to be serializable. DebuggerStepThrough makes the debugger
''' step over the property bodies. DesignerCategory code keeps the designer from opening the file as
''' a component. No constructor is declared, so the implicit public parameterless one is what
''' XmlSerializer uses to create instances while reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),   _
 System.SerializableAttribute(),   _
 System.Diagnostics.DebuggerStepThroughAttribute(),   _
 System.ComponentModel.DesignerCategoryAttribute("code"),   _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1")>  _
Public Class VynosyType
    
    ''' <summary>
    ''' Every backing field starts as Nothing and stays so until a setter runs or the serializer
    ''' finds the matching element. When writing, the serializer skips a property that is Nothing,
    ''' so an unset field produces no element at all rather than an empty one.
    ''' </summary>
    Private vynosySoucetField As VynosySoucetType
    
    Private vynosyCinnostSoucetField As VynosyCinnostSoucetType
    
    Private trzbyVyrobkyField As TrzbyVyrobkyType
    
    Private trzbySluzbyField As TrzbySluzbyType
    
    Private trzbyPronajemField As TrzbyPronajemType
    
    Private trzbyZboziField As TrzbyZboziType
    
    Private poplatkySpravniVynosyField As PoplatkySpravniVynosyType
    
    Private vynosyPoplatkySoudniField As VynosyPoplatkySoudniType
    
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
    
    Private vynosyDanPrijemFyzickaOsobaField As VynosyDanPrijemFyzickaOsobaType
    
    Private vynosyDanPrijemPravnickaOsobaField As VynosyDanPrijemPravnickaOsobaType
    
    Private vynosyPojisteniSocialniField As VynosyPojisteniSocialniType
    
    Private vynosyDanPridanaHodnotaField As VynosyDanPridanaHodnotaType
    
    Private vynosyDanSpotrebniField As VynosyDanSpotrebniType
    
    Private vynosyDaneMajetkoveField As VynosyDaneMajetkoveType
    
    Private vynosyDaneEnergetickeField As VynosyDaneEnergetickeType
    
    Private vynosyDanSilnicniField As VynosyDanSilnicniType
    
    Private vynosyDanePoplatkyOstatniField As VynosyDanePoplatkyOstatniType
    
    Private vynosyTransferySoucetField As VynosyTransferySoucetType
    
    Private vynosyTransferyInstituceVladniUstredniVybraneField As VynosyTransferyInstituceVladniUstredniVybraneType
    
    ''' <summary>
    ''' The fields from here to the end follow the same one-field-per-property scheme. Renaming a
    ''' private field has no effect on the XML, because only public property names and their
    ''' attributes reach the serializer.
    ''' </summary>
    Private daneSdileneVynosySoucetField As DaneSdileneVynosySoucetType
    
    Private vynosySdileneDanePrijemOsobyFyzickeField As VynosySdileneDanePrijemOsobyFyzickeType
    
    Private vynosySdileneDanePrijemOsobyPravnickeField As VynosySdileneDanePrijemOsobyPravnickeType
    
    Private vynosySdileneDanHodnotaPridanaField As VynosySdileneDanHodnotaPridanaType
    
    Private vynosySdileneDaneSpotrebniField As VynosySdileneDaneSpotrebniType
    
    Private vynosyDaneMajetkoveSdileneField As VynosyDaneMajetkoveSdileneType
    
    Private vynosyDaneSdilenePoplatkyField As VynosyDaneSdilenePoplatkyType
    
    ''' <summary>
    ''' No ElementName is given, so the XML element name is taken from the property name. Renaming
    ''' this property renames the element, and existing documents would then no longer bind to it.
    ''' The Namespace argument overrides the type-level namespace for this element alone.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosySoucet() As VynosySoucetType
        Get
            Return Me.vynosySoucetField
        End Get
        Set
            ' The value is stored exactly as given, with no Nothing check or validation. Assigning
            ' Nothing after a value was set removes the element from the next serialized output.
            Me.vynosySoucetField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyCinnostSoucet() As VynosyCinnostSoucetType
        Get
            Return Me.vynosyCinnostSoucetField
        End Get
        Set
            Me.vynosyCinnostSoucetField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This property uses the AccountTypes namespace, unlike the two above it. When reading, an
    ''' element that appears in the other namespace is treated as unknown and ignored by default, so
    ''' this property stays Nothing and no error is raised.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property TrzbyVyrobky() As TrzbyVyrobkyType
        Get
            Return Me.trzbyVyrobkyField
        End Get
        Set
            Me.trzbyVyrobkyField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property TrzbySluzby() As TrzbySluzbyType
        Get
            Return Me.trzbySluzbyField
        End Get
        Set
            Me.trzbySluzbyField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This property returns to StatementTypes between two AccountTypes neighbours. The namespace
    ''' belongs to the attribute, not to the property's position, so moving this property keeps its
    ''' namespace but changes where its element appears in written XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property TrzbyPronajem() As TrzbyPronajemType
        Get
            Return Me.trzbyPronajemField
        End Get
        Set
            Me.trzbyPronajemField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property TrzbyZbozi() As TrzbyZboziType
        Get
            Return Me.trzbyZboziField
        End Get
        Set
            Me.trzbyZboziField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PoplatkySpravniVynosy() As PoplatkySpravniVynosyType
        Get
            Return Me.poplatkySpravniVynosyField
        End Get
        Set
            Me.poplatkySpravniVynosyField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyPoplatkySoudni() As VynosyPoplatkySoudniType
        Get
            Return Me.vynosyPoplatkySoudniField
        End Get
        Set
            Me.vynosyPoplatkySoudniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyVykonyVlastniJine() As VynosyVykonyVlastniJineType
        Get
            Return Me.vynosyVykonyVlastniJineField
        End Get
        Set
            Me.vynosyVykonyVlastniJineField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is another AccountTypes element. Of the 44 properties, 9 use AccountTypes and the other
    ''' 35 use StatementTypes, and the property name alone does not show which. Check the attribute
    ''' before copying a declaration as a template for a new property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PokutyUrokySmluvniTrida6() As PokutyUrokySmluvniTrida6Type
        Get
            Return Me.pokutyUrokySmluvniTrida6Field
        End Get
        Set
            Me.pokutyUrokySmluvniTrida6Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PokutyPenaleJine() As PokutyPenaleJineType
        Get
            Return Me.pokutyPenaleJineField
        End Get
        Set
            Me.pokutyPenaleJineField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyPohledavkyVyrazene() As VynosyPohledavkyVyrazeneType
        Get
            Return Me.vynosyPohledavkyVyrazeneField
        End Get
        Set
            Me.vynosyPohledavkyVyrazeneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property TrzbyMaterialProdej() As TrzbyMaterialProdejType
        Get
            Return Me.trzbyMaterialProdejField
        End Get
        Set
            Me.trzbyMaterialProdejField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyMajetekDlouhodobyNehmotnyProdej() As VynosyMajetekDlouhodobyNehmotnyProdejType
        Get
            Return Me.vynosyMajetekDlouhodobyNehmotnyProdejField
        End Get
        Set
            Me.vynosyMajetekDlouhodobyNehmotnyProdejField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyMajetekDlouhodobyHmotnyProdej() As VynosyMajetekDlouhodobyHmotnyProdejType
        Get
            Return Me.vynosyMajetekDlouhodobyHmotnyProdejField
        End Get
        Set
            Me.vynosyMajetekDlouhodobyHmotnyProdejField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyPozemkyProdej() As VynosyPozemkyProdejType
        Get
            Return Me.vynosyPozemkyProdejField
        End Get
        Set
            Me.vynosyPozemkyProdejField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting this or any other property changes nothing else in the object, since the class keeps
    ''' no totals or cross-references. If a document needs one element to agree with others, the
    ''' code that fills this object must ensure it before serializing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property FondyCerpani() As FondyCerpaniType
        Get
            Return Me.fondyCerpaniField
        End Get
        Set
            Me.fondyCerpaniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyCinnostOstatni() As VynosyCinnostOstatniType
        Get
            Return Me.vynosyCinnostOstatniField
        End Get
        Set
            Me.vynosyCinnostOstatniField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The declared property type tells the serializer how to read and write the element's content.
    ''' Changing the type therefore changes what content is accepted here, even if the element name
    ''' and namespace stay the same.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyFinancniSoucet() As VynosyFinancniSoucetType
        Get
            Return Me.vynosyFinancniSoucetField
        End Get
        Set
            Me.vynosyFinancniSoucetField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A run of three AccountTypes elements in a row starts here. It is followed by one
    ''' StatementTypes element and then one more AccountTypes element, so any property inserted into
    ''' this stretch needs its namespace chosen explicitly.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property TrzbyPapiryCenne() As TrzbyPapiryCenneType
        Get
            Return Me.trzbyPapiryCenneField
        End Get
        Set
            Me.trzbyPapiryCenneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property UrokyTrida6() As UrokyTrida6Type
        Get
            Return Me.urokyTrida6Field
        End Get
        Set
            Me.urokyTrida6Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property ZiskyKursove() As ZiskyKursoveType
        Get
            Return Me.ziskyKursoveField
        End Get
        Set
            Me.ziskyKursoveField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyPreceneni() As VynosyPreceneniType
        Get
            Return Me.vynosyPreceneniField
        End Get
        Set
            Me.vynosyPreceneniField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the last AccountTypes element in the class. Every property declared after it uses
    ''' StatementTypes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property VynosyMajetekFinancni() As VynosyMajetekFinancniType
        Get
            Return Me.vynosyMajetekFinancniField
        End Get
        Set
            Me.vynosyMajetekFinancniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyFinancniOstatni() As VynosyFinancniOstatniType
        Get
            Return Me.vynosyFinancniOstatniField
        End Get
        Set
            Me.vynosyFinancniOstatniField = value
        End Set
    End Property
    
    ''' <summary>
    ''' From here to the end of the class, every element uses StatementTypes. A property appended
    ''' within this block can copy this attribute unchanged, though its position still decides where
    ''' its element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanePoplatkySoucet() As VynosyDanePoplatkySoucetType
        Get
            Return Me.vynosyDanePoplatkySoucetField
        End Get
        Set
            Me.vynosyDanePoplatkySoucetField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanPrijemFyzickaOsoba() As VynosyDanPrijemFyzickaOsobaType
        Get
            Return Me.vynosyDanPrijemFyzickaOsobaField
        End Get
        Set
            Me.vynosyDanPrijemFyzickaOsobaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanPrijemPravnickaOsoba() As VynosyDanPrijemPravnickaOsobaType
        Get
            Return Me.vynosyDanPrijemPravnickaOsobaField
        End Get
        Set
            Me.vynosyDanPrijemPravnickaOsobaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyPojisteniSocialni() As VynosyPojisteniSocialniType
        Get
            Return Me.vynosyPojisteniSocialniField
        End Get
        Set
            Me.vynosyPojisteniSocialniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanPridanaHodnota() As VynosyDanPridanaHodnotaType
        Get
            Return Me.vynosyDanPridanaHodnotaField
        End Get
        Set
            Me.vynosyDanPridanaHodnotaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanSpotrebni() As VynosyDanSpotrebniType
        Get
            Return Me.vynosyDanSpotrebniField
        End Get
        Set
            Me.vynosyDanSpotrebniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDaneMajetkove() As VynosyDaneMajetkoveType
        Get
            Return Me.vynosyDaneMajetkoveField
        End Get
        Set
            Me.vynosyDaneMajetkoveField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDaneEnergeticke() As VynosyDaneEnergetickeType
        Get
            Return Me.vynosyDaneEnergetickeField
        End Get
        Set
            Me.vynosyDaneEnergetickeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanSilnicni() As VynosyDanSilnicniType
        Get
            Return Me.vynosyDanSilnicniField
        End Get
        Set
            Me.vynosyDanSilnicniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDanePoplatkyOstatni() As VynosyDanePoplatkyOstatniType
        Get
            Return Me.vynosyDanePoplatkyOstatniField
        End Get
        Set
            Me.vynosyDanePoplatkyOstatniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyTransferySoucet() As VynosyTransferySoucetType
        Get
            Return Me.vynosyTransferySoucetField
        End Get
        Set
            Me.vynosyTransferySoucetField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyTransferyInstituceVladniUstredniVybrane() As VynosyTransferyInstituceVladniUstredniVybraneType
        Get
            Return Me.vynosyTransferyInstituceVladniUstredniVybraneField
        End Get
        Set
            Me.vynosyTransferyInstituceVladniUstredniVybraneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each getter returns its field directly, so reading a property that was never set, or whose
    ''' element was absent from the parsed document, yields Nothing. Code that walks these values
    ''' must test for Nothing before using them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DaneSdileneVynosySoucet() As DaneSdileneVynosySoucetType
        Get
            Return Me.daneSdileneVynosySoucetField
        End Get
        Set
            Me.daneSdileneVynosySoucetField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosySdileneDanePrijemOsobyFyzicke() As VynosySdileneDanePrijemOsobyFyzickeType
        Get
            Return Me.vynosySdileneDanePrijemOsobyFyzickeField
        End Get
        Set
            Me.vynosySdileneDanePrijemOsobyFyzickeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosySdileneDanePrijemOsobyPravnicke() As VynosySdileneDanePrijemOsobyPravnickeType
        Get
            Return Me.vynosySdileneDanePrijemOsobyPravnickeField
        End Get
        Set
            Me.vynosySdileneDanePrijemOsobyPravnickeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosySdileneDanHodnotaPridana() As VynosySdileneDanHodnotaPridanaType
        Get
            Return Me.vynosySdileneDanHodnotaPridanaField
        End Get
        Set
            Me.vynosySdileneDanHodnotaPridanaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosySdileneDaneSpotrebni() As VynosySdileneDaneSpotrebniType
        Get
            Return Me.vynosySdileneDaneSpotrebniField
        End Get
        Set
            Me.vynosySdileneDaneSpotrebniField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDaneMajetkoveSdilene() As VynosyDaneMajetkoveSdileneType
        Get
            Return Me.vynosyDaneMajetkoveSdileneField
        End Get
        Set
            Me.vynosyDaneMajetkoveSdileneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the last element in written order. XmlSerializer normally writes members in
    ''' declaration order when no Order is given, so a property added after this one would be
    ''' emitted after this element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VynosyDaneSdilenePoplatky() As VynosyDaneSdilenePoplatkyType
        Get
            Return Me.vynosyDaneSdilenePoplatkyField
        End Get
        Set
            Me.vynosyDaneSdilenePoplatkyField = value
        End Set
    End Property
End Class
End Namespace
