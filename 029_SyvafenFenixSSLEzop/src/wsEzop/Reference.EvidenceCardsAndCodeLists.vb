' Defines the data records exchanged with a SOAP web service through XmlSerializer, and the
' completion arguments that hand the results of its asynchronous calls back to event handlers.
' Each record class is a plain property bag in which every public read/write property wraps one
' private field, and the serializer maps each property to an XML element of the same name in one
' shared namespace, writing them in declaration order. The three card classes share the same 37
' leading members but are unrelated types, so moving data between them means copying properties
' one by one. Each completion class stores an object array with a cResult in slot 0 and the call's
' payload in slot 1, and each of its getters rethrows the call's error or cancellation before
' reading a slot. Option Strict Off lets implicit narrowing conversions compile, so a
' String-to-Integer assignment between these types fails only at run time.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    ''' <summary>
    ''' Widest card shape: the 37 members shared with cEvidKarta plus SpisovyUzelOrginal, a
    ''' PredanoNa array of cPohybEK and a typed datumVyrizeni. XmlTypeAttribute places the type in
    ''' the service's XML namespace, and elements read in any other namespace are skipped rather
    ''' than bound. SerializableAttribute lets runtime formatters copy the private fields directly,
    ''' so renaming a field changes that path even when the XML shape stays the same. The class has
    ''' no locking, so an instance shared across threads needs outside synchronization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cEvidKartaStav
        
        ''' <summary>
        ''' Like every String field in these cards, it stays Nothing until set or read from XML, and
        ''' the serializer leaves a Nothing string out of the output entirely.
        ''' </summary>
        Private cisloEvidencniField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        ''' <summary>
        ''' The creation date is kept as text, not as Date, so its format is whatever the sender
        ''' supplies and nothing here parses or checks it; datumVyrizeni, by contrast, is a real
        ''' Date.
        ''' </summary>
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Integer is a value type, so this element is always written; an unset card sends 0
        ''' instead of omitting it, and reading a document that lacks the element also leaves 0.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Always serialized as well; a card built without setting it sends False.
        ''' </summary>
        Private jeStornoField As Boolean
        
        ''' <summary>
        ''' A second Integer key besides ID with the same zero default, so after reading, a missing
        ''' element and an explicit 0 look the same.
        ''' </summary>
        Private idSpisField As Integer
        
        Private skartacniznakField As String
        
        ''' <summary>
        ''' Held as String on all three card classes, while cSpisovyPlan keeps SkartacniLhuta as an
        ''' Integer. Under Option Strict Off, assigning one to the other compiles and converts at
        ''' run time: "10" becomes 10, but text such as "abc" throws InvalidCastException.
        ''' </summary>
        Private skartacnilhutaField As String
        
        Private spisovyznakField As String
        
        Private spisovypodznakField As String
        
        Private znackaField As String
        
        Private typpisemnostiField As String
        
        ''' <summary>
        ''' The sender block, 23 String members from odesilatelTitlprjm through odesilatelUtvar,
        ''' appears in the same order in all three card classes, which keeps their serialized
        ''' element order identical.
        ''' </summary>
        Private odesilatelTitlprjmField As String
        
        Private odesilatelJmenoField As String
        
        Private odesilatelPrijmeniField As String
        
        Private odesilatelTitlzajmField As String
        
        Private odesilatelNazevField As String
        
        Private odesilatelIcField As String
        
        ''' <summary>
        ''' Free text like the other sender members; no format, length or checksum is enforced in
        ''' this class.
        ''' </summary>
        Private odesilatelRodneCslField As String
        
        Private odesilatelDatumNarozeniField As String
        
        Private odesilatelCjField As String
        
        Private odesilatelUlicevpField As String
        
        Private odesilatelMestcastField As String
        
        Private odesilatelCastobceField As String
        
        Private odesilatelObecField As String
        
        Private odesilatelPscField As String
        
        Private odesilatelStatField As String
        
        Private odesilatelCisloDomField As String
        
        Private odesilatelCisloDomZnakField As String
        
        Private odesilatelCisloOrientField As String
        
        Private odesilatelCisloOrientPismField As String
        
        Private odesilatelEmailField As String
        
        Private odesilatelTelefonField As String
        
        Private odesilatelFaxField As String
        
        ''' <summary>
        ''' Last sender member; in this class SpisovyUzelOrginal follows it, in cEvidKarta4
        ''' CJOdesilatel does, and in cEvidKarta it ends the type.
        ''' </summary>
        Private odesilatelUtvarField As String
        
        ''' <summary>
        ''' Only cEvidKartaStav carries this member; the element name keeps the property's spelling
        ''' exactly.
        ''' </summary>
        Private spisovyUzelOrginalField As String
        
        ''' <summary>
        ''' Nothing by default, in which case the serializer writes no PredanoNa element and reading
        ''' a document without it leaves Nothing; an array with zero items writes an empty element
        ''' instead. Code that loops over it has to handle Nothing first.
        ''' </summary>
        Private predanoNaField() As cPohybEK
        
        ''' <summary>
        ''' Date is a value type, so an unset card serializes Date.MinValue (0001-01-01T00:00:00)
        ''' rather than omitting the element, and a reader cannot tell "not set" from that value by
        ''' the element alone.
        ''' </summary>
        Private datumVyrizeniField As Date
        
        ''' <summary>
        ''' No XmlElementAttribute overrides the name, so the property name is the element name;
        ''' renaming any property here changes the wire format the service expects.
        ''' </summary>
        Public Property CisloEvidencni() As String
            Get
                Return Me.cisloEvidencniField
            End Get
            Set
                ' Setters store the value as given, with no trimming, Nothing check or validation,
                ' so whatever the caller assigns is what gets serialized.
                Me.cisloEvidencniField = value
            End Set
        End Property
        
        Public Property CisloJednaci() As String
            Get
                Return Me.cisloJednaciField
            End Get
            Set
                Me.cisloJednaciField = value
            End Set
        End Property
        
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        Public Property Popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Accepts any Integer, including 0 and negatives; nothing here enforces uniqueness or
        ''' range.
        ''' </summary>
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property JeStorno() As Boolean
            Get
                Return Me.jeStornoField
            End Get
            Set
                Me.jeStornoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The lower-case spelling is part of the contract: XML element matching is case-sensitive,
        ''' so an element named IdSpis would not bind to this property.
        ''' </summary>
        Public Property idSpis() As Integer
            Get
                Return Me.idSpisField
            End Get
            Set
                Me.idSpisField = value
            End Set
        End Property
        
        Public Property skartacniznak() As String
            Get
                Return Me.skartacniznakField
            End Get
            Set
                Me.skartacniznakField = value
            End Set
        End Property
        
        Public Property skartacnilhuta() As String
            Get
                Return Me.skartacnilhutaField
            End Get
            Set
                Me.skartacnilhutaField = value
            End Set
        End Property
        
        Public Property spisovyznak() As String
            Get
                Return Me.spisovyznakField
            End Get
            Set
                Me.spisovyznakField = value
            End Set
        End Property
        
        Public Property spisovypodznak() As String
            Get
                Return Me.spisovypodznakField
            End Get
            Set
                Me.spisovypodznakField = value
            End Set
        End Property
        
        Public Property znacka() As String
            Get
                Return Me.znackaField
            End Get
            Set
                Me.znackaField = value
            End Set
        End Property
        
        Public Property typpisemnosti() As String
            Get
                Return Me.typpisemnostiField
            End Get
            Set
                Me.typpisemnostiField = value
            End Set
        End Property
        
        Public Property odesilatelTitlprjm() As String
            Get
                Return Me.odesilatelTitlprjmField
            End Get
            Set
                Me.odesilatelTitlprjmField = value
            End Set
        End Property
        
        Public Property odesilatelJmeno() As String
            Get
                Return Me.odesilatelJmenoField
            End Get
            Set
                Me.odesilatelJmenoField = value
            End Set
        End Property
        
        Public Property odesilatelPrijmeni() As String
            Get
                Return Me.odesilatelPrijmeniField
            End Get
            Set
                Me.odesilatelPrijmeniField = value
            End Set
        End Property
        
        Public Property odesilatelTitlzajm() As String
            Get
                Return Me.odesilatelTitlzajmField
            End Get
            Set
                Me.odesilatelTitlzajmField = value
            End Set
        End Property
        
        Public Property odesilatelNazev() As String
            Get
                Return Me.odesilatelNazevField
            End Get
            Set
                Me.odesilatelNazevField = value
            End Set
        End Property
        
        Public Property odesilatelIc() As String
            Get
                Return Me.odesilatelIcField
            End Get
            Set
                Me.odesilatelIcField = value
            End Set
        End Property
        
        Public Property odesilatelRodneCsl() As String
            Get
                Return Me.odesilatelRodneCslField
            End Get
            Set
                Me.odesilatelRodneCslField = value
            End Set
        End Property
        
        Public Property odesilatelDatumNarozeni() As String
            Get
                Return Me.odesilatelDatumNarozeniField
            End Get
            Set
                Me.odesilatelDatumNarozeniField = value
            End Set
        End Property
        
        Public Property odesilatelCj() As String
            Get
                Return Me.odesilatelCjField
            End Get
            Set
                Me.odesilatelCjField = value
            End Set
        End Property
        
        Public Property odesilatelUlicevp() As String
            Get
                Return Me.odesilatelUlicevpField
            End Get
            Set
                Me.odesilatelUlicevpField = value
            End Set
        End Property
        
        Public Property odesilatelMestcast() As String
            Get
                Return Me.odesilatelMestcastField
            End Get
            Set
                Me.odesilatelMestcastField = value
            End Set
        End Property
        
        Public Property odesilatelCastobce() As String
            Get
                Return Me.odesilatelCastobceField
            End Get
            Set
                Me.odesilatelCastobceField = value
            End Set
        End Property
        
        Public Property odesilatelObec() As String
            Get
                Return Me.odesilatelObecField
            End Get
            Set
                Me.odesilatelObecField = value
            End Set
        End Property
        
        Public Property odesilatelPsc() As String
            Get
                Return Me.odesilatelPscField
            End Get
            Set
                Me.odesilatelPscField = value
            End Set
        End Property
        
        Public Property odesilatelStat() As String
            Get
                Return Me.odesilatelStatField
            End Get
            Set
                Me.odesilatelStatField = value
            End Set
        End Property
        
        Public Property odesilatelCisloDom() As String
            Get
                Return Me.odesilatelCisloDomField
            End Get
            Set
                Me.odesilatelCisloDomField = value
            End Set
        End Property
        
        Public Property odesilatelCisloDomZnak() As String
            Get
                Return Me.odesilatelCisloDomZnakField
            End Get
            Set
                Me.odesilatelCisloDomZnakField = value
            End Set
        End Property
        
        Public Property odesilatelCisloOrient() As String
            Get
                Return Me.odesilatelCisloOrientField
            End Get
            Set
                Me.odesilatelCisloOrientField = value
            End Set
        End Property
        
        Public Property odesilatelCisloOrientPism() As String
            Get
                Return Me.odesilatelCisloOrientPismField
            End Get
            Set
                Me.odesilatelCisloOrientPismField = value
            End Set
        End Property
        
        Public Property odesilatelEmail() As String
            Get
                Return Me.odesilatelEmailField
            End Get
            Set
                Me.odesilatelEmailField = value
            End Set
        End Property
        
        Public Property odesilatelTelefon() As String
            Get
                Return Me.odesilatelTelefonField
            End Get
            Set
                Me.odesilatelTelefonField = value
            End Set
        End Property
        
        Public Property odesilatelFax() As String
            Get
                Return Me.odesilatelFaxField
            End Get
            Set
                Me.odesilatelFaxField = value
            End Set
        End Property
        
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Exposed under the same spelling as its field, which is also the element name the
        ''' serializer reads and writes.
        ''' </summary>
        Public Property SpisovyUzelOrginal() As String
            Get
                Return Me.spisovyUzelOrginalField
            End Get
            Set
                Me.spisovyUzelOrginalField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored array reference, not a copy, so editing an element of the returned
        ''' array changes this card and what it serializes next.
        ''' </summary>
        Public Property PredanoNa() As cPohybEK()
            Get
                Return Me.predanoNaField
            End Get
            Set
                ' Keeps the caller's array reference as is; later changes the caller makes to that
                ' array show up in this card.
                Me.predanoNaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only Date member among the card classes; its lower-case element name must match the
        ''' sender exactly, as with idSpis.
        ''' </summary>
        Public Property datumVyrizeni() As Date
            Get
                Return Me.datumVyrizeniField
            End Get
            Set
                Me.datumVyrizeniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same 37 members as cEvidKarta in the same order, followed by one extra String, CJOdesilatel.
    ''' It has none of cEvidKartaStav's three extra members and shares no base type with either card
    ''' class, so code that accepts all three has to treat them separately or copy between them
    ''' member by member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cEvidKarta4
        
        ''' <summary>
        ''' Member order matches cEvidKarta one for one, so both classes write their common elements
        ''' in the same sequence.
        ''' </summary>
        Private cisloEvidencniField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Value type with a default of 0; an instance created and serialized without setting it
        ''' still sends an ID element.
        ''' </summary>
        Private idField As Integer
        
        Private jeStornoField As Boolean
        
        Private idSpisField As Integer
        
        Private skartacniznakField As String
        
        Private skartacnilhutaField As String
        
        Private spisovyznakField As String
        
        Private spisovypodznakField As String
        
        Private znackaField As String
        
        Private typpisemnostiField As String
        
        Private odesilatelTitlprjmField As String
        
        Private odesilatelJmenoField As String
        
        Private odesilatelPrijmeniField As String
        
        Private odesilatelTitlzajmField As String
        
        Private odesilatelNazevField As String
        
        Private odesilatelIcField As String
        
        Private odesilatelRodneCslField As String
        
        Private odesilatelDatumNarozeniField As String
        
        Private odesilatelCjField As String
        
        Private odesilatelUlicevpField As String
        
        Private odesilatelMestcastField As String
        
        Private odesilatelCastobceField As String
        
        Private odesilatelObecField As String
        
        Private odesilatelPscField As String
        
        Private odesilatelStatField As String
        
        Private odesilatelCisloDomField As String
        
        Private odesilatelCisloDomZnakField As String
        
        Private odesilatelCisloOrientField As String
        
        Private odesilatelCisloOrientPismField As String
        
        Private odesilatelEmailField As String
        
        Private odesilatelTelefonField As String
        
        Private odesilatelFaxField As String
        
        Private odesilatelUtvarField As String
        
        ''' <summary>
        ''' Separate storage from odesilatelCjField; the two serialize under their own element
        ''' names, CJOdesilatel and odesilatelCj, so setting one never fills the other.
        ''' </summary>
        Private cJOdesilatelField As String
        
        Public Property CisloEvidencni() As String
            Get
                Return Me.cisloEvidencniField
            End Get
            Set
                Me.cisloEvidencniField = value
            End Set
        End Property
        
        Public Property CisloJednaci() As String
            Get
                Return Me.cisloJednaciField
            End Get
            Set
                Me.cisloJednaciField = value
            End Set
        End Property
        
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        Public Property Popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property JeStorno() As Boolean
            Get
                Return Me.jeStornoField
            End Get
            Set
                Me.jeStornoField = value
            End Set
        End Property
        
        Public Property idSpis() As Integer
            Get
                Return Me.idSpisField
            End Get
            Set
                Me.idSpisField = value
            End Set
        End Property
        
        Public Property skartacniznak() As String
            Get
                Return Me.skartacniznakField
            End Get
            Set
                Me.skartacniznakField = value
            End Set
        End Property
        
        Public Property skartacnilhuta() As String
            Get
                Return Me.skartacnilhutaField
            End Get
            Set
                Me.skartacnilhutaField = value
            End Set
        End Property
        
        Public Property spisovyznak() As String
            Get
                Return Me.spisovyznakField
            End Get
            Set
                Me.spisovyznakField = value
            End Set
        End Property
        
        Public Property spisovypodznak() As String
            Get
                Return Me.spisovypodznakField
            End Get
            Set
                Me.spisovypodznakField = value
            End Set
        End Property
        
        Public Property znacka() As String
            Get
                Return Me.znackaField
            End Get
            Set
                Me.znackaField = value
            End Set
        End Property
        
        Public Property typpisemnosti() As String
            Get
                Return Me.typpisemnostiField
            End Get
            Set
                Me.typpisemnostiField = value
            End Set
        End Property
        
        Public Property odesilatelTitlprjm() As String
            Get
                Return Me.odesilatelTitlprjmField
            End Get
            Set
                Me.odesilatelTitlprjmField = value
            End Set
        End Property
        
        Public Property odesilatelJmeno() As String
            Get
                Return Me.odesilatelJmenoField
            End Get
            Set
                Me.odesilatelJmenoField = value
            End Set
        End Property
        
        Public Property odesilatelPrijmeni() As String
            Get
                Return Me.odesilatelPrijmeniField
            End Get
            Set
                Me.odesilatelPrijmeniField = value
            End Set
        End Property
        
        Public Property odesilatelTitlzajm() As String
            Get
                Return Me.odesilatelTitlzajmField
            End Get
            Set
                Me.odesilatelTitlzajmField = value
            End Set
        End Property
        
        Public Property odesilatelNazev() As String
            Get
                Return Me.odesilatelNazevField
            End Get
            Set
                Me.odesilatelNazevField = value
            End Set
        End Property
        
        Public Property odesilatelIc() As String
            Get
                Return Me.odesilatelIcField
            End Get
            Set
                Me.odesilatelIcField = value
            End Set
        End Property
        
        Public Property odesilatelRodneCsl() As String
            Get
                Return Me.odesilatelRodneCslField
            End Get
            Set
                Me.odesilatelRodneCslField = value
            End Set
        End Property
        
        Public Property odesilatelDatumNarozeni() As String
            Get
                Return Me.odesilatelDatumNarozeniField
            End Get
            Set
                Me.odesilatelDatumNarozeniField = value
            End Set
        End Property
        
        Public Property odesilatelCj() As String
            Get
                Return Me.odesilatelCjField
            End Get
            Set
                Me.odesilatelCjField = value
            End Set
        End Property
        
        Public Property odesilatelUlicevp() As String
            Get
                Return Me.odesilatelUlicevpField
            End Get
            Set
                Me.odesilatelUlicevpField = value
            End Set
        End Property
        
        Public Property odesilatelMestcast() As String
            Get
                Return Me.odesilatelMestcastField
            End Get
            Set
                Me.odesilatelMestcastField = value
            End Set
        End Property
        
        Public Property odesilatelCastobce() As String
            Get
                Return Me.odesilatelCastobceField
            End Get
            Set
                Me.odesilatelCastobceField = value
            End Set
        End Property
        
        Public Property odesilatelObec() As String
            Get
                Return Me.odesilatelObecField
            End Get
            Set
                Me.odesilatelObecField = value
            End Set
        End Property
        
        Public Property odesilatelPsc() As String
            Get
                Return Me.odesilatelPscField
            End Get
            Set
                Me.odesilatelPscField = value
            End Set
        End Property
        
        Public Property odesilatelStat() As String
            Get
                Return Me.odesilatelStatField
            End Get
            Set
                Me.odesilatelStatField = value
            End Set
        End Property
        
        Public Property odesilatelCisloDom() As String
            Get
                Return Me.odesilatelCisloDomField
            End Get
            Set
                Me.odesilatelCisloDomField = value
            End Set
        End Property
        
        Public Property odesilatelCisloDomZnak() As String
            Get
                Return Me.odesilatelCisloDomZnakField
            End Get
            Set
                Me.odesilatelCisloDomZnakField = value
            End Set
        End Property
        
        Public Property odesilatelCisloOrient() As String
            Get
                Return Me.odesilatelCisloOrientField
            End Get
            Set
                Me.odesilatelCisloOrientField = value
            End Set
        End Property
        
        Public Property odesilatelCisloOrientPism() As String
            Get
                Return Me.odesilatelCisloOrientPismField
            End Get
            Set
                Me.odesilatelCisloOrientPismField = value
            End Set
        End Property
        
        Public Property odesilatelEmail() As String
            Get
                Return Me.odesilatelEmailField
            End Get
            Set
                Me.odesilatelEmailField = value
            End Set
        End Property
        
        Public Property odesilatelTelefon() As String
            Get
                Return Me.odesilatelTelefonField
            End Get
            Set
                Me.odesilatelTelefonField = value
            End Set
        End Property
        
        Public Property odesilatelFax() As String
            Get
                Return Me.odesilatelFaxField
            End Get
            Set
                Me.odesilatelFaxField = value
            End Set
        End Property
        
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The upper-case CJ prefix is part of the element name and has to match what the service
        ''' sends for the value to be read.
        ''' </summary>
        Public Property CJOdesilatel() As String
            Get
                Return Me.cJOdesilatelField
            End Get
            Set
                Me.cJOdesilatelField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base card shape, holding only the 37 members common to all three card classes, with no
    ''' array, no Date and no trailing extra. Every member except ID, JeStorno and idSpis is a
    ''' String, so a freshly created instance serializes just three elements, with the values 0,
    ''' False and 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cEvidKarta
        
        ''' <summary>
        ''' Stays Nothing, and is omitted from output, until assigned.
        ''' </summary>
        Private cisloEvidencniField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Shares the zero default of the other Integer members; 0 reads back the same whether it
        ''' was sent or missing.
        ''' </summary>
        Private idField As Integer
        
        Private jeStornoField As Boolean
        
        Private idSpisField As Integer
        
        Private skartacniznakField As String
        
        Private skartacnilhutaField As String
        
        Private spisovyznakField As String
        
        Private spisovypodznakField As String
        
        Private znackaField As String
        
        Private typpisemnostiField As String
        
        Private odesilatelTitlprjmField As String
        
        Private odesilatelJmenoField As String
        
        Private odesilatelPrijmeniField As String
        
        Private odesilatelTitlzajmField As String
        
        Private odesilatelNazevField As String
        
        Private odesilatelIcField As String
        
        Private odesilatelRodneCslField As String
        
        Private odesilatelDatumNarozeniField As String
        
        Private odesilatelCjField As String
        
        Private odesilatelUlicevpField As String
        
        Private odesilatelMestcastField As String
        
        Private odesilatelCastobceField As String
        
        Private odesilatelObecField As String
        
        Private odesilatelPscField As String
        
        Private odesilatelStatField As String
        
        Private odesilatelCisloDomField As String
        
        Private odesilatelCisloDomZnakField As String
        
        Private odesilatelCisloOrientField As String
        
        Private odesilatelCisloOrientPismField As String
        
        Private odesilatelEmailField As String
        
        Private odesilatelTelefonField As String
        
        Private odesilatelFaxField As String
        
        ''' <summary>
        ''' Ends the type; nothing follows the sender block in this class.
        ''' </summary>
        Private odesilatelUtvarField As String
        
        Public Property CisloEvidencni() As String
            Get
                Return Me.cisloEvidencniField
            End Get
            Set
                Me.cisloEvidencniField = value
            End Set
        End Property
        
        Public Property CisloJednaci() As String
            Get
                Return Me.cisloJednaciField
            End Get
            Set
                Me.cisloJednaciField = value
            End Set
        End Property
        
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        Public Property Popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property JeStorno() As Boolean
            Get
                Return Me.jeStornoField
            End Get
            Set
                Me.jeStornoField = value
            End Set
        End Property
        
        Public Property idSpis() As Integer
            Get
                Return Me.idSpisField
            End Get
            Set
                Me.idSpisField = value
            End Set
        End Property
        
        Public Property skartacniznak() As String
            Get
                Return Me.skartacniznakField
            End Get
            Set
                Me.skartacniznakField = value
            End Set
        End Property
        
        Public Property skartacnilhuta() As String
            Get
                Return Me.skartacnilhutaField
            End Get
            Set
                Me.skartacnilhutaField = value
            End Set
        End Property
        
        Public Property spisovyznak() As String
            Get
                Return Me.spisovyznakField
            End Get
            Set
                Me.spisovyznakField = value
            End Set
        End Property
        
        Public Property spisovypodznak() As String
            Get
                Return Me.spisovypodznakField
            End Get
            Set
                Me.spisovypodznakField = value
            End Set
        End Property
        
        Public Property znacka() As String
            Get
                Return Me.znackaField
            End Get
            Set
                Me.znackaField = value
            End Set
        End Property
        
        Public Property typpisemnosti() As String
            Get
                Return Me.typpisemnostiField
            End Get
            Set
                Me.typpisemnostiField = value
            End Set
        End Property
        
        Public Property odesilatelTitlprjm() As String
            Get
                Return Me.odesilatelTitlprjmField
            End Get
            Set
                Me.odesilatelTitlprjmField = value
            End Set
        End Property
        
        Public Property odesilatelJmeno() As String
            Get
                Return Me.odesilatelJmenoField
            End Get
            Set
                Me.odesilatelJmenoField = value
            End Set
        End Property
        
        Public Property odesilatelPrijmeni() As String
            Get
                Return Me.odesilatelPrijmeniField
            End Get
            Set
                Me.odesilatelPrijmeniField = value
            End Set
        End Property
        
        Public Property odesilatelTitlzajm() As String
            Get
                Return Me.odesilatelTitlzajmField
            End Get
            Set
                Me.odesilatelTitlzajmField = value
            End Set
        End Property
        
        Public Property odesilatelNazev() As String
            Get
                Return Me.odesilatelNazevField
            End Get
            Set
                Me.odesilatelNazevField = value
            End Set
        End Property
        
        Public Property odesilatelIc() As String
            Get
                Return Me.odesilatelIcField
            End Get
            Set
                Me.odesilatelIcField = value
            End Set
        End Property
        
        Public Property odesilatelRodneCsl() As String
            Get
                Return Me.odesilatelRodneCslField
            End Get
            Set
                Me.odesilatelRodneCslField = value
            End Set
        End Property
        
        Public Property odesilatelDatumNarozeni() As String
            Get
                Return Me.odesilatelDatumNarozeniField
            End Get
            Set
                Me.odesilatelDatumNarozeniField = value
            End Set
        End Property
        
        Public Property odesilatelCj() As String
            Get
                Return Me.odesilatelCjField
            End Get
            Set
                Me.odesilatelCjField = value
            End Set
        End Property
        
        Public Property odesilatelUlicevp() As String
            Get
                Return Me.odesilatelUlicevpField
            End Get
            Set
                Me.odesilatelUlicevpField = value
            End Set
        End Property
        
        Public Property odesilatelMestcast() As String
            Get
                Return Me.odesilatelMestcastField
            End Get
            Set
                Me.odesilatelMestcastField = value
            End Set
        End Property
        
        Public Property odesilatelCastobce() As String
            Get
                Return Me.odesilatelCastobceField
            End Get
            Set
                Me.odesilatelCastobceField = value
            End Set
        End Property
        
        Public Property odesilatelObec() As String
            Get
                Return Me.odesilatelObecField
            End Get
            Set
                Me.odesilatelObecField = value
            End Set
        End Property
        
        Public Property odesilatelPsc() As String
            Get
                Return Me.odesilatelPscField
            End Get
            Set
                Me.odesilatelPscField = value
            End Set
        End Property
        
        Public Property odesilatelStat() As String
            Get
                Return Me.odesilatelStatField
            End Get
            Set
                Me.odesilatelStatField = value
            End Set
        End Property
        
        Public Property odesilatelCisloDom() As String
            Get
                Return Me.odesilatelCisloDomField
            End Get
            Set
                Me.odesilatelCisloDomField = value
            End Set
        End Property
        
        Public Property odesilatelCisloDomZnak() As String
            Get
                Return Me.odesilatelCisloDomZnakField
            End Get
            Set
                Me.odesilatelCisloDomZnakField = value
            End Set
        End Property
        
        Public Property odesilatelCisloOrient() As String
            Get
                Return Me.odesilatelCisloOrientField
            End Get
            Set
                Me.odesilatelCisloOrientField = value
            End Set
        End Property
        
        Public Property odesilatelCisloOrientPism() As String
            Get
                Return Me.odesilatelCisloOrientPismField
            End Get
            Set
                Me.odesilatelCisloOrientPismField = value
            End Set
        End Property
        
        Public Property odesilatelEmail() As String
            Get
                Return Me.odesilatelEmailField
            End Get
            Set
                Me.odesilatelEmailField = value
            End Set
        End Property
        
        Public Property odesilatelTelefon() As String
            Get
                Return Me.odesilatelTelefonField
            End Get
            Set
                Me.odesilatelTelefonField = value
            End Set
        End Property
        
        Public Property odesilatelFax() As String
            Get
                Return Me.odesilatelFaxField
            End Get
            Set
                Me.odesilatelFaxField = value
            End Set
        End Property
        
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a single Integer, iddDkument. Because the property name is the element name, the
    ''' spelling with two lower-case d's must stay as it is to bind on the wire. An instance with
    ''' nothing set still sends 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cEzopConfirmedItem
        
        ''' <summary>
        ''' Value-type backing field, so the element is never omitted when serializing.
        ''' </summary>
        Private iddDkumentField As Integer
        
        Public Property iddDkument() As Integer
            Get
                Return Me.iddDkumentField
            End Get
            Set
                Me.iddDkumentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One list entry made of an Integer idDokument and the Strings TypDokument, hyp, odesilatel
    ''' and JID. Its idDokument element is spelled differently from cEzopConfirmedItem's iddDkument,
    ''' so the two names are not interchangeable even though both hold an Integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cEzopGetNewDocumentsResponseItem
        
        ''' <summary>
        ''' Defaults to 0 when the element is absent; there is no separate flag telling whether it
        ''' was present.
        ''' </summary>
        Private idDokumentField As Integer
        
        Private typDokumentField As String
        
        Private hypField As String
        
        Private odesilatelField As String
        
        Private jIDField As String
        
        ''' <summary>
        ''' The lower-case initial differs from TypDokument next to it; each property's exact casing
        ''' is its element name.
        ''' </summary>
        Public Property idDokument() As Integer
            Get
                Return Me.idDokumentField
            End Get
            Set
                Me.idDokumentField = value
            End Set
        End Property
        
        Public Property TypDokument() As String
            Get
                Return Me.typDokumentField
            End Get
            Set
                Me.typDokumentField = value
            End Set
        End Property
        
        Public Property hyp() As String
            Get
                Return Me.hypField
            End Get
            Set
                Me.hypField = value
            End Set
        End Property
        
        Public Property odesilatel() As String
            Get
                Return Me.odesilatelField
            End Get
            Set
                Me.odesilatelField = value
            End Set
        End Property
        
        Public Property JID() As String
            Get
                Return Me.jIDField
            End Get
            Set
                Me.jIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Code-list entry with four Strings and one Integer. SkartacniLhuta is numeric here, unlike
    ''' the String skartacnilhuta on the card classes, and reads back as 0 when the element is
    ''' absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cSpisovyPlan
        
        Private zkrataField As String
        
        Private nazevField As String
        
        ''' <summary>
        ''' Integer storage, so the serializer rejects non-numeric element text while reading
        ''' instead of storing it.
        ''' </summary>
        Private skartacniLhutaField As Integer
        
        Private skartacniZnakField As String
        
        Private spisovyZnakField As String
        
        ''' <summary>
        ''' Both this class and cTypDokument have Zkrata and Nazev elements; they do not collide
        ''' because each class is serialized under its own XML type name.
        ''' </summary>
        Public Property Zkrata() As String
            Get
                Return Me.zkrataField
            End Get
            Set
                Me.zkrataField = value
            End Set
        End Property
        
        Public Property Nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        Public Property SkartacniLhuta() As Integer
            Get
                Return Me.skartacniLhutaField
            End Get
            Set
                Me.skartacniLhutaField = value
            End Set
        End Property
        
        Public Property SkartacniZnak() As String
            Get
                Return Me.skartacniZnakField
            End Get
            Set
                Me.skartacniZnakField = value
            End Set
        End Property
        
        Public Property SpisovyZnak() As String
            Get
                Return Me.spisovyZnakField
            End Get
            Set
                Me.spisovyZnakField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two-String code-list entry whose instances reach callers as an array through
    ''' EzopSezTypDokument2CompletedEventArgs.sezTypDokument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cTypDokument
        
        Private zkrataField As String
        
        Private nazevField As String
        
        Public Property Zkrata() As String
            Get
                Return Me.zkrataField
            End Get
            Set
                Me.zkrataField = value
            End Set
        End Property
        
        Public Property Nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Status record paired with every asynchronous result in this file, exposed by each completion
    ''' class from slot 0 as Result. Nothing here gives meaning to particular ResultID values or
    ''' checks them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Public Class cResult
        
        ''' <summary>
        ''' Defaults to 0, so a cResult read from an element without a ResultID child reports 0.
        ''' </summary>
        Private resultIDField As Integer
        
        Private descriptionField As String
        
        Public Property ResultID() As Integer
            Get
                Return Me.resultIDField
            End Get
            Set
                Me.resultIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' May be Nothing when the element is absent; callers that format it should allow for that.
        ''' </summary>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous call whose payload is a DataSet. It derives from
    ''' AsyncCompletedEventArgs, which supplies Error, Cancelled, UserState and the
    ''' RaiseExceptionIfNecessary check that both getters call. Because of
    ''' DebuggerStepThroughAttribute, the debugger steps over these getters instead of stopping in
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezTypDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds the cResult and slot 1 the payload. The getters cast by position, so the
        ''' array must be filled in that order and have at least two entries.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code inside this assembly can create one; the last three
        ''' arguments go straight to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's array reference without copying, so later writes to that array
            ' are what the getters return.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                ' Throws before any slot is read: a TargetInvocationException wrapping Error when
                ' the call failed, otherwise an InvalidOperationException when it was cancelled.
                ' Error is checked first, so a failed and cancelled call reports the failure.
                Me.RaiseExceptionIfNecessary
                ' CType to a class type returns Nothing for an empty slot and throws
                ' InvalidCastException if the slot holds an object of another type.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        ''' <summary>
        ''' Repeats the error and cancellation check, so reading only this property is enough to
        ''' surface a failed call.
        ''' </summary>
        Public ReadOnly Property sezTypDokument() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the DataSet instance stored in slot 1 itself, so every read hands out
                ' the same object and changes made to it are shared.
                Return CType(Me.results(1),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same two-slot layout and checks as EzopSezTypDokumentCompletedEventArgs, but slot 1 holds an
    ''' array of cTypDokument, so its property with the same name returns a different type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezTypDokument2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property sezTypDokument() As cTypDokument()
            Get
                Me.RaiseExceptionIfNecessary
                ' The slot's runtime type must be cTypDokument() or compatible; an Object() array
                ' holding cTypDokument items would fail this cast with InvalidCastException.
                Return CType(Me.results(1),cTypDokument())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout, with a String in slot 1 exposed as SezTypDokumentXML; nothing here parses or
    ''' validates that text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezTypDokumentXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezTypDokumentXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String keeps Nothing as Nothing, and under Visual Basic
                ' conversion rules a non-String value in the slot is turned into text rather than
                ' rejected, so a boxed 5 would read back as "5".
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Two-slot completion whose String payload is exposed as SezSpisovyPlanXML; any parsing of
    ''' that text is left to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezSpisovyPlanXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezSpisovyPlanXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when slot 1 is empty, which is distinct from an empty string
                ' sent by the service.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Array form: slot 1 must hold a cSpisovyPlan() array, which the property hands out by
    ''' reference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezSpisovyPlan2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezSpisovyPlan() As cSpisovyPlan()
            Get
                Me.RaiseExceptionIfNecessary
                ' As with the other array payloads, the stored array is returned without copying,
                ' and a differently typed array in the slot throws InvalidCastException.
                Return CType(Me.results(1),cSpisovyPlan())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion whose payload is a String exposed as Verze, alongside the usual cResult in slot
    ''' 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopTestDostupnostiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property Verze() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 1 yields Nothing; the value is passed on without checks on its
                ' format.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same structure as EzopTestDostupnostiCompletedEventArgs, except that Verze here is an
    ''' Integer rather than a String, so code that handles both results cannot share one property
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetVerzeRozhraniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        ''' <summary>
        ''' A value of 0 can come from an empty slot as well as from the service itself, so 0 alone
        ''' does not show that a number was reported.
        ''' </summary>
        Public ReadOnly Property Verze() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Integer uses Visual Basic conversion: Nothing gives 0, a
                ' boxed 7 gives 7, the string "7" also gives 7, and non-numeric text throws
                ' InvalidCastException.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
End Namespace
