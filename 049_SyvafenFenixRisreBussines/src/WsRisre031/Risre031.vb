' Defines the XML data shapes for the urn:cz:mfcr:iissp:schemas:Risre:v1 namespace. They cover
' line items and batches for re-posting actual amounts, reservation documents with their lines,
' and the query, listing, status and change-response envelopes built around them. Each class is a
' bag of private fields behind public get/set properties with no logic, so XmlSerializer reads and
' writes them by reflection and emits child elements in property declaration order. Classes nest
' by reference: batches and documents hold arrays of line types, and listings pair records with a
' ZpracovaniHlaseniType result. Change lines embed closing and multi-year reference sub-objects.
' No call order is required: callers fill properties before serializing and check for Nothing
' after reading.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031
    
    ''' <summary>
    ''' The same attribute set sits on every class in this file. Serializable allows runtime
    ''' serialization, and DebuggerStepThrough makes the debugger step over the accessor bodies.
    ''' DesignerCategory("code") opens the class in the code editor instead of a designer. XmlType
    ''' puts the type, and by default its child elements, into the Risre namespace. A class given a
    ''' different namespace string would read and write elements that the other side of the exchange
    ''' does not match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiPolozkaType
        
        ''' <summary>
        ''' XmlSerializer writes the properties below as child elements in their declaration order,
        ''' from Cislo through RezervacePolozkaCislo. Moving a property therefore changes the
        ''' element sequence that a receiver validating against the schema will check. Each property
        ''' only stores and returns its field, so nothing here checks values or requires one
        ''' property to be set before another.
        ''' </summary>
        Private cisloField As PreuctovaniSkutecnostiPolozkaCisloType
        
        ''' <summary>
        ''' Odesilatel and Prijemce are separate PriznakType values with no link between them in
        ''' this class. Setting one leaves the other untouched, and both are written as their own
        ''' elements.
        ''' </summary>
        Private odesilatelField As PriznakType
        
        Private prijemceField As PriznakType
        
        ''' <summary>
        ''' Castka uses CastkaType, the same type as the amount fields of
        ''' RezervaceDokladPolozkaType, RezervaceZmenaPolozkaType and RezervacePolozkaUzavreniType.
        ''' An amount read from any of them can therefore be assigned here as it is.
        ''' </summary>
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' Text uses its own PreuctovaniSkutecnostiPolozkaTextType. This is not either of the two
        ''' reservation line text types, so a reservation line's text cannot be assigned here
        ''' directly.
        ''' </summary>
        Private textField As PreuctovaniSkutecnostiPolozkaTextType
        
        ''' <summary>
        ''' MistoFinancni through PolozkaRozpoctova use the same types as the matching properties of
        ''' both reservation line classes. Values copy across by plain assignment.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' EdsSmvsAkce, Ucel, JednotkaZaznamova, JednotkaUzemni and ZnakUcelovy use the
        ''' "1"-suffixed types, as RezervaceDokladPolozkaType does. RezervaceZmenaPolozkaType uses
        ''' the unsuffixed types for the same names, so copying these five values from a change line
        ''' needs a conversion rather than an assignment.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        ''' <summary>
        ''' StrukturaPrijmovaVydajova uses StrukturaPrijmovaVydajovaType in all three line classes
        ''' of this file, so this one value copies across by assignment.
        ''' </summary>
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' RezervaceCislo and RezervacePolozkaCislo use the same types as
        ''' RezervaceDokladType.RezervaceCislo and RezervaceDokladPolozkaType.Cislo. A reservation
        ''' number and line number read from a RezervaceVypisType listing can therefore be assigned
        ''' to these two properties unchanged.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        Private rezervacePolozkaCisloField As RezervacePolozkaCisloType
        
        '''<remarks/>
        Public Property Cislo() As PreuctovaniSkutecnostiPolozkaCisloType
            Get
                ' Getters return the stored field as is, with no defaulting. An element missing
                ' from incoming XML leaves its field at the default XmlSerializer gave it, so
                ' readers should test for Nothing before dereferencing.
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Odesilatel() As PriznakType
            Get
                Return Me.odesilatelField
            End Get
            Set
                Me.odesilatelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prijemce() As PriznakType
            Get
                Return Me.prijemceField
            End Get
            Set
                Me.prijemceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As PreuctovaniSkutecnostiPolozkaTextType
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
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervacePolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.rezervacePolozkaCisloField
            End Get
            Set
                Me.rezervacePolozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaPreuctovaniSkutecnostiType
        
        ''' <summary>
        ''' DavkaIdExterni is written before the items. Each entry in the batch is a
        ''' DavkaPolozkaPreuctovaniSkutecnostiType rather than the PreuctovaniSkutecnostiPolozkaType
        ''' above, so the two line shapes are not interchangeable in an array here.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        ''' <summary>
        ''' XmlElement("Polozka") on the property flattens this array. Each entry becomes a sibling
        ''' Polozka element directly inside the batch, with no wrapper, in array order. For example,
        ''' a three-entry array gives three consecutive Polozka elements after DavkaIdExterni. A
        ''' Nothing array writes no Polozka elements at all.
        ''' </summary>
        Private polozkaField() As DavkaPolozkaPreuctovaniSkutecnostiType
        
        '''<remarks/>
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaPolozkaPreuctovaniSkutecnostiType()
            Get
                Return Me.polozkaField
            End Get
            Set
                ' Arrays are reference types, so the setter keeps the caller's own array instance.
                ' Later changes the caller makes to its elements show up in this batch when it is
                ' serialized.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiStavType
        
        ''' <summary>
        ''' A status record pairs a processing state with a document number and a creation
        ''' timestamp, written in that order. ZalozeniDatumCas uses DatumCasType1, the same type as
        ''' RezervaceStavType.ZalozeniDatumCas.
        ''' </summary>
        Private zpracovaniStavField As ZpracovaniStavType
        
        ''' <summary>
        ''' DokladCislo uses PreuctovaniSkutecnostiDokladCisloType. This type appears nowhere else
        ''' in this file, so the value is not assignable to the reservation number types.
        ''' </summary>
        Private dokladCisloField As PreuctovaniSkutecnostiDokladCisloType
        
        Private zalozeniDatumCasField As DatumCasType1
        
        '''<remarks/>
        Public Property ZpracovaniStav() As ZpracovaniStavType
            Get
                Return Me.zpracovaniStavField
            End Get
            Set
                Me.zpracovaniStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladCislo() As PreuctovaniSkutecnostiDokladCisloType
            Get
                Return Me.dokladCisloField
            End Get
            Set
                Me.dokladCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZalozeniDatumCas() As DatumCasType1
            Get
                Return Me.zalozeniDatumCasField
            End Get
            Set
                Me.zalozeniDatumCasField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiVypisType
        
        ''' <summary>
        ''' This status list is flattened by XmlElement, unlike the wrapped SeznamRezervaceStav list
        ''' in RezervaceVypisType. For example, two entries produce two PreuctovaniSkutecnostiStav
        ''' elements side by side, followed by ZpracovaniVysledek. They appear with no enclosing
        ''' list element, and code that reads both listing kinds has to expect the two shapes.
        ''' </summary>
        Private preuctovaniSkutecnostiStavField() As PreuctovaniSkutecnostiStavType
        
        ''' <summary>
        ''' ZpracovaniVysledek is written after all status entries. It has the same
        ''' ZpracovaniHlaseniType as the result in RezervaceVypisType and RezervaceZmenaOdpovedType,
        ''' so one routine can inspect the outcome of all three responses.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiStav")>  _
        Public Property PreuctovaniSkutecnostiStav() As PreuctovaniSkutecnostiStavType()
            Get
                Return Me.preuctovaniSkutecnostiStavField
            End Get
            Set
                Me.preuctovaniSkutecnostiStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiDotazType
        
        ''' <summary>
        ''' The query carries an external identifier and a MistoFinancni value as two separate
        ''' elements in this order. Either may be left Nothing, since nothing in the class enforces
        ''' that both are present.
        ''' </summary>
        Private identifikatorExterniField As PreuctovaniSkutecnostiIdentifikatorExterniType
        
        Private mistoFinancniField As MistoFinancniType
        
        '''<remarks/>
        Public Property IdentifikatorExterni() As PreuctovaniSkutecnostiIdentifikatorExterniType
            Get
                Return Me.identifikatorExterniField
            End Get
            Set
                Me.identifikatorExterniField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceStavType
        
        ''' <summary>
        ''' RezervaceStavType is used in this file only as the item type of
        ''' RezervaceVypisType.SeznamRezervaceStav. Each entry carries a reservation number, a
        ''' budget update date and a creation timestamp.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' RozpocetAktualizaceDatum has the same type as
        ''' RezervaceDokladType.RozpocetAktualizaceDatum, so a status entry's date can be compared
        ''' or copied against the document header without conversion.
        ''' </summary>
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private zalozeniDatumCasField As DatumCasType1
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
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
        Public Property ZalozeniDatumCas() As DatumCasType1
            Get
                Return Me.zalozeniDatumCasField
            End Get
            Set
                Me.zalozeniDatumCasField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceDokladPolozkaType
        
        ''' <summary>
        ''' Cislo numbers the line. Its RezervacePolozkaCisloType is shared with
        ''' RezervaceViceletaIdentifikaceType.PolozkaCislo,
        ''' PreuctovaniSkutecnostiPolozkaType.RezervacePolozkaCislo and
        ''' RezervaceZmenaPolozkaType.Cislo, so a line number moves between all of them by
        ''' assignment.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' ReferenceRezervaceViceleta nests a number-and-line pair as one sub-element. The change
        ''' line uses RezervaceViceletaIdentifikaceZmenaType instead, whose Cislo is
        ''' RezervaceCisloType rather than RezervaceCislo1Type, so the nested object cannot be
        ''' reused between the two line classes.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        ''' <summary>
        ''' UzavreniPriznak and CerpaniCastka sit directly on this line. RezervaceZmenaPolozkaType
        ''' groups the same two kinds of value in a RezervacePolozkaUzavreniType under Uzavreni, so
        ''' mapping between the shapes has to move both values into or out of that sub-object.
        ''' </summary>
        Private uzavreniPriznakField As PriznakType
        
        Private splatnostDatumField As SplatnostDatumType
        
        ''' <summary>
        ''' Castka and CerpaniCastka are both CastkaType but are stored independently. No code here
        ''' relates one to the other or checks that one stays within the other.
        ''' </summary>
        Private castkaField As CastkaType
        
        Private cerpaniCastkaField As CastkaType
        
        ''' <summary>
        ''' Text uses RezervacePolozkaText1Type, while the change line's Text uses
        ''' RezervacePolozkaTextType. The two are distinct types and do not assign to each other.
        ''' </summary>
        Private textField As RezervacePolozkaText1Type
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' EdsSmvsAkce through ZnakUcelovy use the "1"-suffixed types, matching
        ''' PreuctovaniSkutecnostiPolozkaType. A reservation line's classification can be copied
        ''' into a re-posting line field by field with plain assignments.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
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
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UzavreniPriznak() As PriznakType
            Get
                Return Me.uzavreniPriznakField
            End Get
            Set
                Me.uzavreniPriznakField = value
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
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CerpaniCastka() As CastkaType
            Get
                Return Me.cerpaniCastkaField
            End Get
            Set
                Me.cerpaniCastkaField = value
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
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceViceletaIdentifikaceType
        
        ''' <summary>
        ''' The identification pair holds a reservation number as RezervaceCislo1Type and a line
        ''' number. It is written as Cislo then PolozkaCislo inside whichever element refers to it.
        ''' </summary>
        Private cisloField As RezervaceCislo1Type
        
        Private polozkaCisloField As RezervacePolozkaCisloType
        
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
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceDokladType
        
        ''' <summary>
        ''' The header properties come first and the Polozka lines come last. XmlSerializer writes
        ''' them in this order, so all line elements follow the last header element,
        ''' SymbolSpecificky.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' RezervaceTyp and RezervaceDruh are separate typed values. Nothing in this class
        ''' constrains which combinations may be set together.
        ''' </summary>
        Private rezervaceTypField As RezervaceTypType
        
        Private rezervaceDruhField As RezervaceDruhType
        
        ''' <summary>
        ''' UzavreniPriznak, KontrolaRidiciPriznak and RezervaceInkasniPriznak all share PriznakType
        ''' but are stored separately. The document-level UzavreniPriznak is independent of each
        ''' line's UzavreniPriznak, and nothing here keeps them in step.
        ''' </summary>
        Private uzavreniPriznakField As PriznakType
        
        ''' <summary>
        ''' DokladPuvodniCislo uses DokladPuvodniCislo1Type, the same type RezervaceDotazType
        ''' accepts as a DokladPuvodniCislo query item. A value read here can be placed straight
        ''' into a query.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private poznamkaField As Poznamka1Type
        
        Private popisField As Popis1Type
        
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type
        
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        ''' <summary>
        ''' The three banking fields and the two symbols that follow are independent properties with
        ''' no cross-checks. If a reference-typed one is Nothing, XmlSerializer omits its element.
        ''' </summary>
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        Private symbolVariabilniField As SymbolVariabilni1Type
        
        Private symbolSpecifickyField As SymbolSpecificky1Type
        
        ''' <summary>
        ''' Polozka is flattened like the batch array: each line becomes a Polozka element directly
        ''' inside the document, after the header. A Nothing array writes no lines.
        ''' </summary>
        Private polozkaField() As RezervaceDokladPolozkaType
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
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
        Public Property UzavreniPriznak() As PriznakType
            Get
                Return Me.uzavreniPriznakField
            End Get
            Set
                Me.uzavreniPriznakField = value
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
        Public Property Polozka() As RezervaceDokladPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                ' The setter keeps the caller's array reference. Replacing an element in that
                ' array after assignment changes what this document serializes.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceVypisType
        
        ''' <summary>
        ''' A reservation listing pairs one document with the status history of reservations and a
        ''' processing result, written in that order.
        ''' </summary>
        Private rezervaceDokladField As RezervaceDokladType
        
        ''' <summary>
        ''' XmlArrayItem wraps this list in a SeznamRezervaceStav element with one RezervaceStav
        ''' child per entry. With IsNullable false, Nothing entries are skipped rather than written
        ''' as nil. For example, an array of three with a Nothing middle entry produces a wrapper
        ''' holding two RezervaceStav elements. A Nothing array omits the wrapper entirely.
        ''' </summary>
        Private seznamRezervaceStavField() As RezervaceStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property RezervaceDoklad() As RezervaceDokladType
            Get
                Return Me.rezervaceDokladField
            End Get
            Set
                Me.rezervaceDokladField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("RezervaceStav", IsNullable:=false)>  _
        Public Property SeznamRezervaceStav() As RezervaceStavType()
            Get
                Return Me.seznamRezervaceStavField
            End Get
            Set
                Me.seznamRezervaceStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceDotazType
        
        ''' <summary>
        ''' Items is a choice list. Each entry's runtime type selects its element name:
        ''' DokladPuvodniCislo1Type is written as DokladPuvodniCislo, MistoFinancniType as
        ''' MistoFinancni, and RezervaceCislo1Type as RezervaceCislo. For example,
        ''' {RezervaceCislo1Type, MistoFinancniType} is written as a RezervaceCislo element then a
        ''' MistoFinancni element. An entry of any other TextType type has no mapped name, and
        ''' serialization fails. On reading, the element name decides which type is created, so
        ''' callers test entries with TypeOf.
        ''' </summary>
        Private itemsField() As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DokladPuvodniCislo", GetType(DokladPuvodniCislo1Type)),  _
         System.Xml.Serialization.XmlElementAttribute("MistoFinancni", GetType(MistoFinancniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceCislo", GetType(RezervaceCislo1Type))>  _
        Public Property Items() As TextType()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaOdpovedType
        
        ''' <summary>
        ''' The change response carries a PriznakType flag followed by the same
        ''' ZpracovaniHlaseniType result used by both listing types.
        ''' </summary>
        Private rezervaceAktualizovanaPriznakField As PriznakType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property RezervaceAktualizovanaPriznak() As PriznakType
            Get
                Return Me.rezervaceAktualizovanaPriznakField
            End Get
            Set
                Me.rezervaceAktualizovanaPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceViceletaIdentifikaceZmenaType
        
        ''' <summary>
        ''' Cislo uses RezervaceCisloType here, not the RezervaceCislo1Type of
        ''' RezervaceViceletaIdentifikaceType. PolozkaCislo keeps the shared line-number type, so
        ''' only the reservation number needs converting when mapping between the two pairs.
        ''' </summary>
        Private cisloField As RezervaceCisloType
        
        Private polozkaCisloField As RezervacePolozkaCisloType
        
        '''<remarks/>
        Public Property Cislo() As RezervaceCisloType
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
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervacePolozkaUzavreniType
        
        ''' <summary>
        ''' The closing block bundles a PriznakType flag with a CastkaType amount, written as
        ''' Priznak then CerpaniCastka. Its amount type is the same as the reservation line's
        ''' CerpaniCastka.
        ''' </summary>
        Private priznakField As PriznakType
        
        Private cerpaniCastkaField As CastkaType
        
        '''<remarks/>
        Public Property Priznak() As PriznakType
            Get
                Return Me.priznakField
            End Get
            Set
                Me.priznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CerpaniCastka() As CastkaType
            Get
                Return Me.cerpaniCastkaField
            End Get
            Set
                Me.cerpaniCastkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaPolozkaType
        
        ''' <summary>
        ''' A change line uses the same line-number type as RezervaceDokladPolozkaType.Cislo. This
        ''' lets the line being changed be matched to a line from a listing by that value.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' Uzavreni nests the closing flag and drawn amount as one sub-element after Cislo. When it
        ''' is Nothing, the whole closing block is left out of the serialized line.
        ''' </summary>
        Private uzavreniField As RezervacePolozkaUzavreniType
        
        ''' <summary>
        ''' ReferenceRezervaceViceleta uses the change-specific identification pair. Its Cislo type
        ''' differs from the one on RezervaceDokladPolozkaType.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceZmenaType
        
        Private splatnostDatumField As SplatnostDatumType
        
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' Text uses RezervacePolozkaTextType rather than the RezervacePolozkaText1Type of the
        ''' document line.
        ''' </summary>
        Private textField As RezervacePolozkaTextType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' EdsSmvsAkce, Ucel, JednotkaZaznamova, JednotkaUzemni and ZnakUcelovy use the unsuffixed
        ''' types here. MistoFinancni through PolozkaRozpoctova and StrukturaPrijmovaVydajova share
        ''' their types with the other two line classes. Only these five values need converting when
        ''' a change line is built from a document line.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkceType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As UcelType
        
        Private jednotkaZaznamovaField As JednotkaZaznamovaType
        
        Private jednotkaUzemniField As JednotkaUzemniType
        
        Private znakUcelovyField As ZnakUcelovyType
        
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
        Public Property Uzavreni() As RezervacePolozkaUzavreniType
            Get
                Return Me.uzavreniField
            End Get
            Set
                Me.uzavreniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceZmenaType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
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
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As RezervacePolozkaTextType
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
        Public Property EdsSmvsAkce() As EdsSmvsAkceType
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
        Public Property Ucel() As UcelType
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaZaznamova() As JednotkaZaznamovaType
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUzemni() As JednotkaUzemniType
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZnakUcelovy() As ZnakUcelovyType
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
    
End Namespace
