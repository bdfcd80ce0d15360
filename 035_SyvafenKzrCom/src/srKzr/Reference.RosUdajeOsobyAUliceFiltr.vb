' Six serializable record classes carry data across a service boundary: five describe entries in
' one contract namespace, and RnUliceFiltr describes a street filter in a second namespace.
' Serialization reads and writes each class through its DataMember properties. Each setter stores
' into a private backing field and raises PropertyChanged only when its own comparison reports a
' change. Elements the receiving side does not recognise are kept in ExtensionData, so they
' survive a read-then-write round trip. Instances share no state, and no call order is required:
' every member can be set at any time, in any order.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace srKzr
    
    ''' <summary>
    ''' DataContractAttribute fixes the wire name and namespace, so renaming the class leaves
    ''' messages unchanged, but editing Name or Namespace breaks exchange with peers that expect the
    ''' current values. SerializableAttribute also lets field-based formatters write the private
    ''' fields directly. DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetPodnikatel", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetPodnikatel
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps unrecognised contract data out of field-based serialization, so that
        ''' data is lost if the object passes through a formatter instead of the data contract
        ''' serializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter read older streams that lack this field
        ''' without failing; the field then stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaObjField As RuianNetAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaTextField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoAifoField As Global.System.Nullable(Of System.Guid)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoTextField As String
        
        ''' <summary>
        ''' Browsable(False) hides this member from property grids and designers; it is plumbing for
        ''' round-tripping, not data to edit.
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
        ''' DataMember on a Friend property is enough for the data contract serializer, which uses
        ''' the property name as the element name and reads and writes through these accessors
        ''' rather than through the backing field.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaObj() As RuianNetAdresa
            Get
                Return Me.AdresaObjField
            End Get
            Set
                ' The comparison is by identity, not content: handing back the same instance is
                ' ignored, while any other instance is stored and reported, even if its contents
                ' are equal.
                If (Object.ReferenceEquals(Me.AdresaObjField, value) <> true) Then
                    Me.AdresaObjField = value
                    ' The string must match the property name exactly; a renamed property with a
                    ' stale literal would notify listeners about a name they never bind to.
                    Me.RaisePropertyChanged("AdresaObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaText() As String
            Get
                Return Me.AdresaTextField
            End Get
            Set
                ' Because strings are compared by reference, two separately built strings holding
                ' the same text (for example "abc" read twice from input) still count as a change
                ' and raise an event.
                If (Object.ReferenceEquals(Me.AdresaTextField, value) <> true) Then
                    Me.AdresaTextField = value
                    Me.RaisePropertyChanged("AdresaText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JmenoAifo() As Global.System.Nullable(Of System.Guid)
            Get
                Return Me.JmenoAifoField
            End Get
            Set
                ' Nullable Equals compares values: Nothing against Nothing gives True and nothing
                ' happens, while Nothing against any Guid gives False, so the value is stored and
                ' reported.
                If (Me.JmenoAifoField.Equals(value) <> true) Then
                    Me.JmenoAifoField = value
                    Me.RaisePropertyChanged("JmenoAifo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JmenoText() As String
            Get
                Return Me.JmenoTextField
            End Get
            Set
                ' Clearing works through the same test: going from a string to Nothing is a change
                ' and notifies, but setting Nothing when the field is already Nothing does not.
                If (Object.ReferenceEquals(Me.JmenoTextField, value) <> true) Then
                    Me.JmenoTextField = value
                    Me.RaisePropertyChanged("JmenoText")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers receive this object as the sender and the property name in the event
        ''' arguments; one handler can watch all properties and switch on that name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' All setters in this class funnel through here. RaiseEvent does nothing when no handler
        ''' is attached, so assignments made before anyone subscribes raise no error and are not
        ''' replayed later. Protected lets derived classes notify for their own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Shares its contract namespace with RosNetPodnikatel, so both are matched by name within the
    ''' same XML namespace on the wire.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetDatovaSchranka", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetDatovaSchranka
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Field-based formatters skip this field, so any unrecognised elements survive only
        ''' data-contract round trips.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional for field-based formatters: a stream without it still loads, leaving the string
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IddsField As String
        
        ''' <summary>
        ''' Independent of Idds; nothing in this class requires either value to be present or ties
        ''' one to the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypNazevDsField As String
        
        ''' <summary>
        ''' Hidden from designers; the data contract serializer assigns it during reading and
        ''' consumes it during writing.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Replacing the object raises no notification, unlike the DataMember properties
                ' below.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized under the property name, so renaming the property changes the element name
        ''' peers must send.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Idds() As String
            Get
                Return Me.IddsField
            End Get
            Set
                ' Identity comparison again: a new string instance with equal text is treated as a
                ' change.
                If (Object.ReferenceEquals(Me.IddsField, value) <> true) Then
                    Me.IddsField = value
                    Me.RaisePropertyChanged("Idds")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypNazevDs() As String
            Get
                Return Me.TypNazevDsField
            End Get
            Set
                ' Assigning the very string instance already held is the only case that skips both
                ' the store and the event.
                If (Object.ReferenceEquals(Me.TypNazevDsField, value) <> true) Then
                    Me.TypNazevDsField = value
                    Me.RaisePropertyChanged("TypNazevDs")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared separately in each class, so subscriptions never cross between record types or
        ''' instances.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds new event arguments on every call; the name passed in is not checked against real
        ''' property names.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Most values here come in pairs, a value plus a matching ...Stav string. Each member of a
    ''' pair is a separate DataMember with its own setter and event, so updating one never updates
    ''' or clears the other.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetOsobaAgendy", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetOsobaAgendy
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from field-based serialization; carries unknown contract members only for the
        ''' data contract serializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The setters below compare this reference by identity.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaSidlaObjField As RuianNetAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaSidlaStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaSidlaTextField As String
        
        ''' <summary>
        ''' A nullable Date, so a missing value is Nothing and not Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumVznikuOpravneniField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumVznikuOpravneniStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumZanikuOpravneniField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumZanikuOpravneniStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObchodniNazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObchodniNazevStavField As String
        
        ''' <summary>
        ''' Not shown in property grids; filled and read by the serializer, not by the setters
        ''' below.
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
        ''' Element name is the property name; the serializer reads and writes through these
        ''' accessors.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaSidlaObj() As RuianNetAdresa
            Get
                Return Me.AdresaSidlaObjField
            End Get
            Set
                ' Only a different object reference counts as a change.
                If (Object.ReferenceEquals(Me.AdresaSidlaObjField, value) <> true) Then
                    Me.AdresaSidlaObjField = value
                    Me.RaisePropertyChanged("AdresaSidlaObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaSidlaStav() As String
            Get
                Return Me.AdresaSidlaStavField
            End Get
            Set
                ' The ...Stav string is compared by reference like every other string here,
                ' independently of AdresaSidlaObj and AdresaSidlaText.
                If (Object.ReferenceEquals(Me.AdresaSidlaStavField, value) <> true) Then
                    Me.AdresaSidlaStavField = value
                    Me.RaisePropertyChanged("AdresaSidlaStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaSidlaText() As String
            Get
                Return Me.AdresaSidlaTextField
            End Get
            Set
                ' Setting this leaves AdresaSidlaObj untouched; nothing here keeps the text and
                ' the object in agreement.
                If (Object.ReferenceEquals(Me.AdresaSidlaTextField, value) <> true) Then
                    Me.AdresaSidlaTextField = value
                    Me.RaisePropertyChanged("AdresaSidlaText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumVznikuOpravneni() As Global.System.Nullable(Of Date)
            Get
                Return Me.DatumVznikuOpravneniField
            End Get
            Set
                ' Nullable(Of Date).Equals defers to DateTime.Equals, which compares tick counts
                ' and ignores Kind: assigning the same ticks tagged Utc over a stored Local value
                ' counts as unchanged, so the old Kind is kept and no event fires.
                If (Me.DatumVznikuOpravneniField.Equals(value) <> true) Then
                    Me.DatumVznikuOpravneniField = value
                    Me.RaisePropertyChanged("DatumVznikuOpravneni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumVznikuOpravneniStav() As String
            Get
                Return Me.DatumVznikuOpravneniStavField
            End Get
            Set
                ' Paired with DatumVznikuOpravneni only by name; each is stored and reported on
                ' its own.
                If (Object.ReferenceEquals(Me.DatumVznikuOpravneniStavField, value) <> true) Then
                    Me.DatumVznikuOpravneniStavField = value
                    Me.RaisePropertyChanged("DatumVznikuOpravneniStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumZanikuOpravneni() As Global.System.Nullable(Of Date)
            Get
                Return Me.DatumZanikuOpravneniField
            End Get
            Set
                ' There is no check against DatumVznikuOpravneni, so any combination of the two
                ' dates is stored as given, including an end before the start or an end with no
                ' start.
                If (Me.DatumZanikuOpravneniField.Equals(value) <> true) Then
                    Me.DatumZanikuOpravneniField = value
                    Me.RaisePropertyChanged("DatumZanikuOpravneni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumZanikuOpravneniStav() As String
            Get
                Return Me.DatumZanikuOpravneniStavField
            End Get
            Set
                ' A separate string compared by identity; clearing it to Nothing notifies unless
                ' it was already Nothing.
                If (Object.ReferenceEquals(Me.DatumZanikuOpravneniStavField, value) <> true) Then
                    Me.DatumZanikuOpravneniStavField = value
                    Me.RaisePropertyChanged("DatumZanikuOpravneniStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObchodniNazev() As String
            Get
                Return Me.ObchodniNazevField
            End Get
            Set
                ' Two string objects with the same text still count as a change here.
                If (Object.ReferenceEquals(Me.ObchodniNazevField, value) <> true) Then
                    Me.ObchodniNazevField = value
                    Me.RaisePropertyChanged("ObchodniNazev")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObchodniNazevStav() As String
            Get
                Return Me.ObchodniNazevStavField
            End Get
            Set
                ' The notification name must stay in step with the property name if either is
                ' renamed.
                If (Object.ReferenceEquals(Me.ObchodniNazevStavField, value) <> true) Then
                    Me.ObchodniNazevStavField = value
                    Me.RaisePropertyChanged("ObchodniNazevStav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each of this class's nine data properties reports through this one event, distinguished
        ''' only by the name string.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The event arguments carry only the name; handlers read the new value back through the
        ''' property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' In the same contract namespace as the other RosNet classes, so its wire name must stay
    ''' unique within that namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetProvozovna", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetProvozovna
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by field-based formatters; the data contract serializer alone fills and writes
        ''' it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaObjField As RuianNetAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaTextField As String
        
        ''' <summary>
        ''' A nullable Date; Nothing marks an absent value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumUkonceniCinnostiField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumZahajeniCinnostiField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' A nullable Decimal; absence is Nothing, distinct from zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IcpField As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Hidden from designers; serializer plumbing only.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaObj() As RuianNetAdresa
            Get
                Return Me.AdresaObjField
            End Get
            Set
                ' Same identity test as the other address-object setters: only a different
                ' reference is stored and reported.
                If (Object.ReferenceEquals(Me.AdresaObjField, value) <> true) Then
                    Me.AdresaObjField = value
                    Me.RaisePropertyChanged("AdresaObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaText() As String
            Get
                Return Me.AdresaTextField
            End Get
            Set
                ' Independent of AdresaObj; setting one never updates the other.
                If (Object.ReferenceEquals(Me.AdresaTextField, value) <> true) Then
                    Me.AdresaTextField = value
                    Me.RaisePropertyChanged("AdresaText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumUkonceniCinnosti() As Global.System.Nullable(Of Date)
            Get
                Return Me.DatumUkonceniCinnostiField
            End Get
            Set
                ' DateTime equality ignores Kind, so a value with the same ticks but a different
                ' Kind is treated as unchanged and not stored.
                If (Me.DatumUkonceniCinnostiField.Equals(value) <> true) Then
                    Me.DatumUkonceniCinnostiField = value
                    Me.RaisePropertyChanged("DatumUkonceniCinnosti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumZahajeniCinnosti() As Global.System.Nullable(Of Date)
            Get
                Return Me.DatumZahajeniCinnostiField
            End Get
            Set
                ' No ordering is enforced between this date and DatumUkonceniCinnosti; both are
                ' accepted as given.
                If (Me.DatumZahajeniCinnostiField.Equals(value) <> true) Then
                    Me.DatumZahajeniCinnostiField = value
                    Me.RaisePropertyChanged("DatumZahajeniCinnosti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Icp() As Global.System.Nullable(Of Decimal)
            Get
                Return Me.IcpField
            End Get
            Set
                ' Decimal equality ignores scale: with 1.0 stored, assigning 1.00 compares equal,
                ' so the field keeps 1.0 and no event fires. Assigning Nothing over 1.0 compares
                ' unequal and is stored.
                If (Me.IcpField.Equals(value) <> true) Then
                    Me.IcpField = value
                    Me.RaisePropertyChanged("Icp")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Five data properties share this event; listeners tell them apart only by the name
        ''' string.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' A no-op when no handler is attached; Protected allows derived classes to reuse it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Both a nullable Guid and a nullable Integer identifier are carried; the class accepts
    ''' either, both or neither, because nothing enforces that only one is set.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetStatutarniOrgan", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetStatutarniOrgan
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Field-based formatters leave this out, so unknown elements persist only through data
        ''' contract round trips.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaObjField As RuianNetAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaTextField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevTextField As String
        
        ''' <summary>
        ''' Nothing means no Guid was supplied; Guid.Empty would be a stored, distinct value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatutarniOrganAifoField As Global.System.Nullable(Of System.Guid)
        
        ''' <summary>
        ''' Nothing means no number was supplied, which is distinct from zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatutarniOrganIcoField As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Not browsable; used only by the serializer to keep unmapped members.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaObj() As RuianNetAdresa
            Get
                Return Me.AdresaObjField
            End Get
            Set
                ' A different object reference is always stored and reported, even if it describes
                ' the same address.
                If (Object.ReferenceEquals(Me.AdresaObjField, value) <> true) Then
                    Me.AdresaObjField = value
                    Me.RaisePropertyChanged("AdresaObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaText() As String
            Get
                Return Me.AdresaTextField
            End Get
            Set
                ' Strings are compared by identity, so equal text in a new instance still raises
                ' an event.
                If (Object.ReferenceEquals(Me.AdresaTextField, value) <> true) Then
                    Me.AdresaTextField = value
                    Me.RaisePropertyChanged("AdresaText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NazevText() As String
            Get
                Return Me.NazevTextField
            End Get
            Set
                ' Independent of the identifier properties; no cross-checks are made.
                If (Object.ReferenceEquals(Me.NazevTextField, value) <> true) Then
                    Me.NazevTextField = value
                    Me.RaisePropertyChanged("NazevText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatutarniOrganAifo() As Global.System.Nullable(Of System.Guid)
            Get
                Return Me.StatutarniOrganAifoField
            End Get
            Set
                ' Value comparison: Nothing to Nothing is ignored, Nothing to a Guid is reported,
                ' and two equal Guids are ignored.
                If (Me.StatutarniOrganAifoField.Equals(value) <> true) Then
                    Me.StatutarniOrganAifoField = value
                    Me.RaisePropertyChanged("StatutarniOrganAifo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatutarniOrganIco() As Global.System.Nullable(Of Integer)
            Get
                Return Me.StatutarniOrganIcoField
            End Get
            Set
                ' Nullable Integer equality: for example, 0 against Nothing is unequal, so setting
                ' 0 over Nothing stores and reports it.
                If (Me.StatutarniOrganIcoField.Equals(value) <> true) Then
                    Me.StatutarniOrganIcoField = value
                    Me.RaisePropertyChanged("StatutarniOrganIco")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' One event per instance for all five data properties.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires with the property name only; handlers must read the current value themselves.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses a different contract namespace from the five classes above. KnownType lets the
    ''' serializer accept RuianNetUliceFiltr instances where this type is declared; without it, such
    ''' an instance would fail to serialize or deserialize.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RnUliceFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetUliceFiltr)),  _
     System.SerializableAttribute()>  _
    Friend Class RnUliceFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of field-based serialization; holds unrecognised filter members only across
        ''' data contract round trips.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The filter pairs nullable numeric codes with strings for the same three levels. Every
        ''' field is optional, and nothing here requires a code and its string to agree.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodObceField As Global.System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodOkresuField As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Nothing leaves this code unset, which is distinct from a code of zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodUliceField As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' These three strings are independent of the numeric codes; setting one never clears or
        ''' fills the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UliceField As String
        
        ''' <summary>
        ''' Hidden from designers; the serializer fills it while reading and writes it back out.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodObce() As Global.System.Nullable(Of Integer)
            Get
                Return Me.KodObceField
            End Get
            Set
                ' Nullable Integer value comparison: assigning the same number again, or Nothing
                ' when already Nothing, raises no event.
                If (Me.KodObceField.Equals(value) <> true) Then
                    Me.KodObceField = value
                    Me.RaisePropertyChanged("KodObce")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodOkresu() As Global.System.Nullable(Of Integer)
            Get
                Return Me.KodOkresuField
            End Get
            Set
                ' Changing the code does not touch Okres, so a stale name can remain beside a new
                ' code.
                If (Me.KodOkresuField.Equals(value) <> true) Then
                    Me.KodOkresuField = value
                    Me.RaisePropertyChanged("KodOkresu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodUlice() As Global.System.Nullable(Of Integer)
            Get
                Return Me.KodUliceField
            End Get
            Set
                ' Only a differing value, including a change between Nothing and a number, is
                ' stored and reported.
                If (Me.KodUliceField.Equals(value) <> true) Then
                    Me.KodUliceField = value
                    Me.RaisePropertyChanged("KodUlice")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Obec() As String
            Get
                Return Me.ObecField
            End Get
            Set
                ' Compared by identity, so an equal string built separately is still reported as a
                ' change.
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
                ' Assigning Nothing clears the value and notifies, unless the field is already
                ' Nothing.
                If (Object.ReferenceEquals(Me.OkresField, value) <> true) Then
                    Me.OkresField = value
                    Me.RaisePropertyChanged("Okres")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Ulice() As String
            Get
                Return Me.UliceField
            End Get
            Set
                ' The literal passed on must match the property name for bindings to see the
                ' change.
                If (Object.ReferenceEquals(Me.UliceField, value) <> true) Then
                    Me.UliceField = value
                    Me.RaisePropertyChanged("Ulice")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each of this class's six data properties reports through this one event, identified by
        ''' name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises nothing when no handler is attached; Protected allows a derived class such as a
        ''' known type to notify for its own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
