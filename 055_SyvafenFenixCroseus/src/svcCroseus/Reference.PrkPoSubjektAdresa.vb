' Defines the data contracts for two document shapes, PrkPoVZ and PrkPoVN, and for the Subjekt and
' Adresa records they refer to, all exchanged through the DataContractSerializer under one shared
' XML namespace. Both document classes extend PruvodniDoklad and add the same run of dates,
' payment fields and a required SUBJEKT. PrkPoVZ leaves DATUM_VYSTAVENI optional and appends
' PRIJETI_DOKLADU, while PrkPoVN makes DATUM_VYSTAVENI required. The data forms a tree: a document
' holds one Subjekt, and a Subjekt may hold one Adresa. Each data-member setter stores a value and
' raises a change notification only when that value differs from the current one, so listeners see
' one event per real change.
Option Strict On
Option Explicit On


Namespace svcCroseus
    
    ''' <summary>
    ''' The explicit contract Name and Namespace decide how this type is matched in XML, so renaming
    ''' the class leaves the wire format unchanged, but editing either attribute value changes it.
    ''' With both SerializableAttribute and DataContractAttribute present, the
    ''' DataContractSerializer follows the DataMember marks on the properties, while formatters that
    ''' honour SerializableAttribute work from the private fields. The OptionalField marks only
    ''' affect that field-based path.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPoVZ", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class PrkPoVZ
        Inherits PruvodniDoklad
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter accept a stream that lacks this field and
        ''' leave it Nothing instead of failing; it has no effect on data contract optionality.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_VYSTAVENIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_SPLATNOSTIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_ZDANITELNEHO_PLNENIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_UHRADYField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Unlike its neighbours, this field has no OptionalField mark, so field-based
        ''' deserialization from a stream that lacks it throws a SerializationException. This
        ''' matches the IsRequired mark on the SUBJEKT property.
        ''' </summary>
        Private SUBJEKTField As Subjekt
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZPUSOB_PLATBYField As System.Nullable(Of TypZpusobPlatby)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UCET_ORGANIZACEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UCET_SUBJEKTUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VARIABILNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KONSTANTNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SPECIFICKY_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private POZNAMKAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PRIJETI_DOKLADUField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' No Order is given, so the serializer writes this member before every member that has an
        ''' explicit Order. Base class members from PruvodniDoklad still come first in the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DATUM_VYSTAVENI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_VYSTAVENIField
            End Get
            Set
                ' Nullable Equals treats Nothing as equal to Nothing, so clearing an already empty
                ' date raises no event. DateTime equality compares ticks only: setting a Utc date
                ' with the same ticks as the stored Local date is seen as no change, and the Kind
                ' is not updated.
                If (Me.DATUM_VYSTAVENIField.Equals(value) <> true) Then
                    Me.DATUM_VYSTAVENIField = value
                    Me.RaisePropertyChanged("DATUM_VYSTAVENI")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values 1 to 12 fix the element sequence the serializer writes and expects when
        ''' reading. Renumbering them changes the XML that peers must produce, and an element that
        ''' arrives out of sequence is not bound to its property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Friend Property DATUM_SPLATNOSTI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_SPLATNOSTIField
            End Get
            Set
                If (Me.DATUM_SPLATNOSTIField.Equals(value) <> true) Then
                    Me.DATUM_SPLATNOSTIField = value
                    Me.RaisePropertyChanged("DATUM_SPLATNOSTI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Friend Property DATUM_ZDANITELNEHO_PLNENI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_ZDANITELNEHO_PLNENIField
            End Get
            Set
                If (Me.DATUM_ZDANITELNEHO_PLNENIField.Equals(value) <> true) Then
                    Me.DATUM_ZDANITELNEHO_PLNENIField = value
                    Me.RaisePropertyChanged("DATUM_ZDANITELNEHO_PLNENI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property DATUM_UHRADY() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_UHRADYField
            End Get
            Set
                If (Me.DATUM_UHRADYField.Equals(value) <> true) Then
                    Me.DATUM_UHRADYField = value
                    Me.RaisePropertyChanged("DATUM_UHRADY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired concerns presence only: incoming XML without a SUBJEKT element throws a
        ''' SerializationException. A Nothing value is still written, as a nil element, because
        ''' EmitDefaultValue is left at its default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Friend Property SUBJEKT() As Subjekt
            Get
                Return Me.SUBJEKTField
            End Get
            Set
                ' The check compares references, so assigning a different Subjekt instance with
                ' identical contents counts as a change. Editing the current Subjekt's own
                ' properties raises events on that Subjekt and not on this document.
                If (Object.ReferenceEquals(Me.SUBJEKTField, value) <> true) Then
                    Me.SUBJEKTField = value
                    Me.RaisePropertyChanged("SUBJEKT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing and a set payment type are distinct states, so moving from Nothing to any value
        ''' raises PropertyChanged. Assigning the value already stored raises nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property ZPUSOB_PLATBY() As System.Nullable(Of TypZpusobPlatby)
            Get
                Return Me.ZPUSOB_PLATBYField
            End Get
            Set
                If (Me.ZPUSOB_PLATBYField.Equals(value) <> true) Then
                    Me.ZPUSOB_PLATBYField = value
                    Me.RaisePropertyChanged("ZPUSOB_PLATBY")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Friend Property UCET_ORGANIZACE() As String
            Get
                Return Me.UCET_ORGANIZACEField
            End Get
            Set
                ' Strings are compared by reference, not text. Assigning a freshly built string
                ' whose text equals the stored one stores it and raises PropertyChanged again.
                ' Assigning the same literal twice raises once, because literals are interned.
                If (Object.ReferenceEquals(Me.UCET_ORGANIZACEField, value) <> true) Then
                    Me.UCET_ORGANIZACEField = value
                    Me.RaisePropertyChanged("UCET_ORGANIZACE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Friend Property UCET_SUBJEKTU() As String
            Get
                Return Me.UCET_SUBJEKTUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UCET_SUBJEKTUField, value) <> true) Then
                    Me.UCET_SUBJEKTUField = value
                    Me.RaisePropertyChanged("UCET_SUBJEKTU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Friend Property VARIABILNI_SYMBOL() As String
            Get
                Return Me.VARIABILNI_SYMBOLField
            End Get
            Set
                ' The setter accepts any text, including Nothing and the empty string; no format
                ' or length is enforced in this class.
                If (Object.ReferenceEquals(Me.VARIABILNI_SYMBOLField, value) <> true) Then
                    Me.VARIABILNI_SYMBOLField = value
                    Me.RaisePropertyChanged("VARIABILNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Friend Property KONSTANTNI_SYMBOL() As String
            Get
                Return Me.KONSTANTNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KONSTANTNI_SYMBOLField, value) <> true) Then
                    Me.KONSTANTNI_SYMBOLField = value
                    Me.RaisePropertyChanged("KONSTANTNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Friend Property SPECIFICKY_SYMBOL() As String
            Get
                Return Me.SPECIFICKY_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SPECIFICKY_SYMBOLField, value) <> true) Then
                    Me.SPECIFICKY_SYMBOLField = value
                    Me.RaisePropertyChanged("SPECIFICKY_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Friend Property POZNAMKA() As String
            Get
                Return Me.POZNAMKAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.POZNAMKAField, value) <> true) Then
                    Me.POZNAMKAField = value
                    Me.RaisePropertyChanged("POZNAMKA")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' PRIJETI_DOKLADU exists only on PrkPoVZ and is the last element of its own members.
        ''' PrkPoVN has no counterpart, so code copying one document type into the other must drop
        ''' or supply this value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Friend Property PRIJETI_DOKLADU() As System.Nullable(Of Date)
            Get
                Return Me.PRIJETI_DOKLADUField
            End Get
            Set
                If (Me.PRIJETI_DOKLADUField.Equals(value) <> true) Then
                    Me.PRIJETI_DOKLADUField = value
                    Me.RaisePropertyChanged("PRIJETI_DOKLADU")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the same members in the same order as PrkPoVZ, minus PRIJETI_DOKLADU, with
    ''' DATUM_VYSTAVENI required. The two classes share only PruvodniDoklad, so code that fills both
    ''' must set each shared property on each class separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPoVN", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class PrkPoVN
        Inherits PruvodniDoklad
        
        ''' <summary>
        ''' Without OptionalField, field-based deserialization requires this field in the stream,
        ''' matching the required status of its property.
        ''' </summary>
        Private DATUM_VYSTAVENIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_SPLATNOSTIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_ZDANITELNEHO_PLNENIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATUM_UHRADYField As System.Nullable(Of Date)
        
        Private SUBJEKTField As Subjekt
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZPUSOB_PLATBYField As System.Nullable(Of TypZpusobPlatby)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UCET_ORGANIZACEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UCET_SUBJEKTUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VARIABILNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KONSTANTNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SPECIFICKY_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private POZNAMKAField As String
        
        ''' <summary>
        ''' The element must be present, but the type still allows Nothing. For example, an incoming
        ''' nil DATUM_VYSTAVENI element passes and yields Nothing, while a document with no
        ''' DATUM_VYSTAVENI element at all throws a SerializationException.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATUM_VYSTAVENI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_VYSTAVENIField
            End Get
            Set
                If (Me.DATUM_VYSTAVENIField.Equals(value) <> true) Then
                    Me.DATUM_VYSTAVENIField = value
                    Me.RaisePropertyChanged("DATUM_VYSTAVENI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Friend Property DATUM_SPLATNOSTI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_SPLATNOSTIField
            End Get
            Set
                If (Me.DATUM_SPLATNOSTIField.Equals(value) <> true) Then
                    Me.DATUM_SPLATNOSTIField = value
                    Me.RaisePropertyChanged("DATUM_SPLATNOSTI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Friend Property DATUM_ZDANITELNEHO_PLNENI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_ZDANITELNEHO_PLNENIField
            End Get
            Set
                If (Me.DATUM_ZDANITELNEHO_PLNENIField.Equals(value) <> true) Then
                    Me.DATUM_ZDANITELNEHO_PLNENIField = value
                    Me.RaisePropertyChanged("DATUM_ZDANITELNEHO_PLNENI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property DATUM_UHRADY() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_UHRADYField
            End Get
            Set
                If (Me.DATUM_UHRADYField.Equals(value) <> true) Then
                    Me.DATUM_UHRADYField = value
                    Me.RaisePropertyChanged("DATUM_UHRADY")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Friend Property SUBJEKT() As Subjekt
            Get
                Return Me.SUBJEKTField
            End Get
            Set
                ' Documents hold Subjekt by reference, so assigning one instance to a PrkPoVZ and
                ' a PrkPoVN makes both see later edits to it. The serializer still writes a
                ' separate copy into each document's XML.
                If (Object.ReferenceEquals(Me.SUBJEKTField, value) <> true) Then
                    Me.SUBJEKTField = value
                    Me.RaisePropertyChanged("SUBJEKT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property ZPUSOB_PLATBY() As System.Nullable(Of TypZpusobPlatby)
            Get
                Return Me.ZPUSOB_PLATBYField
            End Get
            Set
                ' Order 5 places this element after SUBJEKT in both document contracts, so the two
                ' classes produce the same sequence for their shared members.
                If (Me.ZPUSOB_PLATBYField.Equals(value) <> true) Then
                    Me.ZPUSOB_PLATBYField = value
                    Me.RaisePropertyChanged("ZPUSOB_PLATBY")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Friend Property UCET_ORGANIZACE() As String
            Get
                Return Me.UCET_ORGANIZACEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UCET_ORGANIZACEField, value) <> true) Then
                    Me.UCET_ORGANIZACEField = value
                    Me.RaisePropertyChanged("UCET_ORGANIZACE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Friend Property UCET_SUBJEKTU() As String
            Get
                Return Me.UCET_SUBJEKTUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UCET_SUBJEKTUField, value) <> true) Then
                    Me.UCET_SUBJEKTUField = value
                    Me.RaisePropertyChanged("UCET_SUBJEKTU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Friend Property VARIABILNI_SYMBOL() As String
            Get
                Return Me.VARIABILNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VARIABILNI_SYMBOLField, value) <> true) Then
                    Me.VARIABILNI_SYMBOLField = value
                    Me.RaisePropertyChanged("VARIABILNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Friend Property KONSTANTNI_SYMBOL() As String
            Get
                Return Me.KONSTANTNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KONSTANTNI_SYMBOLField, value) <> true) Then
                    Me.KONSTANTNI_SYMBOLField = value
                    Me.RaisePropertyChanged("KONSTANTNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Friend Property SPECIFICKY_SYMBOL() As String
            Get
                Return Me.SPECIFICKY_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SPECIFICKY_SYMBOLField, value) <> true) Then
                    Me.SPECIFICKY_SYMBOLField = value
                    Me.RaisePropertyChanged("SPECIFICKY_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Friend Property POZNAMKA() As String
            Get
                Return Me.POZNAMKAField
            End Get
            Set
                ' Nothing and an empty string are different references, so changing POZNAMKA from
                ' Nothing to an empty string raises PropertyChanged. The XML then carries an empty
                ' element instead of a nil one.
                If (Object.ReferenceEquals(Me.POZNAMKAField, value) <> true) Then
                    Me.POZNAMKAField = value
                    Me.RaisePropertyChanged("POZNAMKA")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Only TYP_SUBJEKTU and EXTERNI_IDENTIFIKATOR are required. The name, title, company and tax
    ''' fields are all optional, and nothing here checks which of them suit a given TYP_SUBJEKTU.
    ''' Unlike the document classes, this class implements IExtensibleDataObject and
    ''' INotifyPropertyChanged itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Subjekt", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class Subjekt
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps unknown-element data out of field-based formatting. Only the data
        ''' contract path fills this field, through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private TYP_SUBJEKTUField As TypSubjekt
        
        Private EXTERNI_IDENTIFIKATORField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JMENOField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PRIJMENIField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TITUL_PREDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TITUL_ZAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FIRMAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ICField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DICField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PLATCE_DPHField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ADRESAField As Adresa
        
        ''' <summary>
        ''' The serializer stores elements it does not recognise here while reading and writes them
        ''' back when the object is serialized again, so replacing or clearing this value drops them
        ''' from the next write. The setter skips the change check and raises no event because this
        ''' is not a data member, and Browsable false hides it from property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is required and has no Order, so it is the first element of a Subjekt. Its setter
        ''' compares by value through Equals rather than by reference.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property TYP_SUBJEKTU() As TypSubjekt
            Get
                Return Me.TYP_SUBJEKTUField
            End Get
            Set
                If (Me.TYP_SUBJEKTUField.Equals(value) <> true) Then
                    Me.TYP_SUBJEKTUField = value
                    Me.RaisePropertyChanged("TYP_SUBJEKTU")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Incoming XML without this element throws a SerializationException; the text itself is
        ''' not checked. As a string, it follows the same reference-based change check as the other
        ''' text properties.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Friend Property EXTERNI_IDENTIFIKATOR() As String
            Get
                Return Me.EXTERNI_IDENTIFIKATORField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EXTERNI_IDENTIFIKATORField, value) <> true) Then
                    Me.EXTERNI_IDENTIFIKATORField = value
                    Me.RaisePropertyChanged("EXTERNI_IDENTIFIKATOR")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The person name fields from JMENO through TITUL_ZA are independent optional strings;
        ''' none is derived from or checked against another.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Friend Property JMENO() As String
            Get
                Return Me.JMENOField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JMENOField, value) <> true) Then
                    Me.JMENOField = value
                    Me.RaisePropertyChanged("JMENO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property PRIJMENI() As String
            Get
                Return Me.PRIJMENIField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PRIJMENIField, value) <> true) Then
                    Me.PRIJMENIField = value
                    Me.RaisePropertyChanged("PRIJMENI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Friend Property TITUL_PRED() As String
            Get
                Return Me.TITUL_PREDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TITUL_PREDField, value) <> true) Then
                    Me.TITUL_PREDField = value
                    Me.RaisePropertyChanged("TITUL_PRED")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property TITUL_ZA() As String
            Get
                Return Me.TITUL_ZAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TITUL_ZAField, value) <> true) Then
                    Me.TITUL_ZAField = value
                    Me.RaisePropertyChanged("TITUL_ZA")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Friend Property FIRMA() As String
            Get
                Return Me.FIRMAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FIRMAField, value) <> true) Then
                    Me.FIRMAField = value
                    Me.RaisePropertyChanged("FIRMA")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Friend Property IC() As String
            Get
                Return Me.ICField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ICField, value) <> true) Then
                    Me.ICField = value
                    Me.RaisePropertyChanged("IC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Friend Property DIC() As String
            Get
                Return Me.DICField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DICField, value) <> true) Then
                    Me.DICField = value
                    Me.RaisePropertyChanged("DIC")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is a three-state value: Nothing, True or False. Nothing and False are distinct, so
        ''' moving from Nothing to False raises PropertyChanged and writes False instead of a nil
        ''' element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Friend Property PLATCE_DPH() As System.Nullable(Of Boolean)
            Get
                Return Me.PLATCE_DPHField
            End Get
            Set
                If (Me.PLATCE_DPHField.Equals(value) <> true) Then
                    Me.PLATCE_DPHField = value
                    Me.RaisePropertyChanged("PLATCE_DPH")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ADRESA is optional, so a Subjekt may arrive with ADRESA set to Nothing, and code reading
        ''' street or city values must test for Nothing first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Friend Property ADRESA() As Adresa
            Get
                Return Me.ADRESAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ADRESAField, value) <> true) Then
                    Me.ADRESAField = value
                    Me.RaisePropertyChanged("ADRESA")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic keeps the handlers of this event in a hidden field named
        ''' PropertyChangedEvent, which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The handler list is copied to a local before the Nothing test, so a handler removed on
        ''' another thread between the test and the call cannot cause a NullReferenceException. The
        ''' property name travels as a plain string, so renaming a property without updating its
        ''' string breaks listeners that filter by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Every one of the seven members is optional, so an empty Adresa element deserializes to an
    ''' instance whose properties are all Nothing. STAT_ALPHA_3 and the other values are free text
    ''' with no length or format check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Adresa", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class Adresa
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' As in Subjekt, this field is excluded from field-based formatting and is filled only by
        ''' the data contract serializer through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ULICEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CISLOField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OBECField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PSCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TELEFONField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EMAILField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STAT_ALPHA_3Field As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ULICE has no Order and is written first; CISLO through STAT_ALPHA_3 follow in Order 1 to
        ''' 6.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ULICE() As String
            Get
                Return Me.ULICEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ULICEField, value) <> true) Then
                    Me.ULICEField = value
                    Me.RaisePropertyChanged("ULICE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Friend Property CISLO() As String
            Get
                Return Me.CISLOField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CISLOField, value) <> true) Then
                    Me.CISLOField = value
                    Me.RaisePropertyChanged("CISLO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Friend Property OBEC() As String
            Get
                Return Me.OBECField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OBECField, value) <> true) Then
                    Me.OBECField = value
                    Me.RaisePropertyChanged("OBEC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property PSC() As String
            Get
                Return Me.PSCField
            End Get
            Set
                ' PSC is a string, so leading zeros and spaces are kept exactly as assigned; the
                ' reference-based check raises an event even when only a new instance with the
                ' same text is assigned.
                If (Object.ReferenceEquals(Me.PSCField, value) <> true) Then
                    Me.PSCField = value
                    Me.RaisePropertyChanged("PSC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Friend Property TELEFON() As String
            Get
                Return Me.TELEFONField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TELEFONField, value) <> true) Then
                    Me.TELEFONField = value
                    Me.RaisePropertyChanged("TELEFON")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property EMAIL() As String
            Get
                Return Me.EMAILField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EMAILField, value) <> true) Then
                    Me.EMAILField = value
                    Me.RaisePropertyChanged("EMAIL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Friend Property STAT_ALPHA_3() As String
            Get
                Return Me.STAT_ALPHA_3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.STAT_ALPHA_3Field, value) <> true) Then
                    Me.STAT_ALPHA_3Field = value
                    Me.RaisePropertyChanged("STAT_ALPHA_3")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class owns its own event, so a listener on a Subjekt is not told when fields of its
        ''' Adresa change; it must subscribe to the Adresa as well.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This works the same way as the Subjekt notifier: the delegate is copied before the
        ''' Nothing test, and when no handler is attached the call does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
