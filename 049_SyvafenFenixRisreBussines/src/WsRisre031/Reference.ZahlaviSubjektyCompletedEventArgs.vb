' Holds the data classes for a budget messaging exchange and the completion arguments for its
' asynchronous calls. Messages nest: an envelope body carries either an InboxType or a
' RisreZpravaType, and a RisreZpravaType carries one payload chosen from many element types, named
' through a separate choice enum; RozpoctoveOpatreniType is one such payload. Sender and recipient
' subjects identify a party by one of two identifier subtypes and point to a PersonType. The data
' classes are plain properties over private fields with no logic, so the XmlSerializer attributes
' alone decide the XML shape. Each completion class keeps the call's result array and returns its
' first entry as an EnvelopeType, but only after rethrowing any stored error or cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WsRisre031
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpoctoveOpatreniType
        
        ''' <summary>
        ''' Each private field backs the property of the same name below, and the setters store
        ''' whatever they are given with no checks. A reference-typed field left Nothing makes the
        ''' serializer leave that element out. Keep the property order: no Order attributes are set,
        ''' so the element sequence follows the declared members, and a schema sequence may reject a
        ''' reordered one.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        ''' <summary>
        ''' Rok is independent of AplikaceHlavickaRok further down; nothing in this class keeps the
        ''' two years in step.
        ''' </summary>
        Private rokField As RokType
        
        ''' <summary>
        ''' DokladPuvodniCislo1Type is a different type from the DokladOpravnyCisloType field below,
        ''' so the compiler will not let one number be assigned where the other is expected.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        ''' <summary>
        ''' This field and the next share DokladDatumType but map to separate elements, and
        ''' assigning one never changes the other.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType
        
        ''' <summary>
        ''' No XmlElement name is given, so the element is named after the property,
        ''' DokladDatumZaneseniEvidenceChronologicka; renaming the property renames the XML element.
        ''' </summary>
        Private dokladDatumZaneseniEvidenceChronologickaField As DokladDatumType
        
        Private operaceTypField As OperaceTypType
        
        ''' <summary>
        ''' Both CisloJednaci fields use CisloJednaciType and differ only in element name, so
        ''' swapping the two assignments would swap the XML elements without any compile error.
        ''' </summary>
        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType
        
        Private cisloJednaciKapitolaField As CisloJednaciType
        
        ''' <summary>
        ''' Unlike the paired CisloJednaci fields, the two Pracovnik fields have different types, so
        ''' each side's value has to be built with its own type.
        ''' </summary>
        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType
        
        Private pracovnikKapitolaField As PracovnikKapitolaType
        
        Private dokladTextField As DokladTextType
        
        Private textDoprovodnyField As TextDoprovodnyType
        
        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType
        
        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType
        
        Private dokladOpravnyCisloField As DokladOpravnyCisloType
        
        Private zamestnanostRegulaceField As RozpoctoveOpatreniZamestnanostRegulaceType
        
        ''' <summary>
        ''' Line items start as Nothing, and Polozka elements are written only once an array is
        ''' assigned.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType
        
        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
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
        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set
                Me.dokladPuvodniDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDatumZaneseniEvidenceChronologicka() As DokladDatumType
            Get
                Return Me.dokladDatumZaneseniEvidenceChronologickaField
            End Get
            Set
                Me.dokladDatumZaneseniEvidenceChronologickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set
                Me.pracovnikKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set
                Me.dokladTextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set
                Me.textDoprovodnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                Return Me.dokladOpravnyCisloField
            End Get
            Set
                Me.dokladOpravnyCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZamestnanostRegulace() As RozpoctoveOpatreniZamestnanostRegulaceType
            Get
                Return Me.zamestnanostRegulaceField
            End Get
            Set
                Me.zamestnanostRegulaceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                ' Returns the stored array itself. .NET arrays have a fixed length, so adding an
                ' item means building and assigning a new array.
                Return Me.polozkaField
            End Get
            Set
                ' Keeps the caller's array instance, so later changes to its elements show up when
                ' the message is serialized. XmlElementAttribute rather than XmlArray is applied,
                ' so there is no wrapper element: an array of three items becomes three sibling
                ' Polozka elements directly inside this type's element.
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
    Partial Public Class RisreZpravaType
        
        ''' <summary>
        ''' Holds the one payload object. Its runtime type must be one of the types listed on Item,
        ''' for example RozpoctoveOpatreniType for the RozpoctoveOpatreni element.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Records which listed element name Item is written under, and after reading, which
        ''' element was found. XmlChoiceIdentifier on Item finds this member by the name
        ''' ItemElementName, so renaming the property breaks that link.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DavkaBankaUcetVlastnik", GetType(DavkaBankaUcetVlastnikType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaBankaUcetVlastnikVysledek", GetType(DavkaBankaUcetVlastnikVysledekType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaDotaz", GetType(DavkaDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaOdpoved", GetType(DavkaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaPreuctovaniSkutecnosti", GetType(DavkaPreuctovaniSkutecnostiType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaPreuctovaniSkutecnostiVysledek", GetType(DavkaPreuctovaniSkutecnostiVysledekType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnosti", GetType(PreuctovaniSkutecnostiType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiDotaz", GetType(PreuctovaniSkutecnostiDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiOdpoved", GetType(PreuctovaniSkutecnostiOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiVypis", GetType(PreuctovaniSkutecnostiVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("Rezervace", GetType(RezervaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceDotaz", GetType(RezervaceDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", GetType(RezervaceOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVypis", GetType(RezervaceVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", GetType(RezervaceZmenaType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", GetType(RezervaceZmenaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStavOdpoved", GetType(RozpocetCerpaniStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStavPozadavek", GetType(RozpocetCerpaniStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetStavOdpoved", GetType(RozpocetStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetStavPozadavek", GetType(RozpocetStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", GetType(RozpoctoveOpatreniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", GetType(RozpoctoveOpatreniIdentifikaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", GetType(RozpoctoveOpatreniOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", GetType(RozpoctoveOpatreniVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamBankaUcetVlastnik", GetType(SeznamBankaUcetVlastnikType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamBankaUcetVlastnikOdpoved", GetType(SeznamBankaUcetVlastnikOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SkutecnostStavOdpoved", GetType(SkutecnostStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SkutecnostStavPozadavek", GetType(SkutecnostStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("VykazOdpoved", GetType(VykazOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPozadavek", GetType(VykazPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", GetType(ZpracovaniHlaseniType)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As Object
            Get
                ' Element names do not always match type names: RozpoctoveOpatreniDotaz carries a
                ' RozpoctoveOpatreniIdentifikaceType and ZpracovaniChyba carries a
                ' ZpracovaniHlaseniType. Callers can check ItemElementName to know which cast
                ' applies to the returned Object.
                Return Me.itemField
            End Get
            Set
                ' Setting Item does not update ItemElementName. Set both together, for example a
                ' RezervaceType value with the Rezervace choice, or the serializer stops with an
                ' InvalidOperationException when it finds the pair inconsistent.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                ' XmlIgnore keeps this value from being written as an element of its own; the
                ' serializer only reads it to pick Item's element name.
                Return Me.itemElementNameField
            End Get
            Set
                ' An unset value is the enum's zero value, so a message built without setting it
                ' pairs Item with whichever element that value names.
                Me.itemElementNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class EnvelopeBodyType
        
        ''' <summary>
        ''' Holds either an InboxType or a RisreZpravaType. The serializer derives the element name,
        ''' Inbox or ZpravaRisre, from the runtime type, so unlike RisreZpravaType no choice field
        ''' is needed. ZpravaRisre is written in the Risre namespace rather than the Messaging
        ''' namespace of this class.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' ID is written as an attribute of schema type xs:ID. The schema requires an XML name that
        ''' does not start with a digit and is unique within the document.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Inbox", GetType(InboxType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaRisre", GetType(RisreZpravaType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                ' Values of any type other than the two listed have no element mapping and cannot
                ' be written.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                ' Assigning Nothing leaves the ID attribute out of the written element.
                Me.idField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class SequenceType
        
        Private sequenceIdField As MessageIdType
        
        ''' <summary>
        ''' PartNumber and PartCount are strings although their schema type is positiveInteger. A
        ''' value such as "12" is held and written as text, and this class does not reject "0" or
        ''' "-1".
        ''' </summary>
        Private partNumberField As String
        
        Private partCountField As String
        
        '''<remarks/>
        Public Property SequenceId() As MessageIdType
            Get
                Return Me.sequenceIdField
            End Get
            Set
                Me.sequenceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set
                ' No parsing happens on set. Code that compares PartNumber with PartCount must
                ' convert both first, because as strings "10" sorts before "9".
                Me.partNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property PartCount() As String
            Get
                Return Me.partCountField
            End Get
            Set
                ' Stored as given; leaving it Nothing omits the PartCount element.
                Me.partCountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class AuthenticationType
        
        ''' <summary>
        ''' All three members use TextType1, not the TextType used by the subject classes, so values
        ''' cannot be moved between them without conversion.
        ''' </summary>
        Private identificationField As TextType1
        
        Private passwordField As TextType1
        
        Private methodField As TextType1
        
        '''<remarks/>
        Public Property Identification() As TextType1
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As TextType1
            Get
                Return Me.passwordField
            End Get
            Set
                ' Password is an ordinary property like the other two; whatever is assigned is
                ' serialized as element content in the same way.
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Method() As TextType1
            Get
                Return Me.methodField
            End Get
            Set
                Me.methodField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class RecipientSubjectType
        
        ''' <summary>
        ''' Item is written as an IC element when it holds a SubjektICOType and as a SubjectId
        ''' element when it holds a SubjectIdType; the runtime type selects the element, and both
        ''' land in the Common namespace.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        ''' <summary>
        ''' This and the following members are placed in the Common namespace by their XmlElement
        ''' attributes, while the class itself is typed in the Messaging namespace.
        ''' </summary>
        Private subjectUnitIdField As SubjectUnitIdType
        
        Private subjectNameField As TextType
        
        ''' <summary>
        ''' ModuleType is an empty subclass of IdentifikatorType, so it carries only the base type's
        ''' data under its own XML type name.
        ''' </summary>
        Private moduleField As ModuleType
        
        Private responsiblePersonField As PersonType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                ' A plain IdentifikatorType instance matches neither listed element, so assign one
                ' of the two subtypes.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set
                Me.subjectUnitIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set
                Me.subjectNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property [Module]() As ModuleType
            Get
                ' Module is a Visual Basic keyword, hence the brackets; the XML element is still
                ' named Module.
                Return Me.moduleField
            End Get
            Set
                Me.moduleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ResponsiblePerson() As PersonType
            Get
                Return Me.responsiblePersonField
            End Get
            Set
                ' Links the subject to a PersonType holding name, email, identifiers and phone
                ' numbers.
                Me.responsiblePersonField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Partial Public Class SubjectIdType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Partial Public Class ModuleType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Partial Public Class PersonType
        
        ''' <summary>
        ''' Every member here is a single optional element except PhoneNumber, which repeats and is
        ''' backed by an array.
        ''' </summary>
        Private personNameField As TextType
        
        ''' <summary>
        ''' EmailType is typed in the CommonTypes namespace, but as an element here it takes
        ''' PersonType's namespace because its property gives no XmlElement namespace.
        ''' </summary>
        Private emailField As EmailType
        
        Private personIdField As PersonIdType
        
        Private userNameField As UserNameType
        
        Private certificateIdField As KodType
        
        ''' <summary>
        ''' Nothing writes no PhoneNumber elements; an array of two writes two sibling PhoneNumber
        ''' elements with no wrapper.
        ''' </summary>
        Private phoneNumberField() As FaxTelefonCisloType
        
        '''<remarks/>
        Public Property PersonName() As TextType
            Get
                Return Me.personNameField
            End Get
            Set
                Me.personNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As EmailType
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PersonId() As PersonIdType
            Get
                Return Me.personIdField
            End Get
            Set
                Me.personIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As UserNameType
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CertificateId() As KodType
            Get
                Return Me.certificateIdField
            End Get
            Set
                Me.certificateIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PhoneNumber")>  _
        Public Property PhoneNumber() As FaxTelefonCisloType()
            Get
                Return Me.phoneNumberField
            End Get
            Set
                ' Keeps the array instance the caller passed in, so later changes to its entries
                ' are seen at serialization.
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Partial Public Class EmailType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Partial Public Class PersonIdType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Partial Public Class FaxTelefonCisloType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class SenderSubjectType
        
        ''' <summary>
        ''' Same fields and element mapping as RecipientSubjectType, but a separate class, so a
        ''' recipient instance cannot be used where a sender is expected.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        Private subjectUnitIdField As SubjectUnitIdType
        
        Private subjectNameField As TextType
        
        Private moduleField As ModuleType
        
        Private responsiblePersonField As PersonType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                ' As for the recipient, only SubjektICOType or SubjectIdType values can be written
                ' here.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set
                Me.subjectUnitIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set
                Me.subjectNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property [Module]() As ModuleType
            Get
                Return Me.moduleField
            End Get
            Set
                ' Bracketed for the same keyword reason as in RecipientSubjectType; the element
                ' name stays Module.
                Me.moduleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ResponsiblePerson() As PersonType
            Get
                Return Me.responsiblePersonField
            End Get
            Set
                Me.responsiblePersonField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B26_DPSKData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the result array handed to the constructor. Only index 0 is ever read, and any
        ''' further entries are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can construct these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor stores exception, cancelled and userState, which later back
            ' Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept as passed. If Nothing is passed with no error and no
            ' cancellation, reading Envelope throws a NullReferenceException.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' one is set, or else an InvalidOperationException when Cancelled is true. The
                ' cast below runs only when both are clear.
                Me.RaiseExceptionIfNecessary
                ' Converts the first result. A non-EnvelopeType object throws an
                ' InvalidCastException, a Nothing entry returns Nothing, and an empty array throws
                ' an IndexOutOfRangeException.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B15_REZData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The same single-result pattern as the class above: the array is set once in the
        ''' constructor and cannot be replaced afterwards.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Because the check comes first, a handler that ignores Error and Cancelled still
                ' gets the original failure, raised here inside a TargetInvocationException rather
                ' than as a confusing cast or index error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B11_INBOXRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The body is identical to the other completion classes; only the class name differs.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Handlers can read Error and Cancelled first to avoid this throw, since those
                ' properties are available without any check.
                Me.RaiseExceptionIfNecessary
                ' Nothing is cached, so each read of Envelope repeats both the check and the cast.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B28_DBUVData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState is passed through untouched, so a caller can match this completion to the call
        ''' that started it by comparing UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' When both an exception and cancelled are set, Error is tested first, so the
                ' error is what gets raised.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The exception and cancelled arguments are stored independently; the constructor does not
        ''' reconcile them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' For example, results holding one EnvelopeType with no error returns that
                ' envelope, while results holding a String throws an InvalidCastException.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B27_SBUVData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' As in the other classes, the arguments are only stored here; no check runs until
        ''' Envelope is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' A cancelled completion with no error raises an InvalidOperationException at this
                ' point, and results is never touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B17_CERORqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' results is an Object array, and only its first slot is treated as the envelope.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Reading Envelope from a failed completion throws every time; the stored error is
                ' never cleared.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B111_VYKAZRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract as the classes above: results is assigned last, after the base
        ''' state is set.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' A result array such as {envelope, other} returns only envelope; the second entry
                ' is ignored.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B110_PSKData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Stores the arguments without copying the array, so changes made later to its first slot
        ''' change what Envelope returns.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' Envelope is read-only, so consumers cannot replace the result through these
                ' arguments.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B24_REZAKTData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The identical pattern again; a change to the result handling has to be repeated in every
        ''' completion class here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing first entry passes the cast and returns Nothing, so callers should
                ' test the envelope before using it.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B23_ROPData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Only code inside the assembly can build these arguments, because the constructor is
        ''' Friend.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' The same error-first order as the other classes: the check, then the cast of
                ' results(0).
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B25_PSKData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Stores the result array as given, with no length or type check at construction.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' A wrong type in the first slot surfaces only here, as an InvalidCastException,
                ' not when the arguments are created.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B14_ROPData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The same base-state-then-results order as the constructors above.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same check-then-cast sequence; with no error and an EnvelopeType at index 0 the
                ' envelope is returned unchanged.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B16_STRORqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The last completion class, with the same body as every other one here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws the stored failure before anything else, as in the classes above.
                Me.RaiseExceptionIfNecessary
                ' Returns the first result as an EnvelopeType, with the same exceptions for an
                ' empty array or a wrong type as the other classes.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
End Namespace
