''' <summary>
''' Maps an XML document to objects for XmlSerializer, for both writing and reading, with every
''' class in the urn namespace its attributes declare. GXML is the only class marked as root. It
''' holds one GXMLDavka, which holds sender and recipient blocks, a GXMLDavkaData payload of
''' repeated Ucr records, each with repeated Doklad entries, and repeated Vykazy. Properties are
''' plain get/set with no checks, so only attributes set the shape: unmarked members become child
''' elements, XmlAttribute members become attributes, XmlElement on arrays gives unwrapped repeats,
''' and DatSpecified decides whether Dat is written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0"), _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="urn:gordic:cz:gxml:0:0", IsNullable:=False)> _
Public Class GXML
    ''' <summary>
    ''' Backing fields keep exactly what was set or read; nothing is trimmed, converted or
    ''' validated.
    ''' </summary>
    Private pIDField As String

    Private popisField As String

    Private pokynField As String

    ''' <summary>
    ''' Nothing here means no Davka element is written under the root.
    ''' </summary>
    Private davkaField As GXMLDavka

    ''' <summary>
    ''' Written as a PID child element in the same namespace; a Nothing value leaves the element
    ''' out.
    ''' </summary>
    Public Property PID() As String
        Get
            Return Me.pIDField
        End Get
        Set(ByVal value As String)
            Me.pIDField = value
        End Set
    End Property

    Public Property Popis() As String
        Get
            Return Me.popisField
        End Get
        Set(ByVal value As String)
            Me.popisField = value
        End Set
    End Property

    Public Property Pokyn() As String
        Get
            Return Me.pokynField
        End Get
        Set(ByVal value As String)
            Me.pokynField = value
        End Set
    End Property

    Public Property Davka() As GXMLDavka
        Get
            Return Me.davkaField
        End Get
        Set(ByVal value As GXMLDavka)
            Me.davkaField = value
        End Set
    End Property
End Class

''' <summary>
''' Without a root attribute this class appears only inside a GXML element. AnonymousType maps it to
''' the inline type of the Davka element rather than to a named schema type, and the same holds for
''' every class below. Serializable allows runtime serialization, and DebuggerStepThrough makes the
''' debugger step over the accessors.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0")> _
Public Class GXMLDavka

    Private pIDField As String

    Private popisField As String

    Private pokynField As String

    ''' <summary>
    ''' Dat is a value type and cannot be Nothing, so whether it appears in the XML is tracked
    ''' separately.
    ''' </summary>
    Private datField As Date

    ''' <summary>
    ''' Starts False, so a new GXMLDavka writes no Dat element until this flag is set.
    ''' </summary>
    Private datFieldSpecified As Boolean

    Private zdrojField As String

    Private poradiField As String

    Private verzeField As String

    Private odesilatelField As GXMLDavkaOdesilatel

    Private prijemceField As GXMLDavkaPrijemce

    Private dataField As GXMLDavkaData

    Private vykazyField() As GXMLDavkaVykazy

    Public Property PID() As String
        Get
            Return Me.pIDField
        End Get
        Set(ByVal value As String)
            Me.pIDField = value
        End Set
    End Property

    Public Property Popis() As String
        Get
            Return Me.popisField
        End Get
        Set(ByVal value As String)
            Me.popisField = value
        End Set
    End Property

    Public Property Pokyn() As String
        Get
            Return Me.pokynField
        End Get
        Set(ByVal value As String)
            Me.pokynField = value
        End Set
    End Property

    ''' <summary>
    ''' Setting Dat alone writes nothing while DatSpecified is False; when reading, the serializer
    ''' sets DatSpecified to True if a Dat element was present.
    ''' </summary>
    Public Property Dat() As Date
        Get
            Return Me.datField
        End Get
        Set(ByVal value As Date)
            Me.datField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it with Dat by the name
    ''' Dat plus Specified, so renaming either property breaks the pairing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DatSpecified() As Boolean
        Get
            Return Me.datFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.datFieldSpecified = value
        End Set
    End Property

    Public Property Zdroj() As String
        Get
            Return Me.zdrojField
        End Get
        Set(ByVal value As String)
            Me.zdrojField = value
        End Set
    End Property

    ''' <summary>
    ''' Poradi and Verze are strings, so any text round-trips unchanged and nothing checks its
    ''' format.
    ''' </summary>
    Public Property Poradi() As String
        Get
            Return Me.poradiField
        End Get
        Set(ByVal value As String)
            Me.poradiField = value
        End Set
    End Property

    Public Property Verze() As String
        Get
            Return Me.verzeField
        End Get
        Set(ByVal value As String)
            Me.verzeField = value
        End Set
    End Property

    ''' <summary>
    ''' Sender block. Odesilatel and Prijemce use two separate classes with identical members, so a
    ''' layout change must be made in both if they are to stay alike.
    ''' </summary>
    Public Property Odesilatel() As GXMLDavkaOdesilatel
        Get
            Return Me.odesilatelField
        End Get
        Set(ByVal value As GXMLDavkaOdesilatel)
            Me.odesilatelField = value
        End Set
    End Property

    Public Property Prijemce() As GXMLDavkaPrijemce
        Get
            Return Me.prijemceField
        End Get
        Set(ByVal value As GXMLDavkaPrijemce)
            Me.prijemceField = value
        End Set
    End Property

    Public Property Data() As GXMLDavkaData
        Get
            Return Me.dataField
        End Get
        Set(ByVal value As GXMLDavkaData)
            Me.dataField = value
        End Set
    End Property

    ''' <summary>
    ''' Each array item becomes its own Vykazy element directly under Davka, with no wrapper
    ''' element; a Nothing or empty array writes none, and reading collects every Vykazy element
    ''' into the array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Vykazy")> _
    Public Property Vykazy() As GXMLDavkaVykazy()
        Get
            Return Me.vykazyField
        End Get
        Set(ByVal value As GXMLDavkaVykazy())
            Me.vykazyField = value
        End Set
    End Property
