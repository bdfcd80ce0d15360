' Defines the XML data shapes exchanged with a SOAP web service in the Risre schema namespace.
' They cover four exchanges: queries for budget state, queries for budget drawing state, batch
' status lookups, and batches of actuals re-postings with their per-item results. Every class only
' holds private fields behind plain get/set properties, and no logic runs inside them;
' XmlSerializer reads the attributes to decide element names, repeated elements and attributes.
' Request classes carry an external batch id, one or two dates and repeated filter lists. Response
' classes pair a date and timestamp with repeated result rows and a ZpracovaniHlaseniType report.
' The batch classes wrap each payload or result in a numbered item.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class UrovenSoucetVyberType

        ''' <summary>
        ''' Backing array for Items. Its order is the order in which the choice elements appear in
        ''' the XML. It starts as Nothing, and XmlSerializer writes no child elements for a Nothing
        ''' array.
        ''' </summary>
        Private itemsField() As Object

        ''' <summary>
        ''' Two XmlElement attributes with types make this a choice: XmlSerializer writes each entry
        ''' as KorunaIdentifikaceVyber or RezervaceVyber according to its runtime type, and on
        ''' reading uses the element name to decide which class to create. An entry of any other
        ''' type cannot be mapped and makes serialization throw. Both kinds may be mixed in one
        ''' array, and the array carries no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("KorunaIdentifikaceVyber", GetType(KorunaIdentifikaceVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVyber", GetType(RezervaceVyber))>  _
        Public Property Items() As Object()
            Get
                ' Returns the stored array reference itself, so changing an element through the
                ' returned array changes this object too.
                Return Me.itemsField
            End Get
            Set
                ' Keeps the caller's array reference without copying it. Reallocating the caller's
                ' variable afterwards does not affect this object, but writing into the same array
                ' does.
                Me.itemsField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavPozadavekType

        ''' <summary>
        ''' DavkaIdExterni is the first request field. It has the same type and name as in
        ''' RozpocetCerpaniStavPozadavekType and RozpocetStavPozadavekType, so a single
        ''' DavkaIdExterniType value can be reused across these requests.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType

        ''' <summary>
        ''' StavDatumOd and StavDatum are independent DatumType1 values. Nothing in this class
        ''' compares them, so any ordering between the two dates is left to the caller or the
        ''' service.
        ''' </summary>
        Private stavDatumOdField As DatumType1

        Private stavDatumField As DatumType1

        ''' <summary>
        ''' A single MistoFinancniType, unlike the repeated MistoFinancniVyber filters in the other
        ''' request classes. A request built from this class can therefore name at most one value
        ''' here.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType

        ''' <summary>
        ''' Typed Object because the schema offers a choice of two element kinds. The only values
        ''' that serialize are a UrovenDetailniVyberType or a UrovenSoucetVyberType instance, and
        ''' Nothing, which omits the element.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' Like the other reference-typed properties without an XmlElement attribute, this maps to
        ''' an element named after the property. XmlSerializer omits that element when the value is
        ''' Nothing.
        ''' </summary>
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property

        Public Property StavDatumOd() As DatumType1
            Get
                Return Me.stavDatumOdField
            End Get
            Set
                Me.stavDatumOdField = value
            End Set
        End Property

        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property

        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property

        ''' <summary>
        ''' The runtime type of Item picks the element name. For example, a UrovenSoucetVyberType
        ''' instance is written as UrovenSoucetVyber and carries its own Items choice array. When
        ''' reading, whichever of the two elements is present decides the class placed here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UrovenDetailniVyber", GetType(UrovenDetailniVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("UrovenSoucetVyber", GetType(UrovenSoucetVyberType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavType

        ''' <summary>
        ''' One result row of the drawing state report. The fields from MistoFinancni to ZnakUcelovy
        ''' hold one value each to describe the row, and Castka holds a repeated list of amounts for
        ''' that combination.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType

        Private zdrojField As ZdrojType

        Private paragrafField As ParagrafType

        Private polozkaRozpoctovaField As PolozkaRozpoctovaType

        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType

        ''' <summary>
        ''' The field type here is EdsSmvsAkce1Type, while the matching filter in the request class
        ''' is EdsSmvsAkceVyberType. A value read from a response cannot be placed directly into a
        ''' request filter without building the filter type.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type

        Private ucelField As Ucel1Type

        Private jednotkaZaznamovaField As JednotkaZaznamova1Type

        Private jednotkaUzemniField As JednotkaUzemni1Type

        ''' <summary>
        ''' JednotkaZaznamova, JednotkaUzemni and ZnakUcelovy appear in this row class but not in
        ''' RozpocetStavType. They match the three filters that only
        ''' RozpocetCerpaniStavPozadavekType offers.
        ''' </summary>
        Private znakUcelovyField As ZnakUcelovy1Type

        ''' <summary>
        ''' Amounts for the row, each a HodnotaTypCastkaType. A row read from XML with no Castka
        ''' elements leaves this field without entries, so callers should test it before indexing.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType

        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property

        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property

        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property

        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property

        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property

        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property

        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property

        Public Property JednotkaZaznamova() As JednotkaZaznamova1Type
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property

        Public Property JednotkaUzemni() As JednotkaUzemni1Type
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property

        Public Property ZnakUcelovy() As ZnakUcelovy1Type
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property

        ''' <summary>
        ''' An array with a plain XmlElement attribute is written as a run of sibling Castka
        ''' elements inside the row, with no enclosing list element. For example, an array of three
        ''' items produces three consecutive Castka elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavOdpovedType

        ''' <summary>
        ''' StavDatum carries the date of the report, and SestavaDatumCas carries a date and time
        ''' using the separate DatumCasType1 type. RozpocetStavOdpovedType uses the same pair of
        ''' fields.
        ''' </summary>
        Private stavDatumField As DatumType1

        Private sestavaDatumCasField As DatumCasType1

        ''' <summary>
        ''' The result rows. Its default value is Nothing, and XmlSerializer creates it only from
        ''' rows present in the XML, so code reading the response should allow for Nothing as well
        ''' as an empty result.
        ''' </summary>
        Private rozpocetCerpaniStavField() As RozpocetCerpaniStavType

        ''' <summary>
        ''' The processing report attached to the response. The same ZpracovaniHlaseniType field
        ''' appears in every response class here, so one routine can inspect the outcome of any of
        ''' these calls.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property

        Public Property SestavaDatumCas() As DatumCasType1
            Get
                Return Me.sestavaDatumCasField
            End Get
            Set
                Me.sestavaDatumCasField = value
            End Set
        End Property

        ''' <summary>
        ''' Each RozpocetCerpaniStavType in the array becomes one RozpocetCerpaniStav element
        ''' directly under the response, and the rows are kept in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStav")>  _
        Public Property RozpocetCerpaniStav() As RozpocetCerpaniStavType()
            Get
                Return Me.rozpocetCerpaniStavField
            End Get
            Set
                ' Replaces the whole row array at once. Adding a row means building a new array,
                ' because VB arrays do not grow in place.
                Me.rozpocetCerpaniStavField = value
            End Set
        End Property

        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavPozadavekType

        ''' <summary>
        ''' The request for drawing state. It has a batch id, two dates and nine filter arrays, one
        ''' for each dimension column of RozpocetCerpaniStavType.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType

        Private stavDatumOdField As DatumType1

        Private stavDatumField As DatumType1

        ''' <summary>
        ''' Each filter array starts as Nothing, which writes no elements for that filter. The
        ''' service receives only the filters that were filled in; what an absent filter means is
        ''' decided by the service.
        ''' </summary>
        Private mistoFinancniVyberField() As MistoFinancniVyberType

        Private zdrojVyberField() As ZdrojVyberType

        Private paragrafVyberField() As ParagrafVyberType

        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType

        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType

        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType

        Private ucelVyberField() As UcelVyberType

        Private jednotkaZaznamovaVyberField() As JednotkaZaznamovaVyberType

        Private jednotkaUzemniVyberField() As JednotkaUzemniVyberType

        ''' <summary>
        ''' The three filters from JednotkaZaznamovaVyber to ZnakUcelovyVyber exist only in this
        ''' request. RozpocetStavPozadavekType stops at UcelVyber and also has no StavDatumOd.
        ''' </summary>
        Private znakUcelovyVyberField() As ZnakUcelovyVyberType

        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property

        Public Property StavDatumOd() As DatumType1
            Get
                Return Me.stavDatumOdField
            End Get
            Set
                Me.stavDatumOdField = value
            End Set
        End Property

        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property

        ''' <summary>
        ''' Every filter property follows the same mapping: an array of N items becomes N sibling
        ''' elements named after the property. For example, two MistoFinancniVyberType entries give
        ''' two MistoFinancniVyber elements and no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                Return Me.mistoFinancniVyberField
            End Get
            Set
                ' Assigning Nothing removes this filter from the request. An empty array also
                ' writes no elements.
                Me.mistoFinancniVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("UcelVyber")>  _
        Public Property UcelVyber() As UcelVyberType()
            Get
                Return Me.ucelVyberField
            End Get
            Set
                Me.ucelVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("JednotkaZaznamovaVyber")>  _
        Public Property JednotkaZaznamovaVyber() As JednotkaZaznamovaVyberType()
            Get
                Return Me.jednotkaZaznamovaVyberField
            End Get
            Set
                Me.jednotkaZaznamovaVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("JednotkaUzemniVyber")>  _
        Public Property JednotkaUzemniVyber() As JednotkaUzemniVyberType()
            Get
                Return Me.jednotkaUzemniVyberField
            End Get
            Set
                Me.jednotkaUzemniVyberField = value
            End Set
        End Property

        ''' <summary>
        ''' The last filter declared. The filters are written in declaration order, which keeps the
        ''' elements in the same order as the fields above.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ZnakUcelovyVyber")>  _
        Public Property ZnakUcelovyVyber() As ZnakUcelovyVyberType()
            Get
                Return Me.znakUcelovyVyberField
            End Get
            Set
                Me.znakUcelovyVyberField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavStavType

        ''' <summary>
        ''' One state entry of a budget row. It combines an OperaceTypType, a RozpocetStatusType and
        ''' a repeated list of RozpocetDruhCastkaType amounts.
        ''' </summary>
        Private operaceTypField As OperaceTypType

        Private rozpocetStatusField As RozpocetStatusType

        ''' <summary>
        ''' The amount type here is RozpocetDruhCastkaType, not the HodnotaTypCastkaType used in
        ''' drawing rows, so code that handles amounts cannot treat the two Castka arrays as one
        ''' type.
        ''' </summary>
        Private castkaField() As RozpocetDruhCastkaType

        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property

        Public Property RozpocetStatus() As RozpocetStatusType
            Get
                Return Me.rozpocetStatusField
            End Get
            Set
                Me.rozpocetStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as sibling Castka elements inside one Stav element. Each RozpocetStavStavType
        ''' keeps its own separate array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As RozpocetDruhCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavType

        ''' <summary>
        ''' A budget state row. The first seven fields are dimension values shared with
        ''' RozpocetCerpaniStavType, followed by three single CastkaType amounts and a repeated Stav
        ''' list.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType

        Private zdrojField As ZdrojType

        Private paragrafField As ParagrafType

        Private polozkaRozpoctovaField As PolozkaRozpoctovaType

        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType

        Private edsSmvsAkceField As EdsSmvsAkce1Type

        Private ucelField As Ucel1Type

        ''' <summary>
        ''' RozpocetSchvaleny, RozpocetKonecny and RozpocetPoZmenach are separate CastkaType fields.
        ''' Each is omitted from the XML when it is Nothing, and this class does not derive any one
        ''' of them from the others.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType

        Private rozpocetKonecnyField As CastkaType

        Private rozpocetPoZmenachField As CastkaType

        ''' <summary>
        ''' Nested RozpocetStavStavType entries. Unlike drawing rows, amounts here are grouped under
        ''' Stav elements instead of listed directly as Castka.
        ''' </summary>
        Private stavField() As RozpocetStavStavType

        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property

        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property

        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property

        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property

        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property

        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property

        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property

        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property

        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes a Stav element inside the RozpocetStav row. Array order is
        ''' kept.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Stav")>  _
        Public Property Stav() As RozpocetStavStavType()
            Get
                Return Me.stavField
            End Get
            Set
                Me.stavField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavOdpovedType

        ''' <summary>
        ''' The budget state response has the same shape as RozpocetCerpaniStavOdpovedType. Only the
        ''' row type and the name of the repeated element differ.
        ''' </summary>
        Private stavDatumField As DatumType1

        Private sestavaDatumCasField As DatumCasType1

        ''' <summary>
        ''' Rows returned for the budget state query. They are written as repeated RozpocetStav
        ''' elements, and a response with no rows leaves this field without entries.
        ''' </summary>
        Private rozpocetStavField() As RozpocetStavType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property

        Public Property SestavaDatumCas() As DatumCasType1
            Get
                Return Me.sestavaDatumCasField
            End Get
            Set
                Me.sestavaDatumCasField = value
            End Set
        End Property

        ''' <summary>
        ''' An unwrapped array: each RozpocetStavType is written directly as one RozpocetStav
        ''' element under the response.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RozpocetStav")>  _
        Public Property RozpocetStav() As RozpocetStavType()
            Get
                Return Me.rozpocetStavField
            End Get
            Set
                Me.rozpocetStavField = value
            End Set
        End Property

        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavPozadavekType

        ''' <summary>
        ''' The budget state request has a single StavDatum and seven filter arrays, matching the
        ''' seven dimension columns of RozpocetStavType.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType

        ''' <summary>
        ''' Only one date exists here, so the StavDatumOd and StavDatum pair of the other two
        ''' request classes cannot be expressed with this class.
        ''' </summary>
        Private stavDatumField As DatumType1

        Private mistoFinancniVyberField() As MistoFinancniVyberType

        Private zdrojVyberField() As ZdrojVyberType

        Private paragrafVyberField() As ParagrafVyberType

        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType

        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType

        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType

        Private ucelVyberField() As UcelVyberType

        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property

        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property

        ''' <summary>
        ''' Same mapping as the drawing request: one MistoFinancniVyber element per array entry, and
        ''' none when the array is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property

        ''' <summary>
        ''' The final filter of this request. UcelVyberType is shared with
        ''' RozpocetCerpaniStavPozadavekType, so one filter array can be assigned to both requests.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UcelVyber")>  _
        Public Property UcelVyber() As UcelVyberType()
            Get
                Return Me.ucelVyberField
            End Get
            Set
                Me.ucelVyberField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaZpracovaniStavType

        ''' <summary>
        ''' The batch identifier has type IdentifikatorGUIDType, which derives from
        ''' IdentifikatorType and lives in the Types schema namespace instead of the main one.
        ''' </summary>
        Private davkaIdZpracovaniField As IdentifikatorGUIDType

        ''' <summary>
        ''' The batch status as a DavkaZpracovaniStatusType value.
        ''' </summary>
        Private davkaStatusField As DavkaZpracovaniStatusType

        ''' <summary>
        ''' A date and time stored in DatumCasType1. It is held exactly as received, and this class
        ''' does no arithmetic or comparison with it.
        ''' </summary>
        Private zpracovaniUkonceniPredpokladaneDatumCasField As DatumCasType1

        ''' <summary>
        ''' The IdentifikatorGUIDType object read here can be assigned to DavkaDotazType.Item as it
        ''' is. It will then be written as the DavkaIdZpracovani element of a follow-up query.
        ''' </summary>
        Public Property DavkaIdZpracovani() As IdentifikatorGUIDType
            Get
                Return Me.davkaIdZpracovaniField
            End Get
            Set
                Me.davkaIdZpracovaniField = value
            End Set
        End Property

        Public Property DavkaStatus() As DavkaZpracovaniStatusType
            Get
                Return Me.davkaStatusField
            End Get
            Set
                Me.davkaStatusField = value
            End Set
        End Property

        Public Property ZpracovaniUkonceniPredpokladaneDatumCas() As DatumCasType1
            Get
                Return Me.zpracovaniUkonceniPredpokladaneDatumCasField
            End Get
            Set
                Me.zpracovaniUkonceniPredpokladaneDatumCasField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Partial Public Class IdentifikatorGUIDType
        Inherits IdentifikatorType
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaOdpovedType

        ''' <summary>
        ''' The response to a batch call: one DavkaZpracovaniStavType with the batch id and status,
        ''' plus the ZpracovaniHlaseniType report shared by all responses.
        ''' </summary>
        Private stavField As DavkaZpracovaniStavType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        Public Property Stav() As DavkaZpracovaniStavType
            Get
                Return Me.stavField
            End Get
            Set
                Me.stavField = value
            End Set
        End Property

        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaDotazType

        ''' <summary>
        ''' Holds the key that identifies the batch in a query. Only a DavkaIdExterniType or an
        ''' IdentifikatorGUIDType instance can be written, and exactly one of them at a time,
        ''' because it is a single Object.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' A PriznakType flag sent next to the batch key. It is omitted from the XML when left as
        ''' Nothing.
        ''' </summary>
        Private seznamZpravPredaniOkamzitePriznakField As PriznakType

        ''' <summary>
        ''' The runtime type chooses the element. A DavkaIdExterniType becomes DavkaIdExterni, and
        ''' an IdentifikatorGUIDType becomes DavkaIdZpracovani. When reading, the element found
        ''' decides which of the two objects is created, so callers check the type with TypeOf
        ''' before casting.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DavkaIdExterni", GetType(DavkaIdExterniType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaIdZpracovani", GetType(IdentifikatorGUIDType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                ' Assigning an object of any other type is accepted here, because the property is
                ' Object, but fails later when the request is serialized.
                Me.itemField = value
            End Set
        End Property

        Public Property SeznamZpravPredaniOkamzitePriznak() As PriznakType
            Get
                Return Me.seznamZpravPredaniOkamzitePriznakField
            End Get
            Set
                Me.seznamZpravPredaniOkamzitePriznakField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPreuctovaniSkutecnostiVysledekType

        ''' <summary>
        ''' The result list for a re-posting batch. Each entry wraps one per-item result together
        ''' with its Cislo number.
        ''' </summary>
        Private polozkaField() As DavkaPolozkaPreuctovaniSkutecnostiVysledekType

        ''' <summary>
        ''' Written as repeated Polozka elements without a wrapper. Array order does not have to
        ''' match Cislo order, so match items by Cislo, not by index.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaPolozkaPreuctovaniSkutecnostiVysledekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPolozkaPreuctovaniSkutecnostiVysledekType

        ''' <summary>
        ''' The result for one item: a PreuctovaniSkutecnostiOdpovedType with the identification of
        ''' the created document and the processing report.
        ''' </summary>
        Private preuctovaniSkutecnostiVysledekField As PreuctovaniSkutecnostiOdpovedType

        ''' <summary>
        ''' The item number, held as text.
        ''' </summary>
        Private cisloField As String

        Public Property PreuctovaniSkutecnostiVysledek() As PreuctovaniSkutecnostiOdpovedType
            Get
                Return Me.preuctovaniSkutecnostiVysledekField
            End Get
            Set
                Me.preuctovaniSkutecnostiVysledekField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an XML attribute on the Polozka element, not as a child element, with the
        ''' schema type positiveInteger. For example, Cislo "3" gives Cislo="3" on the element. This
        ''' class does no numeric checking of its own.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiOdpovedType

        ''' <summary>
        ''' PreuctovaniSkutecnostiIdentifikace and ZpracovaniVysledek are independent fields. Either
        ''' one can be Nothing after reading, so test each before using it.
        ''' </summary>
        Private preuctovaniSkutecnostiIdentifikaceField As PreuctovaniSkutecnostiIdentifikaceType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        Public Property PreuctovaniSkutecnostiIdentifikace() As PreuctovaniSkutecnostiIdentifikaceType
            Get
                Return Me.preuctovaniSkutecnostiIdentifikaceField
            End Get
            Set
                Me.preuctovaniSkutecnostiIdentifikaceField = value
            End Set
        End Property

        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiIdentifikaceType

        ''' <summary>
        ''' The only field of the identification: the document number as a
        ''' PreuctovaniSkutecnostiDokladCisloType.
        ''' </summary>
        Private dokladCisloField As PreuctovaniSkutecnostiDokladCisloType

        Public Property DokladCislo() As PreuctovaniSkutecnostiDokladCisloType
            Get
                Return Me.dokladCisloField
            End Get
            Set
                Me.dokladCisloField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPolozkaPreuctovaniSkutecnostiType

        ''' <summary>
        ''' The request-side item wrapper. It carries one PreuctovaniSkutecnostiType payload and the
        ''' same kind of Cislo attribute as DavkaPolozkaPreuctovaniSkutecnostiVysledekType, so a
        ''' result can be paired with its request item by equal Cislo text.
        ''' </summary>
        Private preuctovaniSkutecnostiField As PreuctovaniSkutecnostiType

        ''' <summary>
        ''' Text of the Cislo attribute. Callers choose the numbers, because nothing in this class
        ''' assigns or checks them.
        ''' </summary>
        Private cisloField As String

        Public Property PreuctovaniSkutecnosti() As PreuctovaniSkutecnostiType
            Get
                Return Me.preuctovaniSkutecnostiField
            End Get
            Set
                Me.preuctovaniSkutecnostiField = value
            End Set
        End Property

        ''' <summary>
        ''' An XML attribute of schema type positiveInteger stored in a String. Each wrapper in one
        ''' batch needs its own number if results are to be matched back by Cislo.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiType

        ''' <summary>
        ''' One re-posting record: the Druh kind, an external identifier, a Poznamka1Type note, two
        ''' dates and a repeated list of items.
        ''' </summary>
        Private druhField As PreuctovaniSkutecnostiDruhType

        Private identifikatorExterniField As PreuctovaniSkutecnostiIdentifikatorExterniType

        Private poznamkaField As Poznamka1Type

        ''' <summary>
        ''' DatumOd and Datum use the same DatumType1 as the state requests. This class does not
        ''' check how the two dates relate.
        ''' </summary>
        Private datumOdField As DatumType1

        Private datumField As DatumType1

        ''' <summary>
        ''' Items of the re-posting, each a PreuctovaniSkutecnostiPolozkaType. This class does not
        ''' check how many items there are or whether any are present.
        ''' </summary>
        Private polozkaField() As PreuctovaniSkutecnostiPolozkaType

        Public Property Druh() As PreuctovaniSkutecnostiDruhType
            Get
                Return Me.druhField
            End Get
            Set
                Me.druhField = value
            End Set
        End Property

        Public Property IdentifikatorExterni() As PreuctovaniSkutecnostiIdentifikatorExterniType
            Get
                Return Me.identifikatorExterniField
            End Get
            Set
                Me.identifikatorExterniField = value
            End Set
        End Property

        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property

        Public Property DatumOd() As DatumType1
            Get
                Return Me.datumOdField
            End Get
            Set
                Me.datumOdField = value
            End Set
        End Property

        Public Property Datum() As DatumType1
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property

        ''' <summary>
        ''' Each item becomes a Polozka element inside the PreuctovaniSkutecnosti element. The name
        ''' matches the batch wrappers' Polozka element, but it sits one level deeper and has a
        ''' different type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As PreuctovaniSkutecnostiPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class

End Namespace
