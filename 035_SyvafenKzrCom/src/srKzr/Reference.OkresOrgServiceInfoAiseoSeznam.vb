' Defines serializable data-contract classes exchanged with a remote service: two list types pair
' an array of items with a Status object, one result type pairs Status with a Boolean flag, one
' type carries three component name and version strings, and one type holds optional person-search
' criteria. Each class keeps its values in private fields and exposes them through DataMember
' properties, so the DataContractSerializer reads and writes the properties under the contract
' names and namespaces given in the class attributes. Each notifying setter compares the new value
' with the stored one and, only on a change, stores it and then calls RaisePropertyChanged to fire
' the INotifyPropertyChanged event. Elements the contracts do not know are kept in ExtensionData
' so that sending an object back does not drop them. The classes share no state and link only by
' nesting: RuianNetOkres items inside RuianNetOkresSeznam and AiseoNetOsoba items inside
' AiseoNetOsobaSeznam.
Option Strict On
Option Explicit On


Namespace srKzr
    
    ''' <summary>
    ''' The Name and Namespace in DataContractAttribute fix the XML element name and namespace the
    ''' serializer expects, so the class can be renamed freely but changing these strings stops
    ''' payloads from binding. The trailing concatenation with an empty string leaves the namespace
    ''' unchanged. SerializableAttribute also lets field-based formatters handle the class, which is
    ''' what the NonSerialized and OptionalField markers on the fields affect. DebuggerStepThrough
    ''' makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetOkresSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"& _ 
        ""),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetOkresSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Marked NonSerialized so field-based formatters skip it. The unknown-element data travels
        ''' only through the data contract path, via the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based stream that lacks this field still deserialize, leaving
        ''' Nothing. Nothing means no array was supplied, which is distinct from an empty array of
        ''' length 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamField() As RuianNetOkres
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' During deserialization the DataContractSerializer puts members it cannot map here and
        ''' writes them back on serialization, keeping round trips lossless. Browsable(false) hides
        ''' the property from designers. Unlike the other setters, this one raises no change
        ''' notification.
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
        ''' DataMemberAttribute has no Name, so the wire element name is the property name itself,
        ''' and renaming Seznam changes the contract. The getter returns the stored array, not a
        ''' copy, so callers share and can mutate it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Seznam() As RuianNetOkres()
            Get
                Return Me.SeznamField
            End Get
            Set
                ' ReferenceEquals compares identity. Assigning the same array instance raises
                ' nothing, and editing elements inside the stored array raises nothing either.
                ' Only a different array, or Nothing after an array, counts as a change.
                If (Object.ReferenceEquals(Me.SeznamField, value) <> true) Then
                    ' The field is assigned before the event fires, so a handler that reads Seznam
                    ' sees the new array.
                    Me.SeznamField = value
                    Me.RaisePropertyChanged("Seznam")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' Identity comparison again: a different Status instance with identical contents
                ' still counts as a change and raises "Status".
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic backs this event with a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local before the Nothing test. If the last handler is
            ' removed on another thread between the test and the call, the invocation still uses
            ' the snapshot and cannot hit Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the thread that assigned the property, so a slow
                ' handler delays the setter's return. The name passed must match the property name
                ' exactly for bindings to refresh.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Element type of the RuianNetOkresSeznam array. It declares the same contract namespace, so
    ''' nested items resolve within the list payload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetOkres", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"& _ 
        ""),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetOkres
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nullable, so Nothing marks an absent code and stays distinct from 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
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
        Friend Property Kod() As System.Nullable(Of Integer)
            Get
                Return Me.KodField
            End Get
            Set
                ' Nullable.Equals compares values, unlike the reference checks elsewhere. Trace:
                ' stored Nothing, new value 0 — HasValue is False, so Equals only checks whether
                ' the boxed 0 is Nothing, gets False, and the setter stores 0 and raises "Kod".
                ' Nothing replacing Nothing, or 5 replacing 5, raises nothing.
                If (Me.KodField.Equals(value) <> true) Then
                    Me.KodField = value
                    Me.RaisePropertyChanged("Kod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Nazev() As String
            Get
                Return Me.NazevField
            End Get
            Set
                ' Strings are compared by reference here, not by text. A separately built string
                ' with the same characters as the stored one still raises "Nazev", while
                ' reassigning the very same instance does not.
                If (Object.ReferenceEquals(Me.NazevField, value) <> true) Then
                    Me.NazevField = value
                    Me.RaisePropertyChanged("Nazev")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Result shape that pairs a Status object with a single Boolean flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="OrgPrihlasAifoResult", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"& _ 
        ""),  _
     System.SerializableAttribute()>  _
    Friend Class OrgPrihlasAifoResult
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' A plain Boolean, not nullable. An absent member leaves the default False, so a missing
        ''' value cannot be told apart from an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private jeAISVField As Boolean
        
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
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property jeAISV() As Boolean
            Get
                Return Me.jeAISVField
            End Get
            Set
                ' Value comparison. Setting False on a fresh instance raises nothing because False
                ' is already the default; only True, or a later switch back to False, raises
                ' "jeAISV".
                If (Me.jeAISVField.Equals(value) <> true) Then
                    Me.jeAISVField = value
                    Me.RaisePropertyChanged("jeAISV")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' This contract namespace differs from that of the other classes here. It must keep its own
    ''' string to match the other side's definition of this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="ServiceInfoStatus", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector"),  _
     System.SerializableAttribute()>  _
    Friend Class ServiceInfoStatus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevKomponentyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VerzeKomponentyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VerzeSouboruField As String
        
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
        Friend Property NazevKomponenty() As String
            Get
                Return Me.NazevKomponentyField
            End Get
            Set
                ' Same identity rule as the other string setters: equal text in a distinct
                ' instance still raises the event.
                If (Object.ReferenceEquals(Me.NazevKomponentyField, value) <> true) Then
                    Me.NazevKomponentyField = value
                    Me.RaisePropertyChanged("NazevKomponenty")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VerzeKomponenty() As String
            Get
                Return Me.VerzeKomponentyField
            End Get
            Set
                ' The version values are held as plain text. Nothing here parses, validates or
                ' compares them as versions.
                If (Object.ReferenceEquals(Me.VerzeKomponentyField, value) <> true) Then
                    Me.VerzeKomponentyField = value
                    Me.RaisePropertyChanged("VerzeKomponenty")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VerzeSouboru() As String
            Get
                Return Me.VerzeSouboruField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VerzeSouboruField, value) <> true) Then
                    Me.VerzeSouboruField = value
                    Me.RaisePropertyChanged("VerzeSouboru")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Search criteria with every member optional; each unset field stays Nothing. Nothing here
    ''' says how the receiving side treats unset fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNetOsobaFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"& _ 
        ""),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNetOsobaFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing means no birth date was given. A Date also carries a time of day, and that time
        ''' takes part in comparisons.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumNarozeniField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodneCisloField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniField As String
        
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
        Friend Property DatumNarozeni() As System.Nullable(Of Date)
            Get
                Return Me.DatumNarozeniField
            End Get
            Set
                ' Equals compares the whole Date value. Trace: stored 1 Jan 2000 00:00; assigning
                ' 1 Jan 2000 00:00 raises nothing, but 1 Jan 2000 12:00 counts as a change and
                ' raises "DatumNarozeni".
                If (Me.DatumNarozeniField.Equals(value) <> true) Then
                    Me.DatumNarozeniField = value
                    Me.RaisePropertyChanged("DatumNarozeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Jmeno() As String
            Get
                Return Me.JmenoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JmenoField, value) <> true) Then
                    Me.JmenoField = value
                    Me.RaisePropertyChanged("Jmeno")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Prijmeni() As String
            Get
                Return Me.PrijmeniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PrijmeniField, value) <> true) Then
                    Me.PrijmeniField = value
                    Me.RaisePropertyChanged("Prijmeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodneCislo() As String
            Get
                Return Me.RodneCisloField
            End Get
            Set
                ' The string is stored exactly as given, with no format check or normalization,
                ' and compared by reference like the other strings.
                If (Object.ReferenceEquals(Me.RodneCisloField, value) <> true) Then
                    Me.RodneCisloField = value
                    Me.RaisePropertyChanged("RodneCislo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodnePrijmeni() As String
            Get
                Return Me.RodnePrijmeniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RodnePrijmeniField, value) <> true) Then
                    Me.RodnePrijmeniField = value
                    Me.RaisePropertyChanged("RodnePrijmeni")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as RuianNetOkresSeznam, but its array property is named SeznamOsob, so the wire
    ''' element is SeznamOsob rather than Seznam.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNetOsobaSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"& _ 
        ""),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNetOsobaSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamOsobField() As AiseoNetOsoba
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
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
        Friend Property SeznamOsob() As AiseoNetOsoba()
            Get
                Return Me.SeznamOsobField
            End Get
            Set
                ' Replacing the array raises "SeznamOsob"; changing items inside the current array
                ' raises nothing. After deserialization the array is Nothing when the element is
                ' absent, so callers need to check for Nothing before iterating.
                If (Object.ReferenceEquals(Me.SeznamOsobField, value) <> true) Then
                    Me.SeznamOsobField = value
                    Me.RaisePropertyChanged("SeznamOsob")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' A different Status instance always raises "Status", even when its contents match
                ' the stored one.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Same snapshot pattern as the other classes: the handler list is read once, then
            ' tested and invoked from the local copy.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