End Class

''' <summary>
''' Four string child elements, each left out when its property is Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0")> _
Public Class GXMLDavkaOdesilatel

    Private icField As String

    Private uRLField As String

    Private emailField As String

    Private refField As String

    Public Property IC() As String
        Get
            Return Me.icField
        End Get
        Set(ByVal value As String)
            Me.icField = value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set(ByVal value As String)
            Me.uRLField = value
        End Set
    End Property

    ''' <summary>
    ''' The XML element is named e-mail, which no VB identifier can spell, so the attribute supplies
    ''' the name while the property stays email.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("e-mail")> _
    Public Property email() As String
        Get
            Return Me.emailField
        End Get
        Set(ByVal value As String)
            Me.emailField = value
        End Set
    End Property

    Public Property Ref() As String
        Get
            Return Me.refField
        End Get
        Set(ByVal value As String)
            Me.refField = value
        End Set
    End Property
End Class

''' <summary>
''' Same four members and mappings as GXMLDavkaOdesilatel, used for the Prijemce element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0")> _
Public Class GXMLDavkaPrijemce

    Private icField As String

    Private uRLField As String

    Private emailField As String

    Private refField As String

    Public Property IC() As String
        Get
            Return Me.icField
        End Get
        Set(ByVal value As String)
            Me.icField = value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set(ByVal value As String)
            Me.uRLField = value
        End Set
    End Property

    ''' <summary>
    ''' Same e-mail element mapping as in the sender block; the two must change together.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("e-mail")> _
    Public Property email() As String
        Get
            Return Me.emailField
        End Get
        Set(ByVal value As String)
            Me.emailField = value
        End Set
    End Property

    Public Property Ref() As String
        Get
            Return Me.refField
        End Get
        Set(ByVal value As String)
            Me.refField = value
        End Set
    End Property
End Class

''' <summary>
''' Payload block with two repeated record lists and one binary field.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0")> _
Public Class GXMLDavkaData

    Private ucrField() As GXMLDavkaDataUcr

    Private limBUField() As GXMLDavkaDataLimBU

    Private kxxField() As Byte

    ''' <summary>
    ''' Each Ucr item is written as a sibling Ucr element inside Data, in array order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Ucr")> _
    Public Property Ucr() As GXMLDavkaDataUcr()
        Get
            Return Me.ucrField
        End Get
        Set(ByVal value As GXMLDavkaDataUcr())
            Me.ucrField = value
        End Set
    End Property

    ''' <summary>
    ''' LimBU items repeat the same way, directly inside Data with no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LimBU")> _
    Public Property LimBU() As GXMLDavkaDataLimBU()
        Get
            Return Me.limBUField
        End Get
        Set(ByVal value As GXMLDavkaDataLimBU())
            Me.limBUField = value
        End Set
    End Property

    ''' <summary>
    ''' The bytes are written as base64 text inside a Kxx element and decoded back to bytes on
    ''' reading; for example, bytes 1, 2, 3 become AQID, and Nothing leaves the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public Property Kxx() As Byte()
        Get
            Return Me.kxxField
        End Get
        Set(ByVal value As Byte())
            Me.kxxField = value
        End Set
    End Property
