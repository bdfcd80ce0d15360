' Defines the data classes that the XmlSerializer maps to and from the sender and recipient parts
' of web service messages, each describing a subject with an identifier, unit, name, module and
' responsible person. RecipientSubjectType and SenderSubjectType have the same shape but share no
' base class, so a change to one must be repeated in the other to keep their XML alike. Each holds
' a PersonType, which in turn holds several identifier values. The empty subclasses of
' IdentifikatorType add no members and exist only so each value is written under its own schema
' type name and namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028
    
    ''' <summary>
    ''' SerializableAttribute also allows runtime binary serialization, and DebuggerStepThrough
    ''' makes the debugger skip over the plain accessors below. The class itself sits in the
    ''' Messaging namespace, but its child elements are placed elsewhere by their own attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class RecipientSubjectType
        
        ''' <summary>
        ''' Declared as the shared base type so it can hold either subject identifier kind. The
        ''' serializer picks the concrete class when reading.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        Private subjectUnitIdField As SubjectUnitIdType
        
        Private subjectNameField As TextType
        
        Private moduleField As ModuleType
        
        Private responsiblePersonField As PersonType
        
        ''' <summary>
        ''' Two element names form a choice. When reading, an IC element becomes a SubjektICOType
        ''' and a SubjectId element becomes a SubjectIdType. When writing, the runtime type of the
        ''' value picks the element name. Assigning any other IdentifikatorType subclass, such as
        ''' ModuleType, makes serialization fail because no element name is mapped to it. A Nothing
        ''' value writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without the explicit Common namespace, this child would be written in the class's
        ''' Messaging namespace and would not match the schema. The same applies to the three
        ''' properties below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set
                Me.subjectUnitIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set
                Me.subjectNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property [Module]() As ModuleType
            Get
                Return Me.moduleField
            End Get
            Set
                Me.moduleField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Adds no members. It exists so the SubjectId element in the Item choice has a distinct
    ''' runtime type to map from.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Public Class SubjectIdType
        Inherits IdentifikatorType
    End Class
    
    ''' <summary>
    ''' Adds nothing to IdentifikatorType. The separate class gives the Module element its own
    ''' Common schema type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Public Class ModuleType
        Inherits IdentifikatorType
    End Class
    
    ''' <summary>
    ''' Unlike the subject classes, these properties carry no namespace of their own. Their elements
    ''' therefore follow the namespace the serializer uses for this type's members rather than a
    ''' per-element override.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Public Class PersonType
        
        Private personNameField As TextType
        
        Private emailField As EmailType
        
        Private personIdField As PersonIdType
        
        Private userNameField As UserNameType
        
        Private certificateIdField As KodType
        
        ''' <summary>
        ''' Holds zero or more numbers. Nothing and an empty array both produce no PhoneNumber
        ''' elements, so a reader cannot tell them apart after a round trip.
        ''' </summary>
        Private phoneNumberField() As FaxTelefonCisloType
        
        Public Property PersonName() As TextType
            Get
                Return Me.personNameField
            End Get
            Set
                Me.personNameField = value
            End Set
        End Property
        
        Public Property Email() As EmailType
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property PersonId() As PersonIdType
            Get
                Return Me.personIdField
            End Get
            Set
                Me.personIdField = value
            End Set
        End Property
        
        Public Property UserName() As UserNameType
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        Public Property CertificateId() As KodType
            Get
                Return Me.certificateIdField
            End Get
            Set
                Me.certificateIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElementAttribute on an array writes each entry as a repeated sibling PhoneNumber
        ''' element without a wrapping container. For example, two numbers give two adjacent
        ''' PhoneNumber elements directly inside the person element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PhoneNumber")>  _
        Public Property PhoneNumber() As FaxTelefonCisloType()
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses the CommonTypes namespace instead of the Common one used by most types here. Moving it
    ''' would change the qualified name the serializer expects when reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Public Class EmailType
        Inherits IdentifikatorType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Public Class PersonIdType
        Inherits IdentifikatorType
    End Class
    
    ''' <summary>
    ''' Also lives in the CommonTypes namespace. Each entry of PersonType.PhoneNumber is serialized
    ''' as this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Public Class FaxTelefonCisloType
        Inherits IdentifikatorType
    End Class
    
    ''' <summary>
    ''' Same members, attributes and element namespaces as RecipientSubjectType, but mapped to its
    ''' own Messaging schema type. The two classes cannot be substituted for one another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SenderSubjectType
        
        Private itemField As IdentifikatorType
        
        Private subjectUnitIdField As SubjectUnitIdType
        
        Private subjectNameField As TextType
        
        Private moduleField As ModuleType
        
        Private responsiblePersonField As PersonType
        
        ''' <summary>
        ''' Same IC or SubjectId choice as in the recipient class. Only a SubjektICOType or a
        ''' SubjectIdType can be written through this property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("IC", GetType(SubjektICOType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SubjectId", GetType(SubjectIdType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectUnitId() As SubjectUnitIdType
            Get
                Return Me.subjectUnitIdField
            End Get
            Set
                Me.subjectUnitIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property SubjectName() As TextType
            Get
                Return Me.subjectNameField
            End Get
            Set
                Me.subjectNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property [Module]() As ModuleType
            Get
                Return Me.moduleField
            End Get
            Set
                Me.moduleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing person is simply left out of the output, since no IsNullable setting asks for
        ''' an empty nil element.
        ''' </summary>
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
    
End Namespace
