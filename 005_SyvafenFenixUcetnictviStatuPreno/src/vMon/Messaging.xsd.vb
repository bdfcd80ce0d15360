' Holds the classes XmlSerializer uses for the Messaging namespace: an error record, a request
' carrying one message identifier, a single message description, and a list of such descriptions
' with a count. SeznamZpravType aggregates ZpravaType instances through its Zprava array.
' ZpravaType in turn refers to ZpravaStatusType, declared here, and to several types declared
' elsewhere. State lives only in private backing fields reached through plain getters and setters,
' with no checks or defaults, so every property is Nothing until a caller or the deserializer
' assigns it.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    ''' <summary>
    ''' Maps to a named complex type in the Messaging namespace. XmlSerializer writes ChybaId,
    ''' ChybaText and ChybaUrl as child elements in that order and omits any that are Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaChybaType
        
        ''' <summary>
        ''' All three parts share the type TextType1. No XmlElement attribute overrides the names,
        ''' so renaming a public property here renames its XML element, while renaming the private
        ''' field changes nothing in the output.
        ''' </summary>
        Private chybaIdField As TextType1
        
        Private chybaTextField As TextType1
        
        Private chybaUrlField As TextType1
        
        '''<remarks/>
        Public Property ChybaId() As TextType1
            Get
                Return Me.chybaIdField
            End Get
            Set
                Me.chybaIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChybaText() As TextType1
            Get
                Return Me.chybaTextField
            End Get
            Set
                Me.chybaTextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChybaUrl() As TextType1
            Get
                Return Me.chybaUrlField
            End Get
            Set
                Me.chybaUrlField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaPozadavekType
        
        ''' <summary>
        ''' The only member of ZpravaPozadavekType, so a serialized instance is either one ZpravaId
        ''' element or an empty element when this is Nothing.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        '''<remarks/>
        Public Property ZpravaId() As MessageIdType
            Get
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaType
        
        ''' <summary>
        ''' Same MessageIdType class as RefIdPrenosu below. The Cus file's MessageIdType1 is a
        ''' separate class mapped to a schema type of the same name in another namespace.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        Private refIdPrenosuField As MessageIdType
        
        ''' <summary>
        ''' The IC and TypDatoveZpravy properties carry XmlElement attributes that place their
        ''' elements in the Common namespace URN, while the other six children of ZpravaType stay in
        ''' the Messaging namespace. Removing those attributes would move the elements and break
        ''' round-tripping with documents that use the Common namespace.
        ''' </summary>
        Private icField As SubjektICOType
        
        ''' <summary>
        ''' Creation and publication times share DatumCasType. Nothing here orders them or requires
        ''' the publication time to follow creation.
        ''' </summary>
        Private zpravaDatumVytvoreniField As DatumCasType
        
        Private zpravaDatumPublikaceField As DatumCasType
        
        ''' <summary>
        ''' ZpravaStatusType adds no members to IdentifikatorType. It differs only in the schema
        ''' type name and namespace its XmlType attribute gives it.
        ''' </summary>
        Private zpravaStatusField As ZpravaStatusType
        
        Private typDatoveZpravyField As TypDatoveZpravyType
        
        Private zpravaNazevField As ZpravaNazevType
        
        '''<remarks/>
        Public Property ZpravaId() As MessageIdType
            Get
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RefIdPrenosu() As MessageIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set
                Me.refIdPrenosuField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaDatumVytvoreni() As DatumCasType
            Get
                Return Me.zpravaDatumVytvoreniField
            End Get
            Set
                Me.zpravaDatumVytvoreniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaDatumPublikace() As DatumCasType
            Get
                Return Me.zpravaDatumPublikaceField
            End Get
            Set
                Me.zpravaDatumPublikaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set
                Me.zpravaStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaNazev() As ZpravaNazevType
            Get
                Return Me.zpravaNazevField
            End Get
            Set
                Me.zpravaNazevField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaStatusType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravType
        
        ''' <summary>
        ''' Serialized flat because of the XmlElement attribute on Zprava. Each array entry becomes
        ''' a sibling Zprava element directly inside the list with no wrapping element, and a
        ''' Nothing array produces no Zprava elements at all.
        ''' </summary>
        Private zpravaField() As ZpravaType
        
        ''' <summary>
        ''' Nothing in the class ties PocetZprav to the length of Zprava. A caller building a list
        ''' must set both, for example an array of three entries alongside a PocetZprav meant to say
        ''' three.
        ''' </summary>
        Private pocetZpravField As PocetType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Zprava")>  _
        Public Property Zprava() As ZpravaType()
            Get
                ' Returns the stored array itself, so changes a caller makes to its elements show
                ' through this object. Replacing the whole array needs the setter.
                Return Me.zpravaField
            End Get
            Set
                Me.zpravaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PocetZprav() As PocetType
            Get
                Return Me.pocetZpravField
            End Get
            Set
                Me.pocetZpravField = value
            End Set
        End Property
    End Class
    
End Namespace