End Class

''' <summary>
''' One Ucr record. IC, UCS, Rok and the repeated Doklad entries are child elements, and every other
''' property is an XML attribute on the Ucr element itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0")> _
Public Class GXMLDavkaDataUcr

    Private icField As String

    Private uCSField As String

    Private rokField As String

    Private dokladField() As GXMLDavkaDataUcrDoklad

    Private vstField As String

    Private pirField As String

    Private tabField As String

    Private rIdField As String

    Private ueaField As String

    Private uebField As String

    Private uecField As String

    Private uedField As String

    Private ueeField As String

    Private uefField As String

    Private uegField As String

    Private uehField As String

    Private ueiField As String

    Private uejField As String

    Private te0Field As String

    Private te1Field As String

    Private te2Field As String

    Private te3Field As String

    Private te4Field As String

    Public Property IC() As String
        Get
            Return Me.icField
        End Get
        Set(ByVal value As String)
            Me.icField = value
        End Set
    End Property

    Public Property UCS() As String
        Get
            Return Me.uCSField
        End Get
        Set(ByVal value As String)
            Me.uCSField = value
        End Set
    End Property

    Public Property Rok() As String
        Get
            Return Me.rokField
        End Get
        Set(ByVal value As String)
            Me.rokField = value
        End Set
    End Property

    ''' <summary>
    ''' Doklad items repeat directly inside Ucr with no wrapper; Nothing writes no Doklad element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Doklad")> _
    Public Property Doklad() As GXMLDavkaDataUcrDoklad()
        Get
            Return Me.dokladField
        End Get
        Set(ByVal value As GXMLDavkaDataUcrDoklad())
            Me.dokladField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as an attribute named Vst on the Ucr element. A Nothing string leaves the attribute
    ''' out, while an empty string writes it with an empty value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Vst() As String
        Get
            Return Me.vstField
        End Get
        Set(ByVal value As String)
            Me.vstField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Pir() As String
        Get
            Return Me.pirField
        End Get
        Set(ByVal value As String)
            Me.pirField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tab() As String
        Get
            Return Me.tabField
        End Get
        Set(ByVal value As String)
            Me.tabField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property RId() As String
        Get
            Return Me.rIdField
        End Get
        Set(ByVal value As String)
            Me.rIdField = value
        End Set
    End Property

    ''' <summary>
    ''' uea through uej and te0 through te4 follow the same attribute mapping. XML names are
    ''' case-sensitive, so on reading, an attribute whose name differs from the property in case is
    ''' not picked up.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uea() As String
        Get
            Return Me.ueaField
        End Get
        Set(ByVal value As String)
            Me.ueaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ueb() As String
        Get
            Return Me.uebField
        End Get
        Set(ByVal value As String)
            Me.uebField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uec() As String
        Get
            Return Me.uecField
        End Get
        Set(ByVal value As String)
            Me.uecField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ued() As String
        Get
            Return Me.uedField
        End Get
        Set(ByVal value As String)
            Me.uedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uee() As String
        Get
            Return Me.ueeField
        End Get
        Set(ByVal value As String)
            Me.ueeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uef() As String
        Get
            Return Me.uefField
        End Get
        Set(ByVal value As String)
            Me.uefField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ueg() As String
        Get
            Return Me.uegField
        End Get
        Set(ByVal value As String)
            Me.uegField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ueh() As String
        Get
            Return Me.uehField
        End Get
        Set(ByVal value As String)
            Me.uehField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uei() As String
        Get
            Return Me.ueiField
        End Get
        Set(ByVal value As String)
            Me.ueiField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uej() As String
        Get
            Return Me.uejField
        End Get
        Set(ByVal value As String)
            Me.uejField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property te0() As String
        Get
            Return Me.te0Field
        End Get
        Set(ByVal value As String)
            Me.te0Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property te1() As String
        Get
            Return Me.te1Field
        End Get
        Set(ByVal value As String)
            Me.te1Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property te2() As String
        Get
            Return Me.te2Field
        End Get
        Set(ByVal value As String)
            Me.te2Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property te3() As String
        Get
            Return Me.te3Field
        End Get
        Set(ByVal value As String)
            Me.te3Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property te4() As String
        Get
            Return Me.te4Field
        End Get
        Set(ByVal value As String)
            Me.te4Field = value
        End Set
    End Property
