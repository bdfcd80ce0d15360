' Defines the serializable messages exchanged with a remote service for Ulice, CastObce and Obec
' lookups. There are three kinds: filter objects sent as query criteria, Seznam objects returned
' with an array of records plus a Status, and the record objects themselves. Every class keeps its
' state in private backing fields behind properties marked as data members. Each setter stores a
' changed value and then raises PropertyChanged, so a bound view or other listener stays in step.
' The RuianNet filter classes add no members and only give an inherited filter contract a second
' wire name; the KnownType attributes on the Rn base filters let the serializer accept those
' derived instances wherever the base type is declared.
Namespace srKzr
    
    ''' <summary>
    ''' Adds no members of its own, so every property and notification comes from RnUliceFiltr and
    ''' only the contract Name and namespace differ. DebuggerStepThrough, here and on every class
    ''' below, makes the debugger step over these accessors rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetUliceFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetUliceFiltr
        Inherits RnUliceFiltr
        
    End Class
    
    ''' <summary>
    ''' Response wrapper that pairs an array of RuianNetUlice records in Seznam with a Status
    ''' object. Both members are optional on the wire, so either may still be Nothing after
    ''' deserialisation, and callers should check before indexing Seznam.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetUliceSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetUliceSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML elements the contract does not declare. DataContractSerializer fills it
        ''' through IExtensibleDataObject and writes it back out when this object is serialised
        ''' again. NonSerialized keeps it out of the field-based form that the Serializable
        ''' attribute enables.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets field-based deserialisation succeed when a stream lacks this field,
        ''' leaving it at its default instead of failing. The same holds for every field marked this
        ''' way below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamField() As RuianNetUlice
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' Browsable(False) hides the slot from property grids and designers. The accessors are
        ''' plain passthroughs with no change notification, unlike the data properties.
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
        ''' Friend accessibility does not stop serialisation: DataMember makes
        ''' DataContractSerializer read and write non-public properties too, under the element name
        ''' Seznam.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Seznam() As RuianNetUlice()
            Get
                Return Me.SeznamField
            End Get
            Set
                ' The array is compared by reference. Replacing it with another array holding the
                ' same records still raises Seznam, while changing elements inside the current
                ' array raises nothing, so assign a new array whenever listeners must be told.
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
                ' Status uses the same reference check as Seznam, so a different instance raises
                ' Status even when its contents match the old one.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised after a backing field has been updated, and handlers run synchronously on the
        ''' thread that made the assignment. Setters also run during deserialisation, but a freshly
        ''' created instance has no handlers attached yet.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that subclasses can raise the event for members they add. RaiseEvent does
        ''' nothing when no handler is attached, so the setters need no null check.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The name passed in must match the property exactly, because listeners such as data
            ' binding look the property up by that text.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One record holding Kod, Nazev, NazevObce, NazevOkresu, ObecKod, OkresKod and its own Status.
    ''' Kod is a plain Integer, while ObecKod and OkresKod are Nullable, so only the latter two can
    ''' show that a code was absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetUlice", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetUlice
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' This field has no unset state: a message without Kod leaves 0, which cannot be told
        ''' apart from an explicit 0.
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
        ''' Nullable(Of Integer) keeps a missing value distinct from 0, and OkresKodField below
        ''' works the same way.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' Each record keeps its own ExtensionData, so unknown content attached to one record stays
        ''' with that record inside a Seznam array.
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
        ''' With EmitDefaultValue left at its default, DataContractSerializer writes Kod on every
        ''' serialisation, as 0 if it was never set. It writes the Nullable codes as nil elements
        ''' when they are Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Kod() As Integer
            Get
                Return Me.KodField
            End Get
            Set
                ' Integer.Equals compares values, so assigning the current code again is silent.
                ' On a new instance Kod is 0, so setting 0 raises nothing, while setting 42 raises
                ' Kod once.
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
                ' Strings are compared by reference, not by content. A different String instance
                ' with the same text still raises Nazev, and only the identical instance, or
                ' Nothing over Nothing, is skipped.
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
                ' Nullable.Equals compares values and treats two empty values as equal. Going from
                ' Nothing to 5 raises ObecKod, from 5 to 5 raises nothing, and from 5 back to
                ' Nothing raises again.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each class declares its own copy of this helper and event. Nothing is shared through
        ''' inheritance except between a filter and its RuianNet subclass.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Filter criteria for a CastObce query in which every criterion is optional. Codes are
    ''' Nullable(Of Integer) and names are strings, so a caller sets only what it needs and the rest
    ''' stay Nothing. KnownType(RuianNetCastObceFiltr) lets a RuianNetCastObceFiltr instance be
    ''' serialised or deserialised where this base type is declared, even though its contract
    ''' namespace differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RnCastObceFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetCastObceFiltr))>  _
    Class RnCastObceFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CastObceField As String
        
        ''' <summary>
        ''' KodCastObce, KodObce and KodOkresu all start as Nothing, so an untouched filter sends
        ''' nil for each code rather than 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodCastObceField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodObceField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodOkresuField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresField As String
        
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
        Friend Property CastObce() As String
            Get
                Return Me.CastObceField
            End Get
            Set
                ' The setters in this filter keep the record classes' rule: string criteria are
                ' compared by reference and Nullable codes by value.
                If (Object.ReferenceEquals(Me.CastObceField, value) <> true) Then
                    Me.CastObceField = value
                    Me.RaisePropertyChanged("CastObce")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodCastObce() As System.Nullable(Of Integer)
            Get
                Return Me.KodCastObceField
            End Get
            Set
                If (Me.KodCastObceField.Equals(value) <> true) Then
                    Me.KodCastObceField = value
                    Me.RaisePropertyChanged("KodCastObce")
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
        ''' Also raised for RuianNetCastObceFiltr instances, which inherit this event and all the
        ''' setters unchanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty subclass that reuses every RnCastObceFiltr member under the contract name
    ''' RuianNetCastObceFiltr. Without the KnownType entry on the base, DataContractSerializer would
    ''' throw when meeting it where an RnCastObceFiltr is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetCastObceFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetCastObceFiltr
        Inherits RnCastObceFiltr
        
    End Class
    
    ''' <summary>
    ''' List response for CastObce queries, shaped like RuianNetUliceSeznam but typed to
    ''' RuianNetCastObce records. Seznam is Nothing when the message omits it, and an empty array
    ''' only when the element is present with no items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetCastObceSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetCastObceSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Stored as a plain array, so code that adds results must build a new array and assign it
        ''' through Seznam to raise the notification.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamField() As RuianNetCastObce
        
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
        Friend Property Seznam() As RuianNetCastObce()
            Get
                Return Me.SeznamField
            End Get
            Set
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
                ' A Status replaced by a different instance raises Status even when both hold the
                ' same contents.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches RuianNetUlice member for member, yet it is a separate contract type with no common
    ''' base. Neither type can be stored in the other's Seznam array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetCastObce", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetCastObce
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Defaults to 0 when Kod is missing from the incoming message, exactly as in
        ''' RuianNetUlice.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevObceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevOkresuField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresKodField As System.Nullable(Of Integer)
        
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
                ' Going from 7 to Nothing raises ObecKod, and assigning Nothing again afterwards
                ' raises nothing.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Filter criteria for an Obec query, with the same KodObce, KodOkresu, Obec and Okres criteria
    ''' as RnCastObceFiltr but without the CastObce pair. It shares no base class with
    ''' RnCastObceFiltr, and KnownType(RuianNetObecFiltr) registers its derived contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RnObecFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetObecFiltr))>  _
    Class RnObecFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Both codes start as Nothing, so a filter left untouched carries no code criteria at all.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodObceField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodOkresuField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresField As String
        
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
        Friend Property KodObce() As System.Nullable(Of Integer)
            Get
                Return Me.KodObceField
            End Get
            Set
                ' Setting KodObce to 5 twice raises KodObce once, and clearing it back to Nothing
                ' raises it again.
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
        Friend Property Obec() As String
            Get
                Return Me.ObecField
            End Get
            Set
                ' Going from a name to Nothing raises Obec, while assigning Nothing when it is
                ' already Nothing does not.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty subclass giving RnObecFiltr the contract name RuianNetObecFiltr in the other contract
    ''' namespace. Its members, event and notifications all come from the base.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute,  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetObecFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Class RuianNetObecFiltr
        Inherits RnObecFiltr
        
    End Class
End Namespace
