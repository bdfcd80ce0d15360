' Models a message as a header, body and footer for XmlSerializer, which reads and writes only the
' public read/write properties while the private fields hold the state. MessageType is the entry
' point. Its MessageHeader property leads to MessageHeaderType, whose MessageId is typed
' MessageIdType1, and an ID attribute sits on the message element itself. No setter checks its
' argument, so a Nothing stays Nothing and the matching element is left out when writing. Required
' parts must be enforced by schema validation or by the caller.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    ''' <summary>
    ''' The attributes map the class to a named schema type in the Cus namespace URN. XmlSerializer
    ''' writes its three properties as child elements in declaration order (MessageId,
    ''' DateTimeCreated, RecordType), so reordering the properties reorders the output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class MessageHeaderType
        
        ''' <summary>
        ''' Typed MessageIdType1 rather than MessageIdType because that class name is taken by the
        ''' type ZpravaType uses. The XmlType attribute on MessageIdType1 still names the schema
        ''' type MessageIdType, so the suffix never reaches the XML.
        ''' </summary>
        Private messageIdField As MessageIdType1
        
        Private dateTimeCreatedField As DatumCasType
        
        Private recordTypeField As DruhReportuType
        
        '''<remarks/>
        Public Property MessageId() As MessageIdType1
            Get
                Return Me.messageIdField
            End Get
            Set
                Me.messageIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateTimeCreated() As DatumCasType
            Get
                Return Me.dateTimeCreatedField
            End Get
            Set
                Me.dateTimeCreatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecordType() As DruhReportuType
            Get
                Return Me.recordTypeField
            End Get
            Set
                Me.recordTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="MessageIdType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class MessageIdType1
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class MessageType
        
        ''' <summary>
        ''' The class declares no constructor, so VB supplies the public parameterless one
        ''' XmlSerializer needs before it calls the setters. Adding a constructor with parameters
        ''' would remove it unless a parameterless one is declared too.
        ''' </summary>
        Private messageHeaderField As MessageHeaderType
        
        Private messageBodyField As MessageBodyType
        
        Private messageFooterField As MessageFooterType
        
        ''' <summary>
        ''' Written as an attribute named ID, not an element, with schema type xs:ID. XML Schema
        ''' restricts that type to an NCName unique within the document, so a value starting with a
        ''' digit does not satisfy it.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        Public Property MessageHeader() As MessageHeaderType
            Get
                Return Me.messageHeaderField
            End Get
            Set
                Me.messageHeaderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MessageBody() As MessageBodyType
            Get
                Return Me.messageBodyField
            End Get
            Set
                Me.messageBodyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MessageFooter() As MessageFooterType
            Get
                Return Me.messageFooterField
            End Get
            Set
                Me.messageFooterField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
    
End Namespace
