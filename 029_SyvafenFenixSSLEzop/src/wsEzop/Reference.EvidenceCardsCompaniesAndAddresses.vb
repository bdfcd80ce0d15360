' Defines plain data carriers that XmlSerializer turns into XML elements and reads back, under the
' namespace named in each XmlTypeAttribute; every member is a private field behind a public
' property that stores or returns it with no checks. The carriers work by composition only:
' cSdruzenyAdresar holds an array of cAdresa, and the others stand alone, with no base type but
' Object between them. Reference-type members (String, arrays) left as Nothing are omitted from
' the output, while Integer, Boolean and Date members are always written, even at their defaults.
' Element names and their order come straight from the property names and declaration order, so
' renaming, re-casing or reordering a property changes the XML that is exchanged.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cEvidKarta3
        Inherits Object
        
        ''' <summary>
        ''' cEvidKarta3 carries one record as a flat list of properties, each written as one child
        ''' element in declaration order. A receiver that validates against a sequence expects that
        ''' order, so new properties belong at the end of the block. This field backs JID and stays
        ''' Nothing until set, in which case no JID element is written.
        ''' </summary>
        Private jIDField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Integer fields have no companion "Specified" flag here, so XmlSerializer always writes
        ''' them. An object that never had ID set still sends 0, and a reply missing the element
        ''' leaves 0 too, so 0 cannot be told apart from absent.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Boolean, written as the text true or false. When unset it is False and is still written,
        ''' so a receiver always gets an explicit value.
        ''' </summary>
        Private jeStornoField As Boolean
        
        ''' <summary>
        ''' Same rule as idField: always written, and 0 both when unset and when the incoming XML
        ''' lacks the element.
        ''' </summary>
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
        
        Private nazevDokumentuField As String
        
        ''' <summary>
        ''' Byte array that holds raw bytes in memory and becomes base64 text on the wire, as set by
        ''' the attribute on DataDokumentu. Nothing omits the element, while a zero-length array
        ''' writes an empty element, so the two cases reach the receiver differently.
        ''' </summary>
        Private dataDokumentuField() As Byte
        
        ''' <summary>
        ''' Second byte array, with the same Nothing-versus-empty rule as dataDokumentuField,
        ''' encoded as base64 through the attribute on BK.
        ''' </summary>
        Private bkField() As Byte
        
        ''' <summary>
        ''' The element name is the property name exactly, JID, not the field name. XML names are
        ''' case-sensitive, so changing the casing here changes what the receiver must match.
        ''' </summary>
        Public Property JID() As String
            Get
                Return Me.jIDField
            End Get
            Set
                ' Stores the given reference with no trimming, length check or null check. Setting
                ' Nothing later removes the element from the next serialization.
                Me.jIDField = value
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
        
        ''' <summary>
        ''' Kept as a String, so the serializer passes the text through unchanged and enforces no
        ''' date format. Any format rules must be kept by the code that fills it.
        ''' </summary>
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Maps to element ID. A value set here is written as an xs:int-compatible number, and
        ''' negative values pass through unchanged because nothing checks the range.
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
        ''' The lower-case initial is part of the element name idSpis, distinct from ID above, so
        ''' both can sit side by side in one record without clashing.
        ''' </summary>
        Public Property idSpis() As Integer
            Get
                Return Me.idSpisField
            End Get
            Set
                Me.idSpisField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This and the following lower-case properties keep their exact spelling as element names.
        ''' They are free text as far as this class goes, so any coded values they carry are not
        ''' checked here.
        ''' </summary>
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
        
        ''' <summary>
        ''' Plain String, like its neighbours. An empty string is written as an empty element, while
        ''' Nothing writes no element at all.
        ''' </summary>
        Public Property typpisemnosti() As String
            Get
                Return Me.typpisemnostiField
            End Get
            Set
                Me.typpisemnostiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Starts a long run of String properties that share one prefix. They are written one after
        ''' another in this order, so the receiver sees them as a contiguous block after
        ''' typpisemnosti.
        ''' </summary>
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
        
        ''' <summary>
        ''' Independent of the name properties around it. The class does not require either this or
        ''' the personal-name fields to be filled, so a record may carry both, one or neither.
        ''' </summary>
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
        
        ''' <summary>
        ''' Unlike cAdresa.DatumNarozeni, which is a Date, this one is a String. Copying between the
        ''' two classes needs an explicit parse or format step, and with Option Strict Off an
        ''' implicit conversion would compile and could fail only at run time on bad text.
        ''' </summary>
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
        
        ''' <summary>
        ''' Address parts are split across several String properties. Nothing here joins or checks
        ''' them, so a caller that needs one address line must build it.
        ''' </summary>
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
        
        ''' <summary>
        ''' Held as String, so values with letters or leading zeros round-trip unchanged. Turning
        ''' this into a numeric type would change both the XML schema and what is accepted.
        ''' </summary>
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
        
        ''' <summary>
        ''' Free text with no format check. Whatever is set is escaped for XML by the serializer and
        ''' restored on reading.
        ''' </summary>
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
        
        ''' <summary>
        ''' Last of the prefixed block. In cEvidKarta3 it is followed by the three document members,
        ''' which cEvidKarta2 does not have.
        ''' </summary>
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
        
        ''' <summary>
        ''' String that precedes the binary members. Its position in the sequence keeps it before
        ''' DataDokumentu in the output.
        ''' </summary>
        Public Property NazevDokumentu() As String
            Get
                Return Me.nazevDokumentuField
            End Get
            Set
                Me.nazevDokumentuField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The base64Binary data type makes XmlSerializer write the array as base64 text. Every 3
        ''' bytes become 4 characters, and the last group is padded, so a 10-byte array becomes 16
        ''' characters (4 groups of 4) and a 1-byte array becomes 4.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property DataDokumentu() As Byte()
            Get
                ' Returns the stored array itself, not a copy. Writing into the returned array
                ' changes what this object will serialize next.
                Return Me.dataDokumentuField
            End Get
            Set
                ' Keeps the caller's array reference. Later changes by the caller to that array
                ' are seen here, and the same array may end up shared by several objects.
                Me.dataDokumentuField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same base64Binary encoding as DataDokumentu, with the same size growth of 4 characters
        ''' per 3 bytes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property BK() As Byte()
            Get
                ' As with DataDokumentu, the getter returns the stored array reference directly.
                Return Me.bkField
            End Get
            Set
                Me.bkField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cEvidKarta2
        Inherits Object
        
        ''' <summary>
        ''' cEvidKarta2 repeats the members of cEvidKarta3 up to odesilatelUtvar but has no document
        ''' name or byte arrays. The two classes share no base type besides Object, so moving data
        ''' between them means copying each property by hand.
        ''' </summary>
        Private jIDField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Always written, 0 when unset, as in cEvidKarta3.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Always written as true or false, False when unset.
        ''' </summary>
        Private jeStornoField As Boolean
        
        ''' <summary>
        ''' Always written, and 0 when an incoming record lacks the element.
        ''' </summary>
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
        ''' The element name is JID, as in cEvidKarta3. Matching names mean the same XML element
        ''' text maps to either class, but the XML type name written for the record differs because
        ''' it comes from the class name.
        ''' </summary>
        Public Property JID() As String
            Get
                Return Me.jIDField
            End Get
            Set
                Me.jIDField = value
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
        
        ''' <summary>
        ''' A String with no format check, as in cEvidKarta3.
        ''' </summary>
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer element ID. Because it is always present, a receiver cannot tell an unset key
        ''' from a real 0.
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
        ''' Separate from ID only by name and casing. Both are written independently.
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
        
        ''' <summary>
        ''' The sender block runs in the same order as in cEvidKarta3. Keeping the two blocks in the
        ''' same order keeps the shared elements in matching positions.
        ''' </summary>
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
        
        ''' <summary>
        ''' String here as well, so no date conversion happens on serialization.
        ''' </summary>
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
        
        ''' <summary>
        ''' Kept as a String for the same reason as in cEvidKarta3: any text round-trips unchanged.
        ''' </summary>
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
        
        ''' <summary>
        ''' The last member of cEvidKarta2. Nothing follows it in the sequence.
        ''' </summary>
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cPodnik
        Inherits Object
        
        ''' <summary>
        ''' cPodnik is a flat record of thirteen strings. Each is omitted from the XML when Nothing
        ''' and written as an empty element when set to an empty string.
        ''' </summary>
        Private jmenoField As String
        
        Private prijmeniField As String
        
        Private obchjmenoField As String
        
        Private uvpField As String
        
        ''' <summary>
        ''' A String like the rest. Nothing enforces that the address parts here agree with
        ''' kompletniadresatField.
        ''' </summary>
        Private obecField As String
        
        Private cdField As String
        
        Private corField As String
        
        Private pscField As String
        
        Private dodacipostaField As String
        
        ''' <summary>
        ''' Stored on its own and not built from the separate parts above. Changing a part does not
        ''' update this value, and the reverse is also true.
        ''' </summary>
        Private kompletniadresatField As String
        
        Private uidField As String
        
        ''' <summary>
        ''' The field is named iDDSField, but the element name comes from the property IDDS.
        ''' Renaming only the field leaves the XML the same but changes what the runtime
        ''' Serializable field-based formatters write.
        ''' </summary>
        Private iDDSField As String
        
        Private statField As String
        
        ''' <summary>
        ''' Lower-case element names are used throughout this class. A receiver that uses
        ''' capitalised names would not match them, because XML names are case-sensitive.
        ''' </summary>
        Public Property jmeno() As String
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
        
        Public Property prijmeni() As String
            Get
                Return Me.prijmeniField
            End Get
            Set
                Me.prijmeniField = value
            End Set
        End Property
        
        Public Property obchjmeno() As String
            Get
                Return Me.obchjmenoField
            End Get
            Set
                Me.obchjmenoField = value
            End Set
        End Property
        
        Public Property uvp() As String
            Get
                Return Me.uvpField
            End Get
            Set
                Me.uvpField = value
            End Set
        End Property
        
        Public Property obec() As String
            Get
                Return Me.obecField
            End Get
            Set
                Me.obecField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Short property names such as cd and cor are used as element names exactly as spelled.
        ''' </summary>
        Public Property cd() As String
            Get
                Return Me.cdField
            End Get
            Set
                Me.cdField = value
            End Set
        End Property
        
        Public Property cor() As String
            Get
                Return Me.corField
            End Get
            Set
                Me.corField = value
            End Set
        End Property
        
        Public Property psc() As String
            Get
                Return Me.pscField
            End Get
            Set
                Me.pscField = value
            End Set
        End Property
        
        Public Property dodaciposta() As String
            Get
                Return Me.dodacipostaField
            End Get
            Set
                Me.dodacipostaField = value
            End Set
        End Property
        
        Public Property kompletniadresat() As String
            Get
                Return Me.kompletniadresatField
            End Get
            Set
                Me.kompletniadresatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' String key with no format check. Empty and Nothing are serialized differently: an empty
        ''' element versus no element.
        ''' </summary>
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same element name as cAdresa.IDDS, but the two classes are unrelated types, so a value
        ''' moves between them only by explicit assignment.
        ''' </summary>
        Public Property IDDS() As String
            Get
                Return Me.iDDSField
            End Get
            Set
                Me.iDDSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last in the sequence for cPodnik.
        ''' </summary>
        Public Property stat() As String
            Get
                Return Me.statField
            End Get
            Set
                Me.statField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cDokument
        Inherits Object
        
        ''' <summary>
        ''' cDokument carries its content as a String rather than a byte array. Unlike
        ''' DataDokumentu, the serializer does no base64 work here, so the caller must already hold
        ''' base64 text, and the serializer writes it as ordinary text.
        ''' </summary>
        Private base64Field As String
        
        Private nazevField As String
        
        Private typDokumentField As String
        
        ''' <summary>
        ''' Whatever string is set is sent as is. If it is not valid base64, that surfaces only when
        ''' the other side decodes it, because nothing here checks it.
        ''' </summary>
        Public Property base64() As String
            Get
                Return Me.base64Field
            End Get
            Set
                Me.base64Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain String, written after base64 in the sequence.
        ''' </summary>
        Public Property Nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text. Nothing ties it to the content in base64, so the two can disagree without any
        ''' error here.
        ''' </summary>
        Public Property TypDokument() As String
            Get
                Return Me.typDokumentField
            End Get
            Set
                Me.typDokumentField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cPocetNevyrizene
        Inherits Object
        
        ''' <summary>
        ''' cPocetNevyrizene pairs one String with two Integer counts. The string is omitted when
        ''' Nothing, while both counts are always written.
        ''' </summary>
        Private uzivatelField As String
        
        Private pocetDokumentuField As Integer
        
        Private pocetZpravField As Integer
        
        Public Property Uzivatel() As String
            Get
                Return Me.uzivatelField
            End Get
            Set
                Me.uzivatelField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer count, always written. A reply without this element deserializes to 0, the same
        ''' as a real zero.
        ''' </summary>
        Public Property PocetDokumentu() As Integer
            Get
                Return Me.pocetDokumentuField
            End Get
            Set
                Me.pocetDokumentuField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as PocetDokumentu. Negative values are not rejected by this class.
        ''' </summary>
        Public Property PocetZprav() As Integer
            Get
                Return Me.pocetZpravField
            End Get
            Set
                Me.pocetZpravField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cEvidKartaOddil
        Inherits Object
        
        ''' <summary>
        ''' cEvidKartaOddil starts with CisloEvidencni instead of JID and adds OddilSpisu and
        ''' CJOdesilatel. The rest follows the cEvidKarta2 layout, but the different first element
        ''' means its XML does not line up position for position with the other card classes.
        ''' </summary>
        Private cisloEvidencniField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Always written, 0 when unset.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Always written as true or false.
        ''' </summary>
        Private jeStornoField As Boolean
        
        ''' <summary>
        ''' Always written, 0 when unset or absent from incoming XML.
        ''' </summary>
        Private idSpisField As Integer
        
        Private skartacniznakField As String
        
        Private skartacnilhutaField As String
        
        Private spisovyznakField As String
        
        Private spisovypodznakField As String
        
        Private znackaField As String
        
        Private typpisemnostiField As String
        
        ''' <summary>
        ''' Integer placed between typpisemnosti and the sender block. Its position in declaration
        ''' order is where it appears in the output, and it is always written, 0 when unset.
        ''' </summary>
        Private oddilSpisuField As Integer
        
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
        ''' String placed after the whole sender block. It is separate from odesilatelCj, and
        ''' setting one does not affect the other.
        ''' </summary>
        Private cJOdesilatelField As String
        
        ''' <summary>
        ''' The element name is CisloEvidencni. Code that fills this class from a cEvidKarta2 has no
        ''' JID here to copy into.
        ''' </summary>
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
        
        ''' <summary>
        ''' Always present in the XML. 0 is both the unset value and what an incoming record without
        ''' the element yields.
        ''' </summary>
        Public Property OddilSpisu() As Integer
            Get
                Return Me.oddilSpisuField
            End Get
            Set
                Me.oddilSpisuField = value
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
        
        ''' <summary>
        ''' Independent of CJOdesilatel at the end of the class. Each is written as its own element.
        ''' </summary>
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
        ''' The capital letters CJ are part of the element name. The backing field uses cJ, which
        ''' only matters to field-based runtime serialization.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class Output1
        Inherits Object
        
        ''' <summary>
        ''' Output1 holds two strings and nothing else shown. A reply missing either element leaves
        ''' that property Nothing, so callers should test for Nothing before using the text.
        ''' </summary>
        Private kodField As String
        
        Private vysledekField As String
        
        ''' <summary>
        ''' Lower-case element name kod, as spelled.
        ''' </summary>
        Public Property kod() As String
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain String, returned as received with no parsing.
        ''' </summary>
        Public Property vysledek() As String
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class Input1
        Inherits Object
        
        ''' <summary>
        ''' Input1 mixes three strings with one Date. The strings are omitted when Nothing, and the
        ''' Date is always written.
        ''' </summary>
        Private nazevField As String
        
        Private icoField As String
        
        Private param1Field As String
        
        ''' <summary>
        ''' Date is a value type with no "Specified" flag, so it is always written as an
        ''' xs:dateTime. If never set, it sends Date.MinValue rather than leaving the element out.
        ''' </summary>
        Private dat1Field As Date
        
        Public Property nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain String. No length or digit check is made here.
        ''' </summary>
        Public Property ico() As String
            Get
                Return Me.icoField
            End Get
            Set
                Me.icoField = value
            End Set
        End Property
        
        Public Property param1() As String
            Get
                Return Me.param1Field
            End Get
            Set
                Me.param1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is written with the serializer's dateTime formatting. A Date with Kind
        ''' Unspecified carries no offset in the text, so the receiver cannot tell which time zone
        ''' was meant.
        ''' </summary>
        Public Property dat1() As Date
            Get
                Return Me.dat1Field
            End Get
            Set
                Me.dat1Field = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cAdresa
        Inherits Object
        
        ''' <summary>
        ''' cAdresa is the element type of cSdruzenyAdresar.adresy. JeFyzickaOsoba is always written
        ''' as true or false, False when unset, and nothing here enforces which name fields must be
        ''' filled for either value.
        ''' </summary>
        Private jeFyzickaOsobaField As Boolean
        
        Private nazevFirmaField As String
        
        Private doplnekNazvuField As String
        
        ''' <summary>
        ''' String. Nothing ties it to JeFyzickaOsoba, so it may be filled whatever the flag says.
        ''' </summary>
        Private prijmeniField As String
        
        Private jmenoField As String
        
        Private uliceField As String
        
        ''' <summary>
        ''' Stored as a String, so values with letters round-trip unchanged.
        ''' </summary>
        Private cisloOrientacniField As String
        
        Private cisloPopisneField As String
        
        Private obecField As String
        
        Private pscField As String
        
        Private poboxField As String
        
        Private dodacipostaField As String
        
        Private uidField As String
        
        ''' <summary>
        ''' Kept separately from the individual address parts. It is neither built from them nor
        ''' checked against them.
        ''' </summary>
        Private kompletniAdresaField As String
        
        Private statField As String
        
        Private iDDSField As String
        
        ''' <summary>
        ''' Date, always written. If left unset, it goes out as Date.MinValue, so a receiver sees a
        ''' real-looking value rather than an absent one.
        ''' </summary>
        Private datumNarozeniField As Date
        
        ''' <summary>
        ''' The element is always present, so a missing flag cannot be signalled. The receiver
        ''' always gets an explicit true or false.
        ''' </summary>
        Public Property JeFyzickaOsoba() As Boolean
            Get
                Return Me.jeFyzickaOsobaField
            End Get
            Set
                Me.jeFyzickaOsobaField = value
            End Set
        End Property
        
        Public Property NazevFirma() As String
            Get
                Return Me.nazevFirmaField
            End Get
            Set
                Me.nazevFirmaField = value
            End Set
        End Property
        
        Public Property doplnekNazvu() As String
            Get
                Return Me.doplnekNazvuField
            End Get
            Set
                Me.doplnekNazvuField = value
            End Set
        End Property
        
        Public Property Prijmeni() As String
            Get
                Return Me.prijmeniField
            End Get
            Set
                Me.prijmeniField = value
            End Set
        End Property
        
        Public Property Jmeno() As String
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
        
        Public Property Ulice() As String
            Get
                Return Me.uliceField
            End Get
            Set
                Me.uliceField = value
            End Set
        End Property
        
        Public Property CisloOrientacni() As String
            Get
                Return Me.cisloOrientacniField
            End Get
            Set
                Me.cisloOrientacniField = value
            End Set
        End Property
        
        Public Property CisloPopisne() As String
            Get
                Return Me.cisloPopisneField
            End Get
            Set
                Me.cisloPopisneField = value
            End Set
        End Property
        
        Public Property obec() As String
            Get
                Return Me.obecField
            End Get
            Set
                Me.obecField = value
            End Set
        End Property
        
        Public Property psc() As String
            Get
                Return Me.pscField
            End Get
            Set
                Me.pscField = value
            End Set
        End Property
        
        Public Property pobox() As String
            Get
                Return Me.poboxField
            End Get
            Set
                Me.poboxField = value
            End Set
        End Property
        
        Public Property dodaciposta() As String
            Get
                Return Me.dodacipostaField
            End Get
            Set
                Me.dodacipostaField = value
            End Set
        End Property
        
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
            End Set
        End Property
        
        Public Property KompletniAdresa() As String
            Get
                Return Me.kompletniAdresaField
            End Get
            Set
                Me.kompletniAdresaField = value
            End Set
        End Property
        
        Public Property Stat() As String
            Get
                Return Me.statField
            End Get
            Set
                Me.statField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is IDDS from the property. The field name differs in casing only.
        ''' </summary>
        Public Property IDDS() As String
            Get
                Return Me.iDDSField
            End Get
            Set
                Me.iDDSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the String date members in the card classes, this one goes through dateTime
        ''' formatting on write and parsing on read. Malformed text in incoming XML makes
        ''' deserialization fail rather than leaving the value unset.
        ''' </summary>
        Public Property DatumNarozeni() As Date
            Get
                Return Me.datumNarozeniField
            End Get
            Set
                Me.datumNarozeniField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.veldero.cz/")>  _
    Partial Public Class cSdruzenyAdresar
        Inherits Object
        
        ''' <summary>
        ''' cSdruzenyAdresar groups several strings with an array of cAdresa. It is the only class
        ''' here that nests another of these types.
        ''' </summary>
        Private uidField As String
        
        Private nazevField As String
        
        Private zkratkaField As String
        
        Private popisField As String
        
        ''' <summary>
        ''' Array of cAdresa. Nothing omits the adresy element, while a zero-length array writes an
        ''' empty adresy wrapper, so the receiver can tell no list from an empty one.
        ''' </summary>
        Private adresyField() As cAdresa
        
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
            End Set
        End Property
        
        Public Property nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        Public Property zkratka() As String
            Get
                Return Me.zkratkaField
            End Get
            Set
                Me.zkratkaField = value
            End Set
        End Property
        
        Public Property popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without XmlArray or XmlElement attributes, XmlSerializer writes an adresy wrapper
        ''' element with one child per entry, named after the cAdresa type. A Nothing entry inside
        ''' the array is written as an element marked xsi:nil.
        ''' </summary>
        Public Property adresy() As cAdresa()
            Get
                ' Returns the stored array itself. Replacing an entry through the returned array
                ' changes this object's next serialization.
                Return Me.adresyField
            End Get
            Set
                ' Keeps the caller's array. Arrays have fixed length, so adding addresses means
                ' building a longer array and setting it here again.
                Me.adresyField = value
            End Set
        End Property
    End Class
    
End Namespace
