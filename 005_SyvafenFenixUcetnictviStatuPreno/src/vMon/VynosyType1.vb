' Maps the XML type VynosyType in the VykazZiskuAztratPO schema namespace to and from a CLR object
' for XmlSerializer, as one flat group of optional child elements. Each auto-implemented property
' creates its own hidden backing field, and its XmlElement attribute sets the namespace its
' element is written in, either StatementTypes or AccountTypes. No member computes or checks
' anything, so values pass through unchanged between the caller and the serializer.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.vMon


Namespace vMon

    ''' <summary>
    ''' The CLR name VynosyType1 differs from the XML type name VynosyType. Only TypeName and this
    ''' namespace, VykazZiskuAztratPO, matter to documents. Because no constructor is declared,
    ''' XmlSerializer can use the implicit public parameterless one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VynosyType", [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1")> _
    Public Class VynosyType1


        ''' <summary>
        ''' Auto-implemented properties here behave like the explicit field-backed ones: each starts
        ''' as Nothing or its default until it is set or deserialized. The property name becomes the
        ''' element name in the namespace given by the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosySoucet() As VynosySoucetType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyCinnostSoucet() As VynosyCinnostSoucetType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property TrzbyVyrobky() As TrzbyVyrobkyType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property TrzbySluzby() As TrzbySluzbyType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property TrzbyPronajem() As TrzbyPronajemType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property TrzbyZbozi() As TrzbyZboziType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyVykonyVlastniJine() As VynosyVykonyVlastniJineType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property PokutyUrokySmluvniTrida6() As PokutyUrokySmluvniTrida6Type

        ''' <summary>
        ''' PokutyPenaleJine uses the same CLR type and namespace as the property of the same name
        ''' in NakladyType2. Any change to PokutyPenaleJineType therefore affects both classes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property PokutyPenaleJine() As PokutyPenaleJineType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyPohledavkyVyrazene() As VynosyPohledavkyVyrazeneType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property TrzbyMaterialProdej() As TrzbyMaterialProdejType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyMajetekDlouhodobyNehmotnyProdej() As VynosyMajetekDlouhodobyNehmotnyProdejType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyMajetekDlouhodobyHmotnyProdej() As VynosyMajetekDlouhodobyHmotnyProdejType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyPozemkyProdej() As VynosyPozemkyProdejType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property FondyCerpani() As FondyCerpaniType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyCinnostOstatni() As VynosyCinnostOstatniType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyFinancniSoucet() As VynosyFinancniSoucetType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property TrzbyPapiryCenne() As TrzbyPapiryCenneType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property UrokyTrida6() As UrokyTrida6Type

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property ZiskyKursove() As ZiskyKursoveType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyPreceneni() As VynosyPreceneniType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyFinancniOstatni() As VynosyFinancniOstatniType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyTransferySoucet() As VynosyTransferySoucetType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyTransferyInstituceVladniUstredniVybrane() As VynosyTransferyInstituceVladniUstredniVybraneType

        ''' <summary>
        ''' This property is declared last, so its element is written after all the others whenever
        ''' it is set. Adding a property below it changes the order of elements in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VynosyTransferyInstituceVladniMistniVybrane() As VynosyTransferyInstituceVladniMistniVybraneType
    End Class


End Namespace
