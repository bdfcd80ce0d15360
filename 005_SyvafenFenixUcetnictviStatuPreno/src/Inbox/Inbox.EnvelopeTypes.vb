' Defines XML-serializable classes for an envelope body, its processing status and the subjects
' and persons it names, spread over the Cus, Messaging and Common v1 namespaces. EnvelopeBodyType
' carries one payload in Item, plus an ID attribute. XmlSerializer chooses the payload's element
' name and namespace from its runtime type, out of seven listed choices. StavZpracovaniType
' describes a processing state with a wrapped list of DetailZpracovaniType records.
' SenderSubjectType and RecipientSubjectType share the same shape: each identifies a party by
' either an IC or a SubjectId element and names a responsible PersonType. Most constructors
' pre-create nested objects and empty arrays, while SequenceType and AuthenticationType have none,
' so all their fields start as Nothing.
Imports System.Xml.Serialization

Namespace Inbox

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Partial Public Class DetailZpracovaniType

        Private timestampField As DatumCasType

        Private komponentaField As IdentifikatorType

        Private zaznamTypField As ZaznamTypType

        Private zaznamTextField As TextType

        ''' <summary>
        ''' Pre-creates all four fields, so a new detail record has no member that is Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.zaznamTextField = New TextType()
            Me.zaznamTypField = New ZaznamTypType()
            Me.komponentaField = New IdentifikatorType()
            Me.timestampField = New DatumCasType()
        End Sub

        '''<remarks/>
        Public Property Timestamp() As DatumCasType
            Get
                Return Me.timestampField
            End Get
            Set(value As DatumCasType)
                Me.timestampField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Komponenta() As IdentifikatorType
            Get
                Return Me.komponentaField
            End Get
            Set(value As IdentifikatorType)
                Me.komponentaField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZaznamTyp() As ZaznamTypType
            Get
                Return Me.zaznamTypField
            End Get
            Set(value As ZaznamTypType)
                Me.zaznamTypField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZaznamText() As TextType
            Get
                Return Me.zaznamTextField
            End Get
            Set(value As TextType)
                Me.zaznamTextField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Partial Public Class StavZpracovaniType

        ''' <summary>
        ''' Typed as TransactionIdType, whereas ZpravaType.RefIdPrenosu uses MessageIdType1 for a
        ''' property of the same name. Values are not interchangeable between the two without
        ''' conversion.
        ''' </summary>
        Private refIdPrenosuField As TransactionIdType

        Private stavIdField As StavIdType

        ''' <summary>
        ''' Uses the same ZaznamTypType as DetailZpracovaniType.ZaznamTyp, so the state and each of
        ''' its detail records are typed by one kind of value.
        ''' </summary>
        Private stavTypField As ZaznamTypType

        Private stavNazevField As StavNazevType

        Private stavPopisField As TextType

        ''' <summary>
        ''' Written as a DetailyZpracovani wrapper element with one DetailZpracovani child per array
        ''' entry. Because IsNullable is False, Nothing entries are skipped instead of being written
        ''' as nil elements.
        ''' </summary>
        Private detailyZpracovaniField() As DetailZpracovaniType

        ''' <summary>
        ''' Pre-creates every field, including an empty detail array, so a new state object can be
        ''' filled member by member without null checks.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' A zero-length array, since the upper bound is -1. A non-Nothing empty array still
            ' produces an empty DetailyZpracovani wrapper on write. Setting the property to
            ' Nothing leaves the wrapper out.
            Me.detailyZpracovaniField = New DetailZpracovaniType(-1) {}
            Me.stavPopisField = New TextType()
            Me.stavNazevField = New StavNazevType()
            Me.stavTypField = New ZaznamTypType()
            Me.stavIdField = New StavIdType()
            Me.refIdPrenosuField = New TransactionIdType()
        End Sub

        '''<remarks/>
        Public Property RefIdPrenosu() As TransactionIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set(value As TransactionIdType)
                Me.refIdPrenosuField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property StavId() As StavIdType
            Get
                Return Me.stavIdField
            End Get
            Set(value As StavIdType)
                Me.stavIdField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property StavTyp() As ZaznamTypType
            Get
                Return Me.stavTypField
            End Get
            Set(value As ZaznamTypType)
                Me.stavTypField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property StavNazev() As StavNazevType
            Get
                Return Me.stavNazevField
            End Get
            Set(value As StavNazevType)
                Me.stavNazevField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property StavPopis() As TextType
            Get
                Return Me.stavPopisField
            End Get
            Set(value As TextType)
                Me.stavPopisField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("DetailZpracovani", IsNullable:=False)>
        Public Property DetailyZpracovani() As DetailZpracovaniType()
            Get
                Return Me.detailyZpracovaniField
            End Get
            Set(value As DetailZpracovaniType())
                Me.detailyZpracovaniField = Value
            End Set
        End Property
    End Class

End Namespace

Namespace Inbox

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class EnvelopeBodyType

        ''' <summary>
        ''' Holds one payload whose runtime type picks its element. VMonitor uses the vmonitor
        ''' namespace, Message and StavZpracovani use Cus v1, and ZpravaRisre uses Risre v1.
        ''' BinarniData, Inbox and ZpravaTest fall back to the class's Messaging v1 namespace. An
        ''' InboxType placed here nests the inbox classes defined alongside. No constructor sets
        ''' this field, so it stays Nothing until assigned or read.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' Written as an attribute of the XML Schema ID type. The schema therefore expects a
        ''' name-like value that is unique within the document. While the field is Nothing, the
        ''' attribute is not written.
        ''' </summary>
        Private idField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VMonitor", GetType(VMonitorTyp), [Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0"),
         System.Xml.Serialization.XmlElementAttribute("Message", GetType(MessageType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1"),
         System.Xml.Serialization.XmlElementAttribute("StavZpracovani", GetType(StavZpracovaniType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1"),
         System.Xml.Serialization.XmlElementAttribute("BinarniData", GetType(BinarniDataType1)),
         System.Xml.Serialization.XmlElementAttribute("Inbox", GetType(InboxType)),
         System.Xml.Serialization.XmlElementAttribute("ZpravaTest", GetType(ZpravaTestType)),
         System.Xml.Serialization.XmlElementAttribute("ZpravaRisre", GetType(RisreZpravaType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set(value As String)
                Me.idField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class SequenceType

        ''' <summary>
        ''' This class has no constructor, so all three fields start as Nothing, and each is written
        ''' only once assigned.
        ''' </summary>
        Private sequenceIdField As MessageIdType1

        ''' <summary>
        ''' Kept as a String although the schema type is positiveInteger, so the serializer does no
        ''' arithmetic on it. Callers must supply and parse digits themselves; for example, "1" and
        ''' "3" fit the type, while "0" and "-2" do not.
        ''' </summary>
        Private partNumberField As String

        ''' <summary>
        ''' Same positiveInteger-as-String handling as partNumberField, so any numeric comparison
        ''' between the two needs explicit parsing.
        ''' </summary>
        Private partCountField As String

        '''<remarks/>
        Public Property SequenceId() As MessageIdType1
            Get
                Return Me.sequenceIdField
            End Get
            Set(value As MessageIdType1)
                Me.sequenceIdField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set(value As String)
                Me.partNumberField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>
        Public Property PartCount() As String
            Get
                Return Me.partCountField
            End Get
            Set(value As String)
                Me.partCountField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class AuthenticationType

        ''' <summary>
        ''' This class has no constructor, so identification, password and method all start as
        ''' Nothing. Each is written as an element only once assigned.
        ''' </summary>
        Private identificationField As TextType1

        Private passwordField As TextType1

        Private methodField As TextType1

        '''<remarks/>
        Public Property Identification() As TextType1
            Get
                Return Me.identificationField
            End Get
            Set(value As TextType1)
                Me.identificationField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Password() As TextType1
            Get
                Return Me.passwordField
            End Get
            Set(value As TextType1)
                Me.passwordField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Method() As TextType1
            Get
                Return Me.methodField
            End Get
            Set(value As TextType1)
                Me.methodField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class RecipientSubjectType

        ''' <summary>
        ''' Typed as IdentifikatorType, but written as an IC element when it holds a SubjektICOType
        ''' and as a SubjectId element when it holds a SubjectIdType, both in Common v1. The
        ''' constructor does not create it, so the caller chooses which one.
        ''' </summary>
        Private itemField As IdentifikatorType

        Private subjectUnitIdField As SubjectUnitIdType

        Private subjectNameField As TextType

        Private moduleField As ModuleType

        Private responsiblePersonField As PersonType

        ''' <summary>
        ''' Pre-creates every field except Item. Creating a PersonType here in turn runs its
        ''' constructor, so ResponsiblePerson arrives with its own members and an empty phone array.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.responsiblePersonField = New PersonType()
            Me.moduleField = New ModuleType()
            Me.subjectNameField = New TextType()
            Me.subjectUnitIdField = New SubjectUnitIdType()
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1"),
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set(value As IdentifikatorType)
                Me.itemField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set(value As SubjectUnitIdType)
                Me.subjectUnitIdField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set(value As TextType)
                Me.subjectNameField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property [Module]() As ModuleType
            Get
                Return Me.moduleField
            End Get
            Set(value As ModuleType)
                Me.moduleField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property ResponsiblePerson() As PersonType
            Get
                Return Me.responsiblePersonField
            End Get
            Set(value As PersonType)
                Me.responsiblePersonField = Value
            End Set
        End Property
    End Class

End Namespace

Namespace Inbox

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Partial Public Class PersonType

        ''' <summary>
        ''' Every element of PersonType is in Common v1 through the class-level namespace, so none
        ''' of its properties declares its own namespace.
        ''' </summary>
        Private personNameField As TextType

        Private emailField As EmailType

        Private personIdField As PersonIdType

        Private userNameField As UserNameType

        Private certificateIdField As KodType

        ''' <summary>
        ''' Each entry becomes one PhoneNumber element directly inside the person, with no wrapper
        ''' element. This differs from DetailyZpracovani in StavZpracovaniType.
        ''' </summary>
        Private phoneNumberField() As FaxTelefonCisloType

        ''' <summary>
        ''' Pre-creates all six fields, including a zero-length phone array with upper bound -1.
        ''' Every object reachable from a new person therefore exists before any property is set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.phoneNumberField = New FaxTelefonCisloType(-1) {}
            Me.certificateIdField = New KodType()
            Me.userNameField = New UserNameType()
            Me.personIdField = New PersonIdType()
            Me.emailField = New EmailType()
            Me.personNameField = New TextType()
        End Sub

        '''<remarks/>
        Public Property PersonName() As TextType
            Get
                Return Me.personNameField
            End Get
            Set(value As TextType)
                Me.personNameField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property Email() As EmailType
            Get
                Return Me.emailField
            End Get
            Set(value As EmailType)
                Me.emailField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property PersonId() As PersonIdType
            Get
                Return Me.personIdField
            End Get
            Set(value As PersonIdType)
                Me.personIdField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property UserName() As UserNameType
            Get
                Return Me.userNameField
            End Get
            Set(value As UserNameType)
                Me.userNameField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property CertificateId() As KodType
            Get
                Return Me.certificateIdField
            End Get
            Set(value As KodType)
                Me.certificateIdField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PhoneNumber")>
        Public Property PhoneNumber() As FaxTelefonCisloType()
            Get
                Return Me.phoneNumberField
            End Get
            Set(value As FaxTelefonCisloType())
                Me.phoneNumberField = Value
            End Set
        End Property
    End Class

End Namespace

Namespace Inbox

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class SenderSubjectType

        ''' <summary>
        ''' Same layout and attributes as RecipientSubjectType, but the two classes share no base
        ''' type, so a change to one has to be repeated in the other.
        ''' </summary>
        Private itemField As IdentifikatorType

        Private subjectUnitIdField As SubjectUnitIdType

        Private subjectNameField As TextType

        Private moduleField As ModuleType

        Private responsiblePersonField As PersonType

        ''' <summary>
        ''' Leaves Item unset, like the RecipientSubjectType constructor, and gives each new sender
        ''' its own PersonType, ModuleType, TextType and SubjectUnitIdType instances.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.responsiblePersonField = New PersonType()
            Me.moduleField = New ModuleType()
            Me.subjectNameField = New TextType()
            Me.subjectUnitIdField = New SubjectUnitIdType()
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1"),
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set(value As IdentifikatorType)
                Me.itemField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set(value As SubjectUnitIdType)
                Me.subjectUnitIdField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set(value As TextType)
                Me.subjectNameField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property [Module]() As ModuleType
            Get
                Return Me.moduleField
            End Get
            Set(value As ModuleType)
                Me.moduleField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property ResponsiblePerson() As PersonType
            Get
                Return Me.responsiblePersonField
            End Get
            Set(value As PersonType)
                Me.responsiblePersonField = Value
            End Set
        End Property
    End Class

End Namespace
