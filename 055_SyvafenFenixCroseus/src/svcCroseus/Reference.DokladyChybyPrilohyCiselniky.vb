' Defines the data-contract messages exchanged with a remote service: a request carrying SKIP,
' TAKE, FROM and LAST_CHANGE; a response holding a PruvodniDoklad array plus a LEFT count; an
' error report that groups DokladError entries under a DATA_SOURCE; a PrilohaRequest; and an
' ObecneCiselnikyContent that carries ObecnyCiselnik items together with a string list. Every
' class follows the same pattern: DataContractSerializer reads and writes the DataMember
' properties, unknown incoming elements are parked in ExtensionData, and each setter raises
' PropertyChanged only when the stored value actually changes. Nesting is by arrays, so a
' DokladErrorRequest owns DokladError items and an ObecneCiselnikyContent owns ObecnyCiselnik
' items.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace svcCroseus
    
    ''' <summary>
    ''' All four members are optional on the wire, so any of them may be missing: a missing SKIP or
    ''' TAKE reads as 0, and a missing FROM or LAST_CHANGE reads as Nothing. The serializer writes
    ''' members without an Order first, sorted by name, and then the ordered ones in ascending
    ''' Order, so the element sequence is SKIP, TAKE, FROM (2), LAST_CHANGE (3).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DokladCollectionRequest", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class DokladCollectionRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of runtime (Serializable) serialization. It travels only through the
        ''' data-contract path, via ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a payload that lacks this
        ''' field, which then stays at its default of 0 instead of causing a failure.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SKIPField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TAKEField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FROMField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LAST_CHANGEField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' When reading, DataContractSerializer stores here any element it does not recognize, and
        ''' it writes that element back out when this object is serialized again. A message that
        ''' passes through this class therefore keeps members that are missing from this contract.
        ''' Browsable(false) keeps the property out of design-time property grids.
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
        ''' Because IsRequired is not set, an absent SKIP element deserializes to 0, and that result
        ''' cannot be told apart from an explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SKIP() As Integer
            Get
                Return Me.SKIPField
            End Get
            Set
                ' Integers are compared by value. Setting 5 over 5 raises nothing, while changing
                ' 5 to 6 raises one event named "SKIP". The string must match the property name,
                ' or binding clients will not refresh.
                If (Me.SKIPField.Equals(value) <> true) Then
                    Me.SKIPField = value
                    Me.RaisePropertyChanged("SKIP")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TAKE() As Integer
            Get
                Return Me.TAKEField
            End Get
            Set
                If (Me.TAKEField.Equals(value) <> true) Then
                    Me.TAKEField = value
                    Me.RaisePropertyChanged("TAKE")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places FROM after SKIP and TAKE, which have no Order; if Order values are
        ''' changed, the element sequence that peers expect changes with them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Friend Property FROM() As System.Nullable(Of Date)
            Get
                Return Me.FROMField
            End Get
            Set
                ' Nullable equality treats Nothing and Nothing as equal, so no event is raised;
                ' changing from Nothing to a date raises one. Two dates are equal when their ticks
                ' match, and Date.Equals ignores Kind, so switching only the Kind of a date raises
                ' nothing.
                If (Me.FROMField.Equals(value) <> true) Then
                    Me.FROMField = value
                    Me.RaisePropertyChanged("FROM")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property LAST_CHANGE() As System.Nullable(Of Date)
            Get
                Return Me.LAST_CHANGEField
            End Get
            Set
                If (Me.LAST_CHANGEField.Equals(value) <> true) Then
                    Me.LAST_CHANGEField = value
                    Me.RaisePropertyChanged("LAST_CHANGE")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every setter after the field is updated, so a handler that reads the property
        ''' sees the new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' VB RaiseEvent does nothing when no handler is attached, for example while the serializer
        ''' fills the object, so the setters can call this unconditionally. It is Protected so that
        ''' derived types can raise it for their own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Both members are IsRequired, so deserialization throws SerializationException if either
    ''' DOKLADY or LEFT is absent. With no Order set, they are written in name order: DOKLADY, then
    ''' LEFT.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DokladCollection", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class DokladCollection
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The array is held and returned by reference. Changing its elements in place therefore
        ''' raises no PropertyChanged, because only assigning a different array does.
        ''' </summary>
        Private DOKLADYField() As PruvodniDoklad
        
        Private LEFTField As Integer
        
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
        Friend Property DOKLADY() As PruvodniDoklad()
            Get
                Return Me.DOKLADYField
            End Get
            Set
                ' The check compares references, not contents. Assigning a new array with
                ' identical elements still raises "DOKLADY", while assigning the same instance
                ' again raises nothing.
                If (Object.ReferenceEquals(Me.DOKLADYField, value) <> true) Then
                    Me.DOKLADYField = value
                    Me.RaisePropertyChanged("DOKLADY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' LEFT must be present in every message even when its value is 0, since a required member
        ''' is checked for presence and not for its value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property LEFT() As Integer
            Get
                Return Me.LEFTField
            End Get
            Set
                If (Me.LEFTField.Equals(value) <> true) Then
                    Me.LEFTField = value
                    Me.RaisePropertyChanged("LEFT")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Both members are optional and written in name order, DATA_SOURCE then DOKLADY. A message
    ''' with neither one still deserializes, leaving both as Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DokladErrorRequest", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class DokladErrorRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DATA_SOURCEField As String
        
        ''' <summary>
        ''' Optional for formatter deserialization as well, so an older payload without this array
        ''' leaves it as Nothing rather than as an empty array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DOKLADYField() As DokladError
        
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
        Friend Property DATA_SOURCE() As String
            Get
                Return Me.DATA_SOURCEField
            End Get
            Set
                ' Strings are compared by reference here. Assigning an equal string held in a
                ' different instance, such as one built at run time, still raises "DATA_SOURCE",
                ' so handlers can see events whose text has not changed.
                If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                    Me.DATA_SOURCEField = value
                    Me.RaisePropertyChanged("DATA_SOURCE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DOKLADY() As DokladError()
            Get
                Return Me.DOKLADYField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DOKLADYField, value) <> true) Then
                    Me.DOKLADYField = value
                    Me.RaisePropertyChanged("DOKLADY")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' DOKLAD_ID is required and Errors is optional. They are written as DOKLAD_ID then Errors,
    ''' because with no Order the names are sorted and "D" comes before "E".
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DokladError", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class DokladError
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' This field has no OptionalField, which matches IsRequired on its property: the value is
        ''' expected in every message.
        ''' </summary>
        Private DOKLAD_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As String
        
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
        Friend Property DOKLAD_ID() As Integer
            Get
                Return Me.DOKLAD_IDField
            End Get
            Set
                If (Me.DOKLAD_IDField.Equals(value) <> true) Then
                    Me.DOKLAD_IDField = value
                    Me.RaisePropertyChanged("DOKLAD_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A missing Errors element leaves the array as Nothing, not empty, so code that loops over
        ''' it must check for Nothing first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Errors() As String()
            Get
                Return Me.ErrorsField
            End Get
            Set
                ' Reference comparison, as for the other arrays: changing Errors(0) in place
                ' raises nothing, but assigning a new array raises "Errors".
                If (Object.ReferenceEquals(Me.ErrorsField, value) <> true) Then
                    Me.ErrorsField = value
                    Me.RaisePropertyChanged("Errors")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' DOKLAD_EID and DOKLAD_ID are both optional and NAZEV_PRILOHY is required. Sorted by name,
    ''' they are written as DOKLAD_EID, DOKLAD_ID, NAZEV_PRILOHY, since "E" sorts before "I".
    ''' Nothing in the class requires that either of the first two is set.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrilohaRequest", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class PrilohaRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DOKLAD_EIDField As String
        
        ''' <summary>
        ''' Being nullable, DOKLAD_ID keeps "not sent" (Nothing) separate from 0, unlike the plain
        ''' Integer members elsewhere in these classes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DOKLAD_IDField As System.Nullable(Of Integer)
        
        Private NAZEV_PRILOHYField As String
        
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
        Friend Property DOKLAD_EID() As String
            Get
                Return Me.DOKLAD_EIDField
            End Get
            Set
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
                ' Nullable equality: setting Nothing over Nothing or 7 over 7 raises nothing;
                ' setting 7 over Nothing raises "DOKLAD_ID".
                If (Me.DOKLAD_IDField.Equals(value) <> true) Then
                    Me.DOKLAD_IDField = value
                    Me.RaisePropertyChanged("DOKLAD_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired checks only that the element is present. The class itself does not reject a
        ''' Nothing value assigned before serialization.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property NAZEV_PRILOHY() As String
            Get
                Return Me.NAZEV_PRILOHYField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NAZEV_PRILOHYField, value) <> true) Then
                    Me.NAZEV_PRILOHYField = value
                    Me.RaisePropertyChanged("NAZEV_PRILOHY")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The two arrays are optional and DATA_SOURCE is required with Order 2, so DATA_SOURCE is
    ''' always written last: ObecneCiselniky, ObecneCiselnikySmazane, then DATA_SOURCE. The class
    ''' does not tie the string list to the item array.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ObecneCiselnikyContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class ObecneCiselnikyContent
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecneCiselnikyField() As ObecnyCiselnik
        
        ''' <summary>
        ''' Holds plain strings, not ObecnyCiselnik objects. Like the other optional arrays, it is
        ''' Nothing when absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecneCiselnikySmazaneField() As String
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecneCiselniky() As ObecnyCiselnik()
            Get
                Return Me.ObecneCiselnikyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecneCiselnikyField, value) <> true) Then
                    Me.ObecneCiselnikyField = value
                    Me.RaisePropertyChanged("ObecneCiselniky")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecneCiselnikySmazane() As String()
            Get
                Return Me.ObecneCiselnikySmazaneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecneCiselnikySmazaneField, value) <> true) Then
                    Me.ObecneCiselnikySmazaneField = value
                    Me.RaisePropertyChanged("ObecneCiselnikySmazane")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No member uses Order 1. Only the relative order counts, so the value 2 is enough to put
        ''' this member after both unordered arrays.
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
    ''' CISLO is optional and the other three members are required. The write order is CISLO and
    ''' NAZEV (unordered, so sorted by name), then EXTERNI_IDENTIFIKATOR (2), then OBLAST_EID (3).
    ''' On read, an element that arrives out of this sequence is not matched to its member: it ends
    ''' up in ExtensionData, and if that member is required, deserialization fails.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ObecnyCiselnik", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"),  _
     System.SerializableAttribute()>  _
    Friend Class ObecnyCiselnik
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional both in the contract and for formatter deserialization, so an item without
        ''' CISLO keeps the field as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CISLOField As String
        
        Private NAZEVField As String
        
        Private EXTERNI_IDENTIFIKATORField As String
        
        Private OBLAST_EIDField As String
        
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
        Friend Property CISLO() As String
            Get
                Return Me.CISLOField
            End Get
            Set
                ' Strings are compared by reference, so an equal but separately built string still
                ' raises "CISLO".
                If (Object.ReferenceEquals(Me.CISLOField, value) <> true) Then
                    Me.CISLOField = value
                    Me.RaisePropertyChanged("CISLO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property NAZEV() As String
            Get
                Return Me.NAZEVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NAZEVField, value) <> true) Then
                    Me.NAZEVField = value
                    Me.RaisePropertyChanged("NAZEV")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EXTERNI_IDENTIFIKATOR is required and written third. Renaming it, or changing its Order,
        ''' changes the XML that peers must send.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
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
        ''' OBLAST_EID is required and has the highest Order, so it is always the last element of an
        ''' ObecnyCiselnik.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=3)>  _
        Friend Property OBLAST_EID() As String
            Get
                Return Me.OBLAST_EIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OBLAST_EIDField, value) <> true) Then
                    Me.OBLAST_EIDField = value
                    Me.RaisePropertyChanged("OBLAST_EID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in the other classes: a no-op without subscribers, and called only after
        ''' a field has really changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
