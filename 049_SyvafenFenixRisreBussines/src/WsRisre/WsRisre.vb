' Defines XML-serializable message bodies for a web service: sender and recipient subject
' descriptors, a contact person, two budget-state request filters and a PreuctovaniSkutecnosti
' record. Each class is a property bag in which every private field backs one public property, and
' XmlSerializer maps instances to elements in the Messaging, Common or Risre namespaces named by
' the attributes. Most constructors seed fields with new empty instances and zero-length arrays,
' so a fresh object usually returns usable values instead of Nothing. Data nests from the subject
' types through PersonType down to phone numbers, and from the request types down to repeated
' selection filters.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre
    
    ''' <summary>
    ''' Recipient side of a message; the type itself is in the Messaging namespace, but each child
    ''' element is written in the Common namespace, as every property attribute states.
    ''' DebuggerStepThrough makes the debugger step over these accessors rather than into them. Its
    ''' shape matches SenderSubjectType field for field, yet the two are distinct classes with no
    ''' shared base, so an instance of one cannot be assigned where the other is expected.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class RecipientSubjectType
        
        ''' <summary>
        ''' Holds either an IC or a SubjectId identifier; the field is declared as the common base
        ''' type, and the concrete instance stored here decides which element name is written.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        Private subjectUnitIdField As SubjectUnitIdType
        
        Private subjectNameField As TextType
        
        Private moduleField As ModuleType
        
        Private responsiblePersonField As PersonType
        
        ''' <summary>
        ''' Seeds every field with a new empty object, so a caller can fill nested values such as
        ''' ResponsiblePerson straight away without creating the holder first. Because these
        ''' children are not Nothing, a freshly built instance serializes them as elements even when
        ''' they carry no data.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The starting item is the base type itself, which matches neither of the two typed
            ' mappings on Item; the IC or SubjectId element name is chosen only once a
            ' SubjektICOType or SubjectIdType instance is assigned.
            Me.itemField = New IdentifikatorType
            Me.subjectUnitIdField = New SubjectUnitIdType
            Me.subjectNameField = New TextType
            Me.moduleField = New ModuleType
            Me.responsiblePersonField = New PersonType
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                ' When reading, XmlSerializer maps the element name back to a type: an IC element
                ' produces a SubjektICOType and a SubjectId element produces a SubjectIdType,
                ' which is stored here, so callers test the runtime type to learn which identifier
                ' arrived.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set
                ' None of the setters validate their input; assigning Nothing is accepted, and
                ' XmlSerializer then leaves that element out of the output.
                Me.subjectUnitIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set
                Me.subjectNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property [Module]() As ModuleType
            Get
                ' Square brackets escape Module, a Visual Basic keyword; the XML element name
                ' written is still Module.
                Return Me.moduleField
            End Get
            Set
                Me.moduleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ResponsiblePerson() As PersonType
            Get
                ' Returns the PersonType created in the constructor unless it was replaced, so its
                ' Email, PersonId and phone list can be filled in place through this reference.
                Return Me.responsiblePersonField
            End Get
            Set
                Me.responsiblePersonField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SenderSubjectType
        
        ''' <summary>
        ''' Sender counterpart of RecipientSubjectType with identical fields, element names and
        ''' namespaces; when the mapping of one changes, keep the other in step, since nothing
        ''' shared between the two classes enforces it.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        Private subjectUnitIdField As SubjectUnitIdType
        
        Private subjectNameField As TextType
        
        Private moduleField As ModuleType
        
        Private responsiblePersonField As PersonType
        
        ''' <summary>
        ''' Same seeding as the recipient constructor, including a base-typed identifier that has to
        ''' be replaced by one of the two mapped types before an IC or SubjectId element can be
        ''' chosen.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.itemField = New IdentifikatorType
            Me.subjectUnitIdField = New SubjectUnitIdType
            Me.subjectNameField = New TextType
            Me.moduleField = New ModuleType
            Me.responsiblePersonField = New PersonType
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                ' After deserialization this holds a SubjektICOType for an IC element or a
                ' SubjectIdType for a SubjectId element.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set
                Me.subjectUnitIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set
                Me.subjectNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property [Module]() As ModuleType
            Get
                ' Bracketed because Module is a Visual Basic keyword; the element name is
                ' unchanged.
                Return Me.moduleField
            End Get
            Set
                Me.moduleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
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
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Public Class PersonType
        
        ''' <summary>
        ''' Contact details for one person, in the Common namespace; properties without an element
        ''' attribute are written as elements named after the property in that namespace.
        ''' </summary>
        Private personNameField As TextType
        
        Private emailField As EmailType
        
        Private personIdField As PersonIdType
        
        Private userNameField As UserNameType
        
        Private certificateIdField As KodType
        
        ''' <summary>
        ''' Phone numbers serialize as repeated PhoneNumber elements directly under the person
        ''' element, with no wrapper element around the list.
        ''' </summary>
        Private phoneNumberField() As FaxTelefonCisloType
        
        Public Sub New()
            MyBase.New()
            Me.personNameField = New TextType
            Me.emailField = New EmailType
            Me.personIdField = New PersonIdType
            Me.userNameField = New UserNameType
            Me.certificateIdField = New KodType
            ' An upper bound of -1 gives a zero-length array, not Nothing, so Length checks and
            ' loops work on a new person; an empty array writes no PhoneNumber elements at all.
            Me.phoneNumberField = New FaxTelefonCisloType(-1) {}
        End Sub
        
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
                ' Returns the stored array itself, so assigning into its slots changes this
                ' person; adding a number needs a new, longer array, for example turning a
                ' one-number list into two by building a two-element array, copying the first
                ' entry and assigning it through the setter.
                Return Me.phoneNumberField
            End Get
            Set
                ' The caller's array is kept as given, not copied, so later edits the caller makes
                ' to its elements show up here too.
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetStavPozadavekType
        
        ''' <summary>
        ''' RozpocetStavPozadavekType pairs an external batch id and a StavDatum with seven
        ''' independent filter lists; each list's items serialize as repeated elements named after
        ''' the property in the Risre namespace, and an empty list writes nothing.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private stavDatumField As DatumType1
        
        Private mistoFinancniVyberField() As MistoFinancniVyberType
        
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        ''' <summary>
        ''' Seeds every field, so a fresh request has an empty batch id, an empty date holder and
        ''' seven zero-length filter arrays; callers add filters by assigning filled arrays through
        ''' the properties.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.davkaIdExterniField = New DavkaIdExterniType
            Me.stavDatumField = New DatumType1
            ' In Visual Basic, New T(-1) {} declares an upper bound of -1, which means an array
            ' with zero elements.
            Me.mistoFinancniVyberField = New MistoFinancniVyberType(-1) {}
            Me.zdrojVyberField = New ZdrojVyberType(-1) {}
            Me.paragrafVyberField = New ParagrafVyberType(-1) {}
            Me.polozkaRozpoctovaVyberField = New PolozkaRozpoctovaVyberType(-1) {}
            Me.strukturaPrijmovaVydajovaVyberField = New StrukturaPrijmovaVydajovaVyberType(-1) {}
            Me.edsSmvsAkceVyberField = New EdsSmvsAkceVyberType(-1) {}
            Me.ucelVyberField = New UcelVyberType(-1) {}
        End Sub
        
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
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                ' Returns the live array; because .NET arrays cannot grow, adding a filter means
                ' building a longer array, copying the old items and assigning it through the
                ' setter.
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetCerpaniStavPozadavekType
        
        ''' <summary>
        ''' RozpocetCerpaniStavPozadavekType repeats the fields of RozpocetStavPozadavekType, with
        ''' no shared base class, and adds StavDatumOd plus the JednotkaZaznamovaVyber,
        ''' JednotkaUzemniVyber and ZnakUcelovyVyber lists.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private stavDatumOdField As DatumType1
        
        Private stavDatumField As DatumType1
        
        Private mistoFinancniVyberField() As MistoFinancniVyberType
        
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        Private jednotkaZaznamovaVyberField() As JednotkaZaznamovaVyberType
        
        Private jednotkaUzemniVyberField() As JednotkaUzemniVyberType
        
        Private znakUcelovyVyberField() As ZnakUcelovyVyberType
        
        ''' <summary>
        ''' This constructor leaves stavDatumOdField and the last three filter arrays as Nothing. A
        ''' fresh request therefore omits StavDatumOd, JednotkaZaznamovaVyber, JednotkaUzemniVyber
        ''' and ZnakUcelovyVyber from its XML, and code that reads those properties must check for
        ''' Nothing before using Length or members.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.davkaIdExterniField = New DavkaIdExterniType
            Me.stavDatumField = New DatumType1
            ' The seven seeded filter lists start at zero length, like those in
            ' RozpocetStavPozadavekType, so only the newer lists need a Nothing check.
            Me.mistoFinancniVyberField = New MistoFinancniVyberType(-1) {}
            Me.zdrojVyberField = New ZdrojVyberType(-1) {}
            Me.paragrafVyberField = New ParagrafVyberType(-1) {}
            Me.polozkaRozpoctovaVyberField = New PolozkaRozpoctovaVyberType(-1) {}
            Me.strukturaPrijmovaVydajovaVyberField = New StrukturaPrijmovaVydajovaVyberType(-1) {}
            Me.edsSmvsAkceVyberField = New EdsSmvsAkceVyberType(-1) {}
            Me.ucelVyberField = New UcelVyberType(-1) {}
        End Sub
        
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
        Public Property StavDatumOd() As DatumType1
            Get
                ' Returns Nothing on a new instance until a date holder is assigned.
                Return Me.stavDatumOdField
            End Get
            Set
                Me.stavDatumOdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavDatum() As DatumType1
            Get
                ' Seeded by the constructor, so unlike StavDatumOd this is never Nothing on a
                ' fresh request.
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("UcelVyber")>  _
        Public Property UcelVyber() As UcelVyberType()
            Get
                Return Me.ucelVyberField
            End Get
            Set
                Me.ucelVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JednotkaZaznamovaVyber")>  _
        Public Property JednotkaZaznamovaVyber() As JednotkaZaznamovaVyberType()
            Get
                ' Nothing on a new instance; assign an array before indexing, for example a
                ' one-item array to send a single JednotkaZaznamovaVyber element.
                Return Me.jednotkaZaznamovaVyberField
            End Get
            Set
                Me.jednotkaZaznamovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JednotkaUzemniVyber")>  _
        Public Property JednotkaUzemniVyber() As JednotkaUzemniVyberType()
            Get
                ' Also Nothing until set; an assigned zero-length array and Nothing both write no
                ' JednotkaUzemniVyber elements.
                Return Me.jednotkaUzemniVyberField
            End Get
            Set
                Me.jednotkaUzemniVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZnakUcelovyVyber")>  _
        Public Property ZnakUcelovyVyber() As ZnakUcelovyVyberType()
            Get
                ' Nothing until assigned; each item of the assigned array becomes one
                ' ZnakUcelovyVyber element, in array order.
                Return Me.znakUcelovyVyberField
            End Get
            Set
                Me.znakUcelovyVyberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiType
        
        ''' <summary>
        ''' PreuctovaniSkutecnostiType carries Druh, IdentifikatorExterni, Poznamka, DatumOd, Datum
        ''' and a list of items, each item written as a repeated Polozka element in the Risre
        ''' namespace.
        ''' </summary>
        Private druhField As PreuctovaniSkutecnostiDruhType
        
        Private identifikatorExterniField As PreuctovaniSkutecnostiIdentifikatorExterniType
        
        Private poznamkaField As Poznamka1Type
        
        Private datumOdField As DatumType1
        
        Private datumField As DatumType1
        
        Private polozkaField() As PreuctovaniSkutecnostiPolozkaType
        
        ''' <summary>
        ''' Seeds all six fields, so a new record serializes with empty Druh, IdentifikatorExterni,
        ''' Poznamka, DatumOd and Datum elements and no Polozka elements until items are assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.druhField = New PreuctovaniSkutecnostiDruhType
            Me.identifikatorExterniField = New PreuctovaniSkutecnostiIdentifikatorExterniType
            Me.poznamkaField = New Poznamka1Type
            Me.datumOdField = New DatumType1
            Me.datumField = New DatumType1
            ' Zero-length list: Polozka.Length is 0 on a fresh record, so a loop over the items
            ' runs zero times instead of failing on Nothing.
            Me.polozkaField = New PreuctovaniSkutecnostiPolozkaType(-1) {}
        End Sub
        
        '''<remarks/>
        Public Property Druh() As PreuctovaniSkutecnostiDruhType
            Get
                Return Me.druhField
            End Get
            Set
                Me.druhField = value
            End Set
        End Property
        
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
        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumOd() As DatumType1
            Get
                Return Me.datumOdField
            End Get
            Set
                Me.datumOdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Datum() As DatumType1
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As PreuctovaniSkutecnostiPolozkaType()
            Get
                ' Items are stored as given, and each one becomes its own Polozka element in array
                ' order; assigning Nothing drops every Polozka element from the output.
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
End Namespace
