' Describes a request as four optional child elements: a transaction id in RefIdPrenosu, a report
' kind, a report date and free text. Each element is named after its property and written in
' declaration order. The properties only store and return values, so anything left Nothing is
' omitted, and whether that is acceptable is up to the schema and the receiver.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Partial Public Class PozadavekType
        
        ''' <summary>
        ''' Written first of the four elements, so moving this property moves the element in the
        ''' XML.
        ''' </summary>
        Private refIdPrenosuField As TransactionIdType
        
        Private typVykazuField As DruhReportuType
        
        ''' <summary>
        ''' The setter applies no range or format check on the date; it stores whatever value it is
        ''' given.
        ''' </summary>
        Private vykazDatumField As DatumXMLOmezenyRozsahType
        
        Private pozadavekTextField As TextType
        
        '''<remarks/>
        Public Property RefIdPrenosu() As TransactionIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set
                Me.refIdPrenosuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TypVykazu() As DruhReportuType
            Get
                ' Returns the report kind exactly as last assigned or as read from the TypVykazu
                ' element.
                Return Me.typVykazuField
            End Get
            Set
                Me.typVykazuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VykazDatum() As DatumXMLOmezenyRozsahType
            Get
                Return Me.vykazDatumField
            End Get
            Set
                Me.vykazDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PozadavekText() As TextType
            Get
                ' Nothing here omits the PozadavekText element rather than writing an empty one.
                Return Me.pozadavekTextField
            End Get
            Set
                Me.pozadavekTextField = value
            End Set
        End Property
    End Class
End Namespace
