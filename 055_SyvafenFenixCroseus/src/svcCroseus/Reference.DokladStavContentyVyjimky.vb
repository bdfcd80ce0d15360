' Defines plain data contracts, exchanged through DataContractSerializer, that carry values to and
' from a remote service under one shared XML namespace. Each class holds its values in private
' backing fields. Each of its properties writes the field and raises PropertyChanged only when the
' new value differs from the stored one. Elements that the receiving contract does not recognise
' are kept in ExtensionData, so a deserialize-then-serialize round trip writes them back out
' instead of dropping them. No class has logic beyond storing values and notifying listeners, so
' any calls can be made in any order.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization

Namespace svcCroseus
    
    ''' <summary>
    ''' Friend limits the class to this assembly. DebuggerStepThrough makes the debugger step over
    ''' its accessors. DataContractAttribute fixes the XML element name and namespace, so renaming
    ''' the class does not change the wire format. On the wire, members without an Order value come
    ''' first, sorted alphabetically: DOKLAD_EID, DOKLAD_ID, STAV_ID, STAV_POPIS. They are followed
    ''' by Order 4, 5 and 6.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PruvodniDokladStav", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class PruvodniDokladStav
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of the output of formatters driven by
        ''' SerializableAttribute. Only the data contract serializer fills and reads it, through the
        ''' ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private DOKLAD_EIDField As String
        
        ''' <summary>
        ''' OptionalField lets formatters driven by SerializableAttribute accept a stream that lacks
        ''' this field; it then stays Nothing instead of failing the load. It has no effect on the
        ''' data contract rules set by the DataMember attributes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DOKLAD_IDField As System.Nullable(Of Integer)
        
        Private STAV_IDField As Integer
        
        Private STAV_POPISField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STAV_DETAILField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LINKField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LINK_PRVOTNI_DOKLADField As String
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids. The setter raises no PropertyChanged,
        ''' because it is serializer plumbing rather than contract data.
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
        ''' IsRequired makes deserialization throw a SerializationException when the element is
        ''' absent. EmitDefaultValue is left at its default of True, so serialization still writes
        ''' the element when the value is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DOKLAD_EID() As String
            Get
                Return Me.DOKLAD_EIDField
            End Get
            Set
                ' This compares references, not string contents. Assigning a new string that has
                ' the same text as the stored one still raises PropertyChanged. Assigning Nothing
                ' over Nothing does not.
                If (Object.ReferenceEquals(Me.DOKLAD_EIDField, value) <> true) Then
                    Me.DOKLAD_EIDField = value
                    Me.RaisePropertyChanged("DOKLAD_EID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DOKLAD_ID() As System.Nullable(Of Integer)
            Get
                Return Me.DOKLAD_IDField
            End Get
            Set
                ' Nullable.Equals treats two empty values as equal. With the field at Nothing,
                ' assigning Nothing raises nothing, while assigning 5 stores 5 and raises
                ' DOKLAD_ID.
                If (Me.DOKLAD_IDField.Equals(value) <> true) Then
                    Me.DOKLAD_IDField = value
                    Me.RaisePropertyChanged("DOKLAD_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property STAV_ID() As Integer
            Get
                Return Me.STAV_IDField
            End Get
            Set
                ' A freshly created instance holds 0, so assigning 0 raises no event. Assigning 3
                ' then raises STAV_ID once, and assigning 3 again raises nothing.
                If (Me.STAV_IDField.Equals(value) <> true) Then
                    Me.STAV_IDField = value
                    Me.RaisePropertyChanged("STAV_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property STAV_POPIS() As String
            Get
                Return Me.STAV_POPISField
            End Get
            Set
                If (Object.ReferenceEquals(Me.STAV_POPISField, value) <> true) Then
                    Me.STAV_POPISField = value
                    Me.RaisePropertyChanged("STAV_POPIS")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 places this element after the four unordered members. The serializer reads
        ''' elements in sequence, so a sender must emit them in this order for each one to land in
        ''' its intended member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Friend Property STAV_DETAIL() As String
            Get
                Return Me.STAV_DETAILField
            End Get
            Set
                If (Object.ReferenceEquals(Me.STAV_DETAILField, value) <> true) Then
                    Me.STAV_DETAILField = value
                    Me.RaisePropertyChanged("STAV_DETAIL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property LINK() As String
            Get
                Return Me.LINKField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LINKField, value) <> true) Then
                    Me.LINKField = value
                    Me.RaisePropertyChanged("LINK")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 6 is the highest in this contract, so this is always the last element written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Friend Property LINK_PRVOTNI_DOKLAD() As String
            Get
                Return Me.LINK_PRVOTNI_DOKLADField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LINK_PRVOTNI_DOKLADField, value) <> true) Then
                    Me.LINK_PRVOTNI_DOKLADField = value
                    Me.RaisePropertyChanged("LINK_PRVOTNI_DOKLAD")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously inside the property setter, after the backing field has
        ''' already been updated. A handler that reads the property therefore sees the new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed. The
        ''' name passed in is a literal string, so renaming a property also requires changing the
        ''' string in its setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Although named like an exception, this inherits Object rather than System.Exception, so it
    ''' cannot be thrown. It only carries an Error string as serialized data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ValidationException", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class ValidationException
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorField As String
        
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
        ''' Without IsRequired, a missing Error element is accepted and the property stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property [Error]() As String
            Get
                Return Me.ErrorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorField, value) <> true) Then
                    Me.ErrorField = value
                    ' The brackets in the property declaration escape the VB keyword, but the
                    ' event name and the data member name are both plain "Error".
                    Me.RaisePropertyChanged("Error")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This pairs a PrkPoVN value with a DATA_SOURCE string. Neither member has an Order, so they
    ''' are written alphabetically: CONTENT first, then DATA_SOURCE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPoVNContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class PrkPoVNContent
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private CONTENTField As PrkPoVN
        
        Private DATA_SOURCEField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property CONTENT() As PrkPoVN
            Get
                Return Me.CONTENTField
            End Get
            Set
                ' This is a reference comparison. Changing members inside the object already
                ' stored here raises no CONTENT event from this class; only assigning a different
                ' instance does.
                If (Object.ReferenceEquals(Me.CONTENTField, value) <> true) Then
                    Me.CONTENTField = value
                    Me.RaisePropertyChanged("CONTENT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Both members of this contract are required, so a message missing either element fails to
        ''' deserialize.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATA_SOURCE() As String
            Get
                Return Me.DATA_SOURCEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                    Me.DATA_SOURCEField = value
                    Me.RaisePropertyChanged("DATA_SOURCE")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This has the same shape and the same rules as PrkPoVNContent, but its CONTENT holds a
    ''' PrkPredVZ value under the PrkPredVZContent contract name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPredVZContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class PrkPredVZContent
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private CONTENTField As PrkPredVZ
        
        Private DATA_SOURCEField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property CONTENT() As PrkPredVZ
            Get
                Return Me.CONTENTField
            End Get
            Set
                ' Assigning the instance that is already stored is a no-op with no event; a
                ' different instance, including Nothing, raises CONTENT.
                If (Object.ReferenceEquals(Me.CONTENTField, value) <> true) Then
                    Me.CONTENTField = value
                    Me.RaisePropertyChanged("CONTENT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATA_SOURCE() As String
            Get
                Return Me.DATA_SOURCEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                    Me.DATA_SOURCEField = value
                    Me.RaisePropertyChanged("DATA_SOURCE")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This has the same shape again, with a PrkPoVZ value as CONTENT. CONTENT and DATA_SOURCE are
    ''' both required and written alphabetically.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPoVZContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class PrkPoVZContent
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private CONTENTField As PrkPoVZ
        
        Private DATA_SOURCEField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property CONTENT() As PrkPoVZ
            Get
                Return Me.CONTENTField
            End Get
            Set
                ' As in the sibling content classes, only a change of reference raises CONTENT.
                If (Object.ReferenceEquals(Me.CONTENTField, value) <> true) Then
                    Me.CONTENTField = value
                    Me.RaisePropertyChanged("CONTENT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATA_SOURCE() As String
            Get
                Return Me.DATA_SOURCEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                    Me.DATA_SOURCEField = value
                    Me.RaisePropertyChanged("DATA_SOURCE")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wire order is EXTERNI_IDENTIFIKATOR, then UUID (the two unordered members, alphabetically),
    ''' then DATA_SOURCE with Order 2. Only UUID may be absent on input.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DokladContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class DokladContent
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private EXTERNI_IDENTIFIKATORField As String
        
        ''' <summary>
        ''' OptionalField here pairs with the DataMember on UUID, which has no IsRequired. So both
        ''' serializer families tolerate a message without this value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UUIDField As String
        
        Private DATA_SOURCEField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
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
        ''' When the element is missing, UUID stays Nothing and no PropertyChanged is raised,
        ''' because deserialization writes the backing field directly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UUID() As String
            Get
                Return Me.UUIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UUIDField, value) <> true) Then
                    Me.UUIDField = value
                    Me.RaisePropertyChanged("UUID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 pushes DATA_SOURCE after the unordered members, even though alphabetically it
        ''' would come before UUID.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Friend Property DATA_SOURCE() As String
            Get
                Return Me.DATA_SOURCEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                    Me.DATA_SOURCEField = value
                    Me.RaisePropertyChanged("DATA_SOURCE")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This mirrors ValidationException: an Object-derived contract with a single optional Error
    ''' string, serialized under the NotFoundException contract name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="NotFoundException", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
    Friend Class NotFoundException
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property [Error]() As String
            Get
                Return Me.ErrorField
            End Get
            Set
                ' A reference comparison as elsewhere: an equal but distinct string instance still
                ' raises "Error".
                If (Object.ReferenceEquals(Me.ErrorField, value) <> true) Then
                    Me.ErrorField = value
                    Me.RaisePropertyChanged("Error")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each class declares its own copy of this helper. A change here does not reach the other
        ''' classes in this file.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