End Class

''' <summary>
''' One Doklad entry with eight scalar child elements and four repeated element lists.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:gordic:cz:gxml:0:0")> _
Public Class GXMLDavkaDataUcrDoklad

    Private pIDField As String

    Private cisloField As String

    Private uUSField As String

    Private mesicField As String

    Private denField As String

    Private druhField As String

    ''' <summary>
    ''' Unlike GXMLDavka.Dat, this date has no Specified flag, so it is always written; an unset
    ''' value goes out as the default Date, 1 January of year 1.
    ''' </summary>
    Private datField As Date

    Private refField As String

    Private popisField() As GXMLDavkaDataUcrDokladPopis

    Private prvotnidokladField() As GXMLDavkaDataUcrDokladPrvotnidoklad

    Private klicField() As GXMLDavkaDataUcrDokladKlic

    Private zapisField() As GXMLDavkaDataUcrDokladZapis

    Public Property PID() As String
        Get
            Return Me.pIDField
        End Get
        Set(ByVal value As String)
            Me.pIDField = value
        End Set
    End Property

    Public Property Cislo() As String
        Get
            Return Me.cisloField
        End Get
        Set(ByVal value As String)
            Me.cisloField = value
        End Set
    End Property

    Public Property UUS() As String
        Get
            Return Me.uUSField
        End Get
        Set(ByVal value As String)
            Me.uUSField = value
        End Set
    End Property

    ''' <summary>
    ''' Mesic and Den are strings, so leading zeros or any other text survive a round trip exactly
    ''' as written.
    ''' </summary>
    Public Property Mesic() As String
        Get
            Return Me.mesicField
        End Get
        Set(ByVal value As String)
            Me.mesicField = value
        End Set
    End Property

    Public Property Den() As String
        Get
            Return Me.denField
        End Get
        Set(ByVal value As String)
            Me.denField = value
        End Set
    End Property

    Public Property Druh() As String
        Get
            Return Me.druhField
        End Get
        Set(ByVal value As String)
            Me.druhField = value
        End Set
    End Property

    Public Property Dat() As Date
        Get
            Return Me.datField
        End Get
        Set(ByVal value As Date)
            Me.datField = value
        End Set
    End Property

    Public Property Ref() As String
        Get
            Return Me.refField
        End Get
        Set(ByVal value As String)
            Me.refField = value
        End Set
    End Property

    ''' <summary>
    ''' Here Popis is an array written as repeated Popis elements, unlike the single string Popis on
    ''' GXML and GXMLDavka.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Popis")> _
    Public Property Popis() As GXMLDavkaDataUcrDokladPopis()
        Get
            Return Me.popisField
        End Get
        Set(ByVal value As GXMLDavkaDataUcrDokladPopis())
            Me.popisField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Prvotnidoklad")> _
    Public Property Prvotnidoklad() As GXMLDavkaDataUcrDokladPrvotnidoklad()
        Get
            Return Me.prvotnidokladField
        End Get
        Set(ByVal value As GXMLDavkaDataUcrDokladPrvotnidoklad())
            Me.prvotnidokladField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Klic")> _
    Public Property Klic() As GXMLDavkaDataUcrDokladKlic()
        Get
            Return Me.klicField
        End Get
        Set(ByVal value As GXMLDavkaDataUcrDokladKlic())
            Me.klicField = value
        End Set
    End Property

    ''' <summary>
    ''' Zapis items repeat directly inside Doklad with no wrapper element, and a Nothing array
    ''' writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Zapis")> _
    Public Property Zapis() As GXMLDavkaDataUcrDokladZapis()
        Get
            Return Me.zapisField
        End Get
        Set(ByVal value As GXMLDavkaDataUcrDokladZapis())
            Me.zapisField = value
        End Set
    End Property
End Class
