' Models a report in the SoupisDisponibilnihoMajetku schema namespace: the root
' MajetekDisponibilniSoupis holds a header and a list of rows, and each row describes one asset
' entry. Properties only store and return private fields. The only logic that affects the XML
' shape comes from the serializer attributes: the flattened row list, and a choice member whose
' element name depends on the type of the value assigned.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")>  _
    Partial Public Class MajetekDisponibilniSoupis
        
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Rows live in a plain array that the XmlElement attribute writes as repeated VykazRadek
        ''' elements with no wrapper. A Nothing or empty array yields a report with no rows.
        ''' </summary>
        Private vykazRadekField() As MajetekDisponibilniSoupisVykazRadek
        
        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As MajetekDisponibilniSoupisVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")>  _
    Partial Public Class MajetekDisponibilniSoupisVykazRadek
        
        ''' <summary>
        ''' The row fields are written in declaration order: account, value, currency,
        ''' foreign-currency value, the choice element, then the note.
        ''' </summary>
        Private ucetSyntetickyField As UcetSyntetickyCisloType
        
        Private oceneniHodnotaRealnaField As FinancniCastkaKladnaType
        
        ''' <summary>
        ''' Mena and OceneniMenaCizi are independent fields; the class does not require a currency
        ''' code when a foreign-currency amount is set, or the reverse.
        ''' </summary>
        Private menaField As MenaKodVycetType
        
        Private oceneniMenaCiziField As FinancniCastkaKladnaType
        
        ''' <summary>
        ''' Item holds exactly one of two alternatives, and its runtime type decides which element
        ''' is used. A DatumXMLOmezenyRozsahType value is written as LikviditaDatum and a PocetType
        ''' value as LikviditaTermin; on reading, the element name decides which of the two types is
        ''' created.
        ''' </summary>
        Private itemField As Object
        
        Private poznamkaField As ZaznamFinancniText60Type
        
        '''<remarks/>
        Public Property UcetSynteticky() As UcetSyntetickyCisloType
            Get
                Return Me.ucetSyntetickyField
            End Get
            Set
                Me.ucetSyntetickyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OceneniHodnotaRealna() As FinancniCastkaKladnaType
            Get
                Return Me.oceneniHodnotaRealnaField
            End Get
            Set
                Me.oceneniHodnotaRealnaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Mena() As MenaKodVycetType
            Get
                Return Me.menaField
            End Get
            Set
                Me.menaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OceneniMenaCizi() As FinancniCastkaKladnaType
            Get
                Return Me.oceneniMenaCiziField
            End Get
            Set
                Me.oceneniMenaCiziField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("LikviditaDatum", GetType(DatumXMLOmezenyRozsahType)),  _
         System.Xml.Serialization.XmlElementAttribute("LikviditaTermin", GetType(PocetType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                ' Declared As Object, so any value compiles here. XmlSerializer, however, throws
                ' an InvalidOperationException when serializing a type it was not told about, so
                ' only the two listed types can be written.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Poznamka() As ZaznamFinancniText60Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                ' The note is the last element of each row and, like the other fields, is stored
                ' as assigned, with no length or content check here.
                Me.poznamkaField = value
            End Set
        End Property
    End Class
    
End Namespace
