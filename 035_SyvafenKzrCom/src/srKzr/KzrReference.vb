' Defines the message types a service exchanges with this assembly: result lists of obec and MOMC
' records, and filter objects for MOMC and okres lookups, all serialized with
' DataContractSerializer. Each list type pairs a Seznam array of record objects with a Status, and
' each record also carries its own Status. Every class keeps unrecognized XML in ExtensionData, so
' data from a newer contract survives a read-modify-write round trip. Each data member's setter
' raises PropertyChanged only when its change check sees a new value, which lets bound UI or other
' listeners react to edits. The two RuianNet*Filtr subclasses add no members; they differ from
' their Rn* bases only in contract name and namespace, and the bases list them as known types.
Namespace srKzr
    
    ''' <summary>
    ''' Holds one response listing obec records, with a Status beside the array. DebuggerStepThrough
    ''' makes the debugger step over these accessors, so breakpoints must be set inside them
    ''' explicitly. The contract name and namespace set here, not the class name, are what must
    ''' match the XML on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetObecSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetObecSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from binary serialization by NonSerialized; only the data contract serializer
        ''' fills it, through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of older payloads succeed when this field is
        ''' absent, leaving it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamField() As RuianNetObec
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' Raised synchronously on the thread that runs the setter; RaiseEvent does nothing when no
        ''' handler is attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The serializer stores here any elements it does not map to a data member and writes them
        ''' back on output. The setter skips the change check and raises no event, because this data
        ''' is not a bindable value.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without a Name uses the property name as the element name, so renaming this
        ''' property changes the wire format. Without IsRequired, a missing element leaves the array
        ''' Nothing, so callers must check for Nothing before iterating.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Seznam() As RuianNetObec()
            Get
                Return Me.SeznamField
            End Get
            Set
                ' The check compares array identity, not contents. Assigning a new array with the
                ' same elements still raises the event, while changing an element inside the
                ' current array raises nothing.
                If (Object.ReferenceEquals(Me.SeznamField, value) <> true) Then
                    Me.SeznamField = value
                    Me.RaisePropertyChanged("Seznam")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Carries the result state for the whole list, separate from the Status on each record.
        ''' </summary>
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
        
        ''' <summary>
        ''' Protected so derived types can raise the same notification; the name passed must match
        ''' the property name exactly for binding listeners to refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One obec record as it appears inside RuianNetObecSeznam.Seznam, with its own Status and the
    ''' okres it belongs to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetObec", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetObec
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A plain Integer, so an absent element deserializes as 0 and cannot be told apart from a
        ''' real code of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevOkresuField As String
        
        ''' <summary>
        ''' Nullable, unlike Kod, so a missing okres code stays Nothing instead of becoming 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Kod() As Integer
            Get
                Return Me.KodField
            End Get
            Set
                ' Integer.Equals compares values: setting Kod from 7 to 7 raises nothing, and
                ' setting it from 7 to 8 raises PropertyChanged("Kod") once.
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
                ' Strings are compared by reference, so assigning an equal string from another
                ' instance, for example one just read from a text box, still raises the event.
                If (Object.ReferenceEquals(Me.NazevField, value) <> true) Then
                    Me.NazevField = value
                    Me.RaisePropertyChanged("Nazev")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NazevOkresu() As String
            Get
                Return Me.NazevOkresuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NazevOkresuField, value) <> true) Then
                    Me.NazevOkresuField = value
                    Me.RaisePropertyChanged("NazevOkresu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OkresKod() As System.Nullable(Of Integer)
            Get
                Return Me.OkresKodField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and compares the values
                ' otherwise. Going from Nothing to 12 raises the event, while going from 12 to 12
                ' or from Nothing to Nothing does not.
                If (Me.OkresKodField.Equals(value) <> true) Then
                    Me.OkresKodField = value
                    Me.RaisePropertyChanged("OkresKod")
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
        
        ''' <summary>
        ''' Same pattern as in the other classes; each class has its own copy because none of them
        ''' shares a base type with another.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Filter for MOMC lookups, with each criterion given either as a nullable code or as a name
    ''' string; a member left Nothing is still a DataMember and is written as a nil element.
    ''' KnownType lets a RuianNetMOMCFiltr be sent where this type is declared. Without it,
    ''' serializing the subclass would throw because the serializer would not recognize the type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RnMOMCFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetMOMCFiltr)),  _
     System.SerializableAttribute()>  _
    Friend Class RnMOMCFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing means no value was set for this criterion; the same holds for KodObce and
        ''' KodOkresu.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodMOMCField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodObceField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodOkresuField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The name criteria are kept as separate members from the codes, so one filter can carry
        ''' both a code and a name for the same level.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MOMCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Members are written in alphabetical order because none sets Order, so KodMOMC comes
        ''' before KodObce, KodOkresu, MOMC, Obec and Okres in the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodMOMC() As System.Nullable(Of Integer)
            Get
                Return Me.KodMOMCField
            End Get
            Set
                ' A nullable comparison: clearing a set code back to Nothing counts as a change
                ' and raises the event.
                If (Me.KodMOMCField.Equals(value) <> true) Then
                    Me.KodMOMCField = value
                    Me.RaisePropertyChanged("KodMOMC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodObce() As System.Nullable(Of Integer)
            Get
                Return Me.KodObceField
            End Get
            Set
                If (Me.KodObceField.Equals(value) <> true) Then
                    Me.KodObceField = value
                    Me.RaisePropertyChanged("KodObce")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodOkresu() As System.Nullable(Of Integer)
            Get
                Return Me.KodOkresuField
            End Get
            Set
                If (Me.KodOkresuField.Equals(value) <> true) Then
                    Me.KodOkresuField = value
                    Me.RaisePropertyChanged("KodOkresu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MOMC() As String
            Get
                Return Me.MOMCField
            End Get
            Set
                ' Reference comparison, as with the other strings, so an equal but distinct string
                ' instance still triggers notification.
                If (Object.ReferenceEquals(Me.MOMCField, value) <> true) Then
                    Me.MOMCField = value
                    Me.RaisePropertyChanged("MOMC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Obec() As String
            Get
                Return Me.ObecField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecField, value) <> true) Then
                    Me.ObecField = value
                    Me.RaisePropertyChanged("Obec")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Okres() As String
            Get
                Return Me.OkresField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OkresField, value) <> true) Then
                    Me.OkresField = value
                    Me.RaisePropertyChanged("Okres")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so RuianNetMOMCFiltr inherits it along with the properties and their change
        ''' checks.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Adds no members; it reuses every property of RnMOMCFiltr and differs only in contract name
    ''' and namespace. On the wire it appears as a subtype of the base contract, which is why the
    ''' base declares it as a known type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetMOMCFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetMOMCFiltr
        Inherits RnMOMCFiltr
    End Class
    
    ''' <summary>
    ''' Response listing MOMC records, built like RuianNetObecSeznam but with a RuianNetMOMC array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetMOMCSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetMOMCSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamField() As RuianNetMOMC
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Seznam() As RuianNetMOMC()
            Get
                Return Me.SeznamField
            End Get
            Set
                ' As in RuianNetObecSeznam, only assigning another array instance raises the
                ' event; editing elements inside the array does not.
                If (Object.ReferenceEquals(Me.SeznamField, value) <> true) Then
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
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One MOMC record, which also carries the names and codes of the obec and okres it belongs to,
    ''' so a single record can be shown without a second lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetMOMC", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetMOMC
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Zero when the element is missing, because this member is not nullable, unlike ObecKod
        ''' and OkresKod.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevObceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevOkresuField As String
        
        ''' <summary>
        ''' Nullable, so a record without a parent obec code keeps Nothing instead of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Kod() As Integer
            Get
                Return Me.KodField
            End Get
            Set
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
                If (Object.ReferenceEquals(Me.NazevField, value) <> true) Then
                    Me.NazevField = value
                    Me.RaisePropertyChanged("Nazev")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NazevObce() As String
            Get
                Return Me.NazevObceField
            End Get
            Set
                ' Reference comparison: reassigning the same string instance raises nothing, while
                ' assigning a copy with equal text raises the event.
                If (Object.ReferenceEquals(Me.NazevObceField, value) <> true) Then
                    Me.NazevObceField = value
                    Me.RaisePropertyChanged("NazevObce")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NazevOkresu() As String
            Get
                Return Me.NazevOkresuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NazevOkresuField, value) <> true) Then
                    Me.NazevOkresuField = value
                    Me.RaisePropertyChanged("NazevOkresu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecKod() As System.Nullable(Of Integer)
            Get
                Return Me.ObecKodField
            End Get
            Set
                ' Value comparison through Nullable Equals: 5 to 5 raises nothing, and 5 to
                ' Nothing raises PropertyChanged("ObecKod").
                If (Me.ObecKodField.Equals(value) <> true) Then
                    Me.ObecKodField = value
                    Me.RaisePropertyChanged("ObecKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OkresKod() As System.Nullable(Of Integer)
            Get
                Return Me.OkresKodField
            End Get
            Set
                If (Me.OkresKodField.Equals(value) <> true) Then
                    Me.OkresKodField = value
                    Me.RaisePropertyChanged("OkresKod")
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
        
        ''' <summary>
        ''' Each call builds a new PropertyChangedEventArgs, even when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Filter for okres lookups, with a nullable code and a name. It follows the same pattern as
    ''' RnMOMCFiltr, and its KnownType entry lets RuianNetOkresFiltr be serialized where this base
    ''' is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RnOkresFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetOkresFiltr)),  _
     System.SerializableAttribute()>  _
    Friend Class RnOkresFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing leaves the code criterion unset; it is written as a nil element, not left out.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodOkresuField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodOkresu() As System.Nullable(Of Integer)
            Get
                Return Me.KodOkresuField
            End Get
            Set
                ' Nullable Equals: setting 3 when 3 is already stored raises nothing, and setting
                ' Nothing over 3 raises PropertyChanged("KodOkresu").
                If (Me.KodOkresuField.Equals(value) <> true) Then
                    Me.KodOkresuField = value
                    Me.RaisePropertyChanged("KodOkresu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Okres() As String
            Get
                Return Me.OkresField
            End Get
            Set
                ' Reference check, so only assigning a different string instance counts as a
                ' change.
                If (Object.ReferenceEquals(Me.OkresField, value) <> true) Then
                    Me.OkresField = value
                    Me.RaisePropertyChanged("Okres")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so RuianNetOkresFiltr inherits it together with the properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty subclass that differs from RnOkresFiltr only in contract name and namespace. Any
    ''' member added here would be serialized only for this type, not for the base.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetOkresFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetOkresFiltr
        Inherits RnOkresFiltr
    End Class
    
End Namespace
