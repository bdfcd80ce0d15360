' Declares the classes that XmlSerializer maps to and from several financial statement documents.
' Three of them sit in the Fin_REF, Fin_SPO and Fin_SPO_RIS namespaces, and five are detail parts
' in the PAP Cast10 to Cast14 namespaces. Every root class holds a header object plus one or two
' row arrays, and each row class holds item numbers, partner records and amounts. Nothing here
' computes or validates. Data enters through property setters or deserialization and leaves
' through serialization, so element names, XML namespaces and property order are the whole
' contract. Option Strict Off permits implicit narrowing and late binding, though the shown
' members only make typed assignments.
Option Strict Off

Imports System.Xml.Serialization

Namespace Inbox

    ''' <summary>
    ''' Root of the Fin_REF statement. AnonymousType:=True makes XmlSerializer treat the class as
    ''' the inline type of an element rather than as a named schema type. Namespace places its child
    ''' elements in the Fin_REF namespace, and child elements in any other namespace are skipped on
    ''' read, leaving their properties Nothing. SerializableAttribute enables runtime serialization
    ''' of the private fields, DebuggerStepThrough makes the debugger skip the accessors, and
    ''' DesignerCategory keeps the class out of the visual designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_REF:v1", AnonymousType:=True)> _
    Public Class VykazFin104OSS

        ''' <summary>
        ''' Stays Nothing until set, and a Nothing header is left out of the written XML entirely
        ''' rather than written as an empty element.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType

        ''' <summary>
        ''' The XmlElementAttribute on the property writes each row as a repeated VykazRadek sibling
        ''' directly under the root, with no wrapper element. An array of three rows gives three
        ''' VykazRadek elements, and a Nothing array writes none.
        ''' </summary>
        Private vykazRadekField() As VykazFin104OSSVykazRadek

        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                ' Returns the same header instance on every call, so edits made through the
                ' returned object change this statement directly.
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")> _
        Public Property VykazRadek() As VykazFin104OSSVykazRadek()
            Get
                ' Hands out the stored array itself, so replacing an element of the returned array
                ' changes this statement's rows without going through the setter.
                Return Me.vykazRadekField
            End Get
            Set(ByVal value As VykazFin104OSSVykazRadek())
                Me.vykazRadekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_REF:v1", AnonymousType:=True)> _
    Public Class VykazFin104OSSVykazRadek

        ''' <summary>
        ''' One Fin_REF row, written as a VykazRadek element. XmlSerializer writes its children in
        ''' the order the properties appear in the class: RadekCislo first, then the six amounts.
        ''' Reordering the properties reorders the elements in the output.
        ''' </summary>
        Private radekCisloField As _radekCisloType

        ''' <summary>
        ''' Each of the six amounts is a FinancniCastkaType reference. Any amount left Nothing is
        ''' omitted from the row when written, so a row with only Zustatek set writes just the row
        ''' number and Zustatek.
        ''' </summary>
        Private stavPocatecniField As FinancniCastkaType

        Private prijmyRFField As FinancniCastkaType

        Private prijmyZapojenoField As FinancniCastkaType

        Private pouzitoField As FinancniCastkaType

        Private snizeniDuvodyJineField As FinancniCastkaType

        ''' <summary>
        ''' Last child of the row in XML order, after SnizeniDuvodyJine.
        ''' </summary>
        Private zustatekField As FinancniCastkaType

        '''<remarks/>
        Public Property RadekCislo() As _radekCisloType
            Get
                Return Me.radekCisloField
            End Get
            Set(ByVal value As _radekCisloType)
                Me.radekCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StavPocatecni() As FinancniCastkaType
            Get
                Return Me.stavPocatecniField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.stavPocatecniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PrijmyRF() As FinancniCastkaType
            Get
                Return Me.prijmyRFField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.prijmyRFField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PrijmyZapojeno() As FinancniCastkaType
            Get
                Return Me.prijmyZapojenoField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.prijmyZapojenoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Pouzito() As FinancniCastkaType
            Get
                Return Me.pouzitoField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.pouzitoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SnizeniDuvodyJine() As FinancniCastkaType
            Get
                Return Me.snizeniDuvodyJineField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.snizeniDuvodyJineField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Zustatek() As FinancniCastkaType
            Get
                Return Me.zustatekField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.zustatekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO:v1", AnonymousType:=True)> _
    Public Class VykazFinSPO

        ''' <summary>
        ''' Root of the Fin_SPO statement. Unlike the Fin_REF root, its two row arrays carry
        ''' XmlArrayItemAttribute, so each becomes a wrapper element named after the property
        ''' (UdajeDoplnujiciI, UdajeDoplnujiciII) that contains VykazRadek items. The two arrays
        ''' hold different row classes because their rows carry different fields, even though every
        ''' item element is named VykazRadek.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType

        ''' <summary>
        ''' IsNullable:=False on the items means a Nothing entry inside this array is skipped when
        ''' writing, instead of being emitted as an xsi:nil VykazRadek.
        ''' </summary>
        Private udajeDoplnujiciIField() As VykazFinSPOVykazRadek

        ''' <summary>
        ''' A Nothing array omits the whole UdajeDoplnujiciII wrapper, while a zero-length array
        ''' writes an empty wrapper element.
        ''' </summary>
        Private udajeDoplnujiciIIField() As VykazFinSPOVykazRadek1

        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)> _
        Public Property UdajeDoplnujiciI() As VykazFinSPOVykazRadek()
            Get
                ' Returns the stored array. To add rows, build a longer array and assign it back
                ' through the setter; resizing a copy of the reference leaves this object
                ' unchanged.
                Return Me.udajeDoplnujiciIField
            End Get
            Set(ByVal value As VykazFinSPOVykazRadek())
                Me.udajeDoplnujiciIField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)> _
        Public Property UdajeDoplnujiciII() As VykazFinSPOVykazRadek1()
            Get
                Return Me.udajeDoplnujiciIIField
            End Get
            Set(ByVal value As VykazFinSPOVykazRadek1())
                Me.udajeDoplnujiciIIField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO:v1", AnonymousType:=True)> _
    Public Class VykazFinSPOVykazRadek

        ''' <summary>
        ''' Row class for the UdajeDoplnujiciI wrapper. Its five members are written in property
        ''' order: PolozkaNazev, Ucet, PolozkaCislo, then the two FinancniCastkaType amounts. Any
        ''' member left Nothing is omitted from the row.
        ''' </summary>
        Private polozkaNazevField As nazevType1

        Private ucetField As prilohaUcetType

        Private polozkaCisloField As prilohaPolozkaCisloType

        ''' <summary>
        ''' Has the same name and type as RozpocetSchvaleny in VykazFinSPOVykazRadek1, but the two
        ''' row classes are unrelated types. A row built for one wrapper therefore cannot be stored
        ''' in the other wrapper's array.
        ''' </summary>
        Private rozpocetSchvalenyField As FinancniCastkaType

        Private skutecnostRokMinulyField As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaNazev() As nazevType1
            Get
                Return Me.polozkaNazevField
            End Get
            Set(ByVal value As nazevType1)
                Me.polozkaNazevField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Ucet() As prilohaUcetType
            Get
                Return Me.ucetField
            End Get
            Set(ByVal value As prilohaUcetType)
                Me.ucetField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaCislo() As prilohaPolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As prilohaPolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SkutecnostRokMinuly() As FinancniCastkaType
            Get
                Return Me.skutecnostRokMinulyField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.skutecnostRokMinulyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO:v1", AnonymousType:=True)> _
    Public Class VykazFinSPOVykazRadek1

        ''' <summary>
        ''' Row class for UdajeDoplnujiciII. It shares the XML element name VykazRadek with
        ''' VykazFinSPOVykazRadek. Only the enclosing wrapper decides which class XmlSerializer
        ''' builds, so a row element moved into the other wrapper would be read against the other
        ''' class's fields, and its unmatched children would be ignored.
        ''' </summary>
        Private udajDoplnujiciField As nazevType1

        ''' <summary>
        ''' Uses prilohaRadekCisloType, which differs from the _radekCisloType of the Fin_REF row
        ''' even though both properties are named RadekCislo.
        ''' </summary>
        Private radekCisloField As prilohaRadekCisloType

        Private rozpocetSchvalenyField As FinancniCastkaType

        Private skutecnostRokMinulyField As FinancniCastkaType

        '''<remarks/>
        Public Property UdajDoplnujici() As nazevType1
            Get
                Return Me.udajDoplnujiciField
            End Get
            Set(ByVal value As nazevType1)
                Me.udajDoplnujiciField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RadekCislo() As prilohaRadekCisloType
            Get
                Return Me.radekCisloField
            End Get
            Set(ByVal value As prilohaRadekCisloType)
                Me.radekCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SkutecnostRokMinuly() As FinancniCastkaType
            Get
                Return Me.skutecnostRokMinulyField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.skutecnostRokMinulyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1", AnonymousType:=True)> _
    Public Class VykazFinSPO3

        ''' <summary>
        ''' Root of the Fin_SPO_RIS statement, laid out like VykazFinSPO with a header and two
        ''' wrapped row arrays, CastI and CastII. It is the only root here with a constructor, so a
        ''' new instance already has a header and two zero-length arrays instead of Nothing.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType

        Private castIField() As VykazFinSPOVykazRadek2

        Private castIIField() As VykazFinSPOVykazRadek3

        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a CastI wrapper holding VykazRadek items of type VykazFinSPOVykazRadek2.
        ''' IsNullable:=False skips Nothing entries instead of writing nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)> _
        Public Property CastI() As VykazFinSPOVykazRadek2()
            Get
                Return Me.castIField
            End Get
            Set(ByVal value As VykazFinSPOVykazRadek2())
                Me.castIField = value
            End Set
        End Property

        ''' <summary>
        ''' Mirrors CastI, but holds VykazFinSPOVykazRadek3 rows. The two row classes differ only in
        ''' the type of PolozkaCislo.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)> _
        Public Property CastII() As VykazFinSPOVykazRadek3()
            Get
                Return Me.castIIField
            End Get
            Set(ByVal value As VykazFinSPOVykazRadek3())
                Me.castIIField = value
            End Set
        End Property

        ''' <summary>
        ''' Runs for instances created in code and also when XmlSerializer creates the object before
        ''' reading. The header default therefore stays in place when the input has no VykazHlavicka
        ''' element.
        ''' </summary>
        Public Sub New()
            Me.VykazHlavicka = New VykazHlavickaType()
            ' An upper bound of -1 makes a zero-length array. Callers can read CastI.Length or
            ' loop over it without a Nothing check, and serializing a new instance writes an empty
            ' CastI wrapper rather than omitting it.
            Me.CastI = New VykazFinSPOVykazRadek2(-1) {}
            ' Same for CastII: length 0, not Nothing, so an empty CastII wrapper is written unless
            ' the caller sets the property to Nothing.
            Me.CastII = New VykazFinSPOVykazRadek3(-1) {}
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1", AnonymousType:=True)> _
    Public Class VykazFinSPOVykazRadek2

        ''' <summary>
        ''' One CastI row: an item number and three amounts. The constructor pre-creates all four
        ''' members, so a freshly added row serializes every element with each member's
        ''' default-constructed content instead of omitting any.
        ''' </summary>
        Private polozkaCisloField As CastIpolozkaCisloType

        Private rozpocetSkutecnostField As FinancniCastkaType

        Private rozpocetSchvalenyField As FinancniCastkaType

        Private rozpocetNavrhField As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As CastIpolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As CastIpolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetSkutecnost() As FinancniCastkaType
            Get
                Return Me.rozpocetSkutecnostField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetSkutecnostField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetNavrh() As FinancniCastkaType
            Get
                Return Me.rozpocetNavrhField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetNavrhField = value
            End Set
        End Property

        ''' <summary>
        ''' The assignment order here has no bearing on the XML. Element order follows the property
        ''' declarations: PolozkaCislo, RozpocetSkutecnost, RozpocetSchvaleny, RozpocetNavrh.
        ''' </summary>
        Public Sub New()
            Me.PolozkaCislo = New CastIpolozkaCisloType()
            ' Each amount gets its own new instance, so no two amounts in a row, or in different
            ' rows, share an object. Changing one never changes another.
            Me.RozpocetNavrh = New FinancniCastkaType()
            Me.RozpocetSchvaleny = New FinancniCastkaType()
            Me.RozpocetSkutecnost = New FinancniCastkaType()
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1", AnonymousType:=True)> _
    Public Class VykazFinSPOVykazRadek3

        ''' <summary>
        ''' CastII row, the same shape as VykazFinSPOVykazRadek2 except that PolozkaCislo is
        ''' CastIIpolozkaCisloType. It follows the same pre-fill pattern in its constructor.
        ''' </summary>
        Private polozkaCisloField As CastIIpolozkaCisloType

        Private rozpocetSkutecnostField As FinancniCastkaType

        Private rozpocetSchvalenyField As FinancniCastkaType

        Private rozpocetNavrhField As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As CastIIpolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As CastIIpolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetSkutecnost() As FinancniCastkaType
            Get
                Return Me.rozpocetSkutecnostField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetSkutecnostField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetNavrh() As FinancniCastkaType
            Get
                Return Me.rozpocetNavrhField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.rozpocetNavrhField = value
            End Set
        End Property

        ''' <summary>
        ''' Each call creates four new objects, so a row added to CastII has no links to earlier
        ''' rows or to CastI rows.
        ''' </summary>
        Public Sub New()
            Me.PolozkaCislo = New CastIIpolozkaCisloType()
            Me.RozpocetNavrh = New FinancniCastkaType()
            Me.RozpocetSchvaleny = New FinancniCastkaType()
            Me.RozpocetSkutecnost = New FinancniCastkaType()
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP10

        ''' <summary>
        ''' Root of PAP part 10. The PAP roots use VykazUcetniHlavickaType for the header, not the
        ''' VykazHlavickaType used by the Fin statements. They list rows as repeated Radek elements
        ''' with no wrapper.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' Starts as Nothing. A Nothing or zero-length array writes no Radek elements.
        ''' </summary>
        Private radekField() As VykazPAPDetailP10Radek

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazUcetniHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Radek")> _
        Public Property Radek() As VykazPAPDetailP10Radek()
            Get
                ' Returns the live array. ReDim Preserve on a variable holding this value creates
                ' a new array that this object never sees, so a resized array must be assigned
                ' back through the setter.
                Return Me.radekField
            End Get
            Set(ByVal value As VykazPAPDetailP10Radek())
                Me.radekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP10Radek

        ''' <summary>
        ''' One part-10 row. Besides the item number and four amounts, it carries one partner record
        ''' under either of two element names, plus up to three contract reference numbers that live
        ''' in a different XML namespace.
        ''' </summary>
        Private polozkaCisloField As Detail10PolozkaCisloType

        ''' <summary>
        ''' Item is an XML choice. Both allowed elements use PartnerRezidentNerezidentType, so the
        ''' type alone cannot tell XmlSerializer which name to write; XmlChoiceIdentifier makes it
        ''' read ItemElementName instead. On read, the serializer sets ItemElementName from the
        ''' element it found. Only one partner per row fits here.
        ''' </summary>
        Private itemField As PartnerRezidentNerezidentType

        ''' <summary>
        ''' Marked XmlIgnore, so it never appears as an element of its own and only carries the
        ''' choice for Item. If Item is set and this is left unset, the partner is written under
        ''' whichever element the enum's default value names.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType

        ''' <summary>
        ''' The three contract-number properties carry the StatementTypes namespace through
        ''' XmlElementAttribute, unlike the rest of the row. An input element with the same local
        ''' name but in the Cast10 namespace is not recognised, and the property stays Nothing.
        ''' </summary>
        Private verejnaZakazkaCisloEvidencniEtrzisteField As VerejnaZakazkaCisloEvidencniEtrzisteType

        Private verejnaZakazkaCisloEvidencniProfilField As VerejnaZakazkaCisloEvidencniProfilType

        Private verejnaZakazkaCisloEvidencniVestnikField As VerejnaZakazkaCisloEvidencniVestnikType

        ''' <summary>
        ''' First of four amount columns, Sloupec01 to Sloupec04. Each is written after the contract
        ''' numbers and omitted when Nothing.
        ''' </summary>
        Private sloupec01Field As FinancniCastkaType

        Private sloupec02Field As FinancniCastkaType

        Private sloupec03Field As FinancniCastkaType

        Private sloupec04Field As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As Detail10PolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As Detail10PolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerAktivaPasiva", GetType(PartnerRezidentNerezidentType)), _
         System.Xml.Serialization.XmlElementAttribute("PartnerTransakce", GetType(PartnerRezidentNerezidentType)), _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")> _
        Public Property Item() As PartnerRezidentNerezidentType
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As PartnerRezidentNerezidentType)
                Me.itemField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set(ByVal value As ItemChoiceType)
                Me.itemElementNameField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaCisloEvidencniEtrziste() As VerejnaZakazkaCisloEvidencniEtrzisteType
            Get
                Return Me.verejnaZakazkaCisloEvidencniEtrzisteField
            End Get
            Set(ByVal value As VerejnaZakazkaCisloEvidencniEtrzisteType)
                Me.verejnaZakazkaCisloEvidencniEtrzisteField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaCisloEvidencniProfil() As VerejnaZakazkaCisloEvidencniProfilType
            Get
                Return Me.verejnaZakazkaCisloEvidencniProfilField
            End Get
            Set(ByVal value As VerejnaZakazkaCisloEvidencniProfilType)
                Me.verejnaZakazkaCisloEvidencniProfilField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaCisloEvidencniVestnik() As VerejnaZakazkaCisloEvidencniVestnikType
            Get
                Return Me.verejnaZakazkaCisloEvidencniVestnikField
            End Get
            Set(ByVal value As VerejnaZakazkaCisloEvidencniVestnikType)
                Me.verejnaZakazkaCisloEvidencniVestnikField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec01() As FinancniCastkaType
            Get
                Return Me.sloupec01Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec01Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec02() As FinancniCastkaType
            Get
                Return Me.sloupec02Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec02Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec03() As FinancniCastkaType
            Get
                Return Me.sloupec03Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec03Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec04() As FinancniCastkaType
            Get
                Return Me.sloupec04Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec04Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP11

        ''' <summary>
        ''' Root of PAP part 11, with the same header-plus-Radek layout as part 10 but its own row
        ''' class and namespace.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private radekField() As VykazPAPDetailP11Radek

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazUcetniHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Radek")> _
        Public Property Radek() As VykazPAPDetailP11Radek()
            Get
                Return Me.radekField
            End Get
            Set(ByVal value As VykazPAPDetailP11Radek())
                Me.radekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP11Radek

        ''' <summary>
        ''' Part-11 row with a single Partner element of a fixed name, so no choice identifier is
        ''' needed here. Its value columns are Sloupec05, Sloupec06 and Sloupec08. Sloupec07 appears
        ''' only in the part-12 and part-13 rows in this file.
        ''' </summary>
        Private polozkaCisloField As Detail11PolozkaCisloType

        ''' <summary>
        ''' Written as a Partner element whenever it is set and omitted when Nothing.
        ''' </summary>
        Private partnerField As PartnerRezidentNerezidentType

        Private sloupec05Field As FinancniCastkaType

        Private sloupec06Field As FinancniCastkaType

        ''' <summary>
        ''' PodilProcentoType rather than an amount, so code that fills the FinancniCastkaType
        ''' columns cannot be pointed at this column unchanged.
        ''' </summary>
        Private sloupec08Field As PodilProcentoType

        '''<remarks/>
        Public Property PolozkaCislo() As Detail11PolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As Detail11PolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Partner() As PartnerRezidentNerezidentType
            Get
                Return Me.partnerField
            End Get
            Set(ByVal value As PartnerRezidentNerezidentType)
                Me.partnerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec05() As FinancniCastkaType
            Get
                Return Me.sloupec05Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec05Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec06() As FinancniCastkaType
            Get
                Return Me.sloupec06Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec06Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec08() As PodilProcentoType
            Get
                Return Me.sloupec08Field
            End Get
            Set(ByVal value As PodilProcentoType)
                Me.sloupec08Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP12

        ''' <summary>
        ''' Root of PAP part 12, the same layout as the other PAP roots, with rows in the Cast12
        ''' namespace.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private radekField() As VykazPAPDetailP12Radek

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazUcetniHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Radek")> _
        Public Property Radek() As VykazPAPDetailP12Radek()
            Get
                Return Me.radekField
            End Get
            Set(ByVal value As VykazPAPDetailP12Radek())
                Me.radekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP12Radek

        ''' <summary>
        ''' Part-12 row: item number, ZmenaTyp, one Partner element and a single amount column,
        ''' Sloupec07, written in that order.
        ''' </summary>
        Private polozkaCisloField As Detail12PolozkaCisloType

        ''' <summary>
        ''' Typed ZmenaTypType, whereas the part-13 row uses ZmenaTypType1, declared in this file
        ''' for the Cast13 namespace. They are distinct .NET types, so a value taken from one part's
        ''' row is not of the other part's property type.
        ''' </summary>
        Private zmenaTypField As ZmenaTypType

        Private partnerField As PartnerRezidentNerezidentType

        Private sloupec07Field As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As Detail12PolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As Detail12PolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZmenaTyp() As ZmenaTypType
            Get
                Return Me.zmenaTypField
            End Get
            Set(ByVal value As ZmenaTypType)
                Me.zmenaTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Partner() As PartnerRezidentNerezidentType
            Get
                Return Me.partnerField
            End Get
            Set(ByVal value As PartnerRezidentNerezidentType)
                Me.partnerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec07() As FinancniCastkaType
            Get
                Return Me.sloupec07Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec07Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP13

        ''' <summary>
        ''' Root of PAP part 13. Its rows are VykazPAPDetailP13Radek, written as repeated Radek
        ''' elements.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private radekField() As VykazPAPDetailP13Radek

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazUcetniHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Radek")> _
        Public Property Radek() As VykazPAPDetailP13Radek()
            Get
                Return Me.radekField
            End Get
            Set(ByVal value As VykazPAPDetailP13Radek())
                Me.radekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP13Radek

        ''' <summary>
        ''' Part-13 row. Unlike part 10, it keeps PartnerAktivaPasiva and PartnerTransakce as two
        ''' separate properties. A row can carry both, either or neither, and each is written only
        ''' when set.
        ''' </summary>
        Private polozkaCisloField As Detail13PolozkaCisloType

        ''' <summary>
        ''' ZmenaTypType1 is declared just below with TypeName ZmenaTypType in the Cast13 namespace
        ''' and adds nothing to IdentifikatorType. The suffix only keeps its .NET name apart from
        ''' the ZmenaTypType used by part 12.
        ''' </summary>
        Private zmenaTypField As ZmenaTypType1

        Private partnerAktivaPasivaField As PartnerRezidentNerezidentType

        Private partnerTransakceField As PartnerRezidentNerezidentType

        ''' <summary>
        ''' The row's only amount column, as in part 12. It is written last and omitted when
        ''' Nothing.
        ''' </summary>
        Private sloupec07Field As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As Detail13PolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As Detail13PolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZmenaTyp() As ZmenaTypType1
            Get
                Return Me.zmenaTypField
            End Get
            Set(ByVal value As ZmenaTypType1)
                Me.zmenaTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PartnerAktivaPasiva() As PartnerRezidentNerezidentType
            Get
                Return Me.partnerAktivaPasivaField
            End Get
            Set(ByVal value As PartnerRezidentNerezidentType)
                Me.partnerAktivaPasivaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PartnerTransakce() As PartnerRezidentNerezidentType
            Get
                Return Me.partnerTransakceField
            End Get
            Set(ByVal value As PartnerRezidentNerezidentType)
                Me.partnerTransakceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Sloupec07() As FinancniCastkaType
            Get
                Return Me.sloupec07Field
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.sloupec07Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ZmenaTypType", Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")> _
    Public Class ZmenaTypType1
        Inherits IdentifikatorType

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1", AnonymousType:=True)> _
    Public Class VykazPAPDetailP14

        ''' <summary>
        ''' Root of PAP part 14, the last root here, with the same header and unwrapped Radek array
        ''' as parts 10 to 13.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' Each VykazPAPDetailP14Radek becomes a Radek element in the Cast14 namespace. A Nothing
        ''' array writes none, and there is no constructor to make it empty instead.
        ''' </summary>
        Private radekField() As VykazPAPDetailP14Radek

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(ByVal value As VykazUcetniHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Radek")> _
        Public Property Radek() As VykazPAPDetailP14Radek()
            Get
                ' Hands back the same array reference that the setter stored, so callers share it
                ' with this object.
                Return Me.radekField
            End Get
            Set(ByVal value As VykazPAPDetailP14Radek())
                Me.radekField = value
            End Set
        End Property
    End Class

End Namespace
