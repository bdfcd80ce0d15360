' Defines serializable record types for certificates, documents, persons and a person search
' filter, exchanged as XML through the DataContractSerializer. RosNetOsobaSeznam holds an array of
' RosNetOsoba plus a Status, and each RosNetOsoba holds arrays and objects of further contract
' types. RosOsobaFiltr registers RosNETOsobaFiltr as a known subtype, so either can travel where
' the base type is declared. Every class keeps XML elements it does not declare in ExtensionData,
' so writing an object back out keeps them. Each data-member setter raises PropertyChanged only
' when its change test fails to match the stored value. Wire element names come from the property
' names and the contract Name and Namespace attributes, so renaming any of them changes the XML.
Option Strict On
Option Explicit On


Namespace srKzr
    
    ''' <summary>
    ''' Certificate record with four data members. No Order is set, so the serializer writes them in
    ''' alphabetical order by name. The explicit contract Name keeps the XML type name fixed even if
    ''' the class is renamed. DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobNetCertifikat", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RobNetCertifikat
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML elements the serializer reads but this contract does not declare, so writing
        ''' the object again reproduces them. NonSerialized leaves it out of binary serialization,
        ''' so only the data-contract path carries it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field instead
        ''' of failing; the field then keeps its default, which here is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OdvolanoOdField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A plain Date, not nullable: when the element is absent it stays Date.MinValue, so a
        ''' reader cannot tell a missing value from that one. OdvolanoOd, by contrast, is Nothing
        ''' when absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PlatnostDoField As Date
        
        ''' <summary>
        ''' A 64-bit Long that stays 0 when the element is not received.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SerioveCisloField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VydavatelField As String
        
        ''' <summary>
        ''' Implements IExtensibleDataObject; the serializer reads and writes this property itself.
        ''' Browsable(False) hides it from property grids and designers, and unlike the data members
        ''' it raises no PropertyChanged.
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
        ''' DataMember on a Friend property is enough for the DataContractSerializer, which also
        ''' handles non-public members. The element name is the property name, so renaming the
        ''' property changes the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OdvolanoOd() As System.Nullable(Of Date)
            Get
                Return Me.OdvolanoOdField
            End Get
            Set
                ' Nullable(Of Date).Equals counts two Nothing values as equal and otherwise
                ' compares the dates, so assigning Nothing twice raises nothing. Date equality
                ' compares ticks only, so a value that differs just in its Kind is treated as
                ' unchanged and is not stored.
                If (Me.OdvolanoOdField.Equals(value) <> true) Then
                    Me.OdvolanoOdField = value
                    ' Raised after the field is written, so a handler that reads OdvolanoOd
                    ' already sees the new value.
                    Me.RaisePropertyChanged("OdvolanoOd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PlatnostDo() As Date
            Get
                Return Me.PlatnostDoField
            End Get
            Set
                ' Compares ticks. Assigning Date.MinValue to a new instance raises no event,
                ' because the field already holds that default.
                If (Me.PlatnostDoField.Equals(value) <> true) Then
                    Me.PlatnostDoField = value
                    Me.RaisePropertyChanged("PlatnostDo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SerioveCislo() As Long
            Get
                Return Me.SerioveCisloField
            End Get
            Set
                ' Compared by value: assigning 0 to a new instance is no change, while assigning 5
                ' and then 5 again raises the event once.
                If (Me.SerioveCisloField.Equals(value) <> true) Then
                    Me.SerioveCisloField = value
                    Me.RaisePropertyChanged("SerioveCislo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Vydavatel() As String
            Get
                Return Me.VydavatelField
            End Get
            Set
                ' Strings are compared by reference, not by text. A separately built string with
                ' the same characters, such as one parsed from another message, counts as a change
                ' and raises the event. Nothing to Nothing does not.
                If (Object.ReferenceEquals(Me.VydavatelField, value) <> true) Then
                    Me.VydavatelField = value
                    Me.RaisePropertyChanged("Vydavatel")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously on whichever thread calls a setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that derived contract classes can raise the event. With no subscribers
        ''' RaiseEvent does nothing; this is the case while the serializer fills an instance it has
        ''' just created.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Document record. Its PlatnostDo is nullable, unlike the certificate's, so an absent element
    ''' reads as Nothing rather than Date.MinValue.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobNetDoklad", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RobNetDoklad
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each class keeps its own round-trip store; none of them share it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloDokladuField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DruhDokladuField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PlatnostDoField As System.Nullable(Of Date)
        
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
        Friend Property CisloDokladu() As String
            Get
                Return Me.CisloDokladuField
            End Get
            Set
                ' Reference comparison: a new string instance with equal text replaces the stored
                ' one and raises CisloDokladu.
                If (Object.ReferenceEquals(Me.CisloDokladuField, value) <> true) Then
                    Me.CisloDokladuField = value
                    Me.RaisePropertyChanged("CisloDokladu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DruhDokladu() As String
            Get
                Return Me.DruhDokladuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DruhDokladuField, value) <> true) Then
                    Me.DruhDokladuField = value
                    Me.RaisePropertyChanged("DruhDokladu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PlatnostDo() As System.Nullable(Of Date)
            Get
                Return Me.PlatnostDoField
            End Get
            Set
                ' Nothing to a date raises the event, a date to Nothing raises it too, and Nothing
                ' to Nothing does not.
                If (Me.PlatnostDoField.Equals(value) <> true) Then
                    Me.PlatnostDoField = value
                    Me.RaisePropertyChanged("PlatnostDo")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Person filter contract, placed in a different XML namespace from the other classes in this
    ''' file. KnownType registers RosNETOsobaFiltr, so a member declared as RosOsobaFiltr may carry
    ''' that subtype. The serializer tags it with the subtype's contract name and rebuilds the
    ''' subtype when reading.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosOsobaFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RosNETOsobaFiltr)),  _
     System.SerializableAttribute()>  _
    Friend Class RosOsobaFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nullable Integer, so Nothing and 0 are distinct and the filter can leave Ico unset.
        ''' RosNetOsoba.Ico is a plain Integer instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IcoField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObchodniNazevField As String
        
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
        Friend Property Ico() As System.Nullable(Of Integer)
            Get
                Return Me.IcoField
            End Get
            Set
                ' Changing Ico from Nothing to 0 raises the event, because a nullable with no
                ' value never equals one that has a value.
                If (Me.IcoField.Equals(value) <> true) Then
                    Me.IcoField = value
                    Me.RaisePropertyChanged("Ico")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObchodniNazev() As String
            Get
                Return Me.ObchodniNazevField
            End Get
            Set
                ' Same reference rule as the other string setters, so equal text in a new instance
                ' still raises ObchodniNazev.
                If (Object.ReferenceEquals(Me.ObchodniNazevField, value) <> true) Then
                    Me.ObchodniNazevField = value
                    Me.RaisePropertyChanged("ObchodniNazev")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Declares no members of its own and differs from RosOsobaFiltr only in its contract Name and
    ''' Namespace. It inherits the base data members, ExtensionData and change notification, and its
    ''' inherited members are written under the base contract's namespace. Deserializing it through
    ''' a RosOsobaFiltr member depends on the KnownType entry on the base class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNETOsobaFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNETOsobaFiltr
        Inherits RosOsobaFiltr
        
    End Class
    
    ''' <summary>
    ''' Pairs an array of RosNetOsoba with a Status. An absent element leaves either one as Nothing,
    ''' while an empty list element yields a zero-length array, so readers need to handle both
    ''' cases.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetOsobaSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetOsobaSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The getter returns the stored array itself, not a copy, so callers share it with this
        ''' object.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamOsobField() As RosNetOsoba
        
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
        Friend Property SeznamOsob() As RosNetOsoba()
            Get
                Return Me.SeznamOsobField
            End Get
            Set
                ' Identity check on the array: replacing an element in place, as in SeznamOsob(0)
                ' = x, goes unseen by this setter and raises nothing. Only assigning another array
                ' raises the event.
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
                ' Status is compared with ReferenceEquals, so the event fires whenever a different
                ' object is assigned, even one with equal content.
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
    ''' Person record with 20 data members, written in alphabetical order of their names. Several
    ''' are arrays or single objects of further contract types. Most value members sit next to a
    ''' string member whose name ends in Stav, and the two are set and notified independently.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RosNetOsoba", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RosNetOsoba
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Stays Nothing when the element is absent and becomes a zero-length array when it is
        ''' present but empty.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatovaSchrankaColObjField() As RosNetDatovaSchranka
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatovaSchrankaStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumAktualizaceField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumOvereniField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A plain Integer, so a record without Ico reads as 0; the filter class uses a nullable
        ''' Integer for the member of the same name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IcoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IcoStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OsobaAgendyColObjField() As RosNetOsobaAgendy
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PodnikatelObjField As RosNetPodnikatel
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PodnikatelStavField As String
        
        ''' <summary>
        ''' Nullable code: Nothing when absent, which is distinct from 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PravniFormaKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PravniFormaStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PravniStavKodField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PravniStavStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProvozovnaColObjField() As RosNetProvozovna
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProvozovnyStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatutarniOrganColObjField() As RosNetStatutarniOrgan
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatutarniOrganyStavField As String
        
        ''' <summary>
        ''' A plain Integer like Ico: when absent it reads as 0, so 0 cannot be told apart from a
        ''' missing value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypOsobyField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypOsobyStavField As String
        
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
        Friend Property DatovaSchrankaColObj() As RosNetDatovaSchranka()
            Get
                Return Me.DatovaSchrankaColObjField
            End Get
            Set
                ' Same identity rule as the other array setters: changing an element inside the
                ' array raises nothing here.
                If (Object.ReferenceEquals(Me.DatovaSchrankaColObjField, value) <> true) Then
                    Me.DatovaSchrankaColObjField = value
                    Me.RaisePropertyChanged("DatovaSchrankaColObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatovaSchrankaStav() As String
            Get
                Return Me.DatovaSchrankaStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DatovaSchrankaStavField, value) <> true) Then
                    Me.DatovaSchrankaStavField = value
                    Me.RaisePropertyChanged("DatovaSchrankaStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumAktualizace() As System.Nullable(Of Date)
            Get
                Return Me.DatumAktualizaceField
            End Get
            Set
                ' The nullable's Equals compares dates by ticks, so a change of Kind alone is
                ' neither stored nor announced.
                If (Me.DatumAktualizaceField.Equals(value) <> true) Then
                    Me.DatumAktualizaceField = value
                    Me.RaisePropertyChanged("DatumAktualizace")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumOvereni() As System.Nullable(Of Date)
            Get
                Return Me.DatumOvereniField
            End Get
            Set
                If (Me.DatumOvereniField.Equals(value) <> true) Then
                    Me.DatumOvereniField = value
                    Me.RaisePropertyChanged("DatumOvereni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Ico() As Integer
            Get
                Return Me.IcoField
            End Get
            Set
                ' Assigning 0 to a new instance raises nothing; assigning 12345678 raises the
                ' event once, and assigning it again does not.
                If (Me.IcoField.Equals(value) <> true) Then
                    Me.IcoField = value
                    Me.RaisePropertyChanged("Ico")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property IcoStav() As String
            Get
                Return Me.IcoStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IcoStavField, value) <> true) Then
                    Me.IcoStavField = value
                    Me.RaisePropertyChanged("IcoStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OsobaAgendyColObj() As RosNetOsobaAgendy()
            Get
                Return Me.OsobaAgendyColObjField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OsobaAgendyColObjField, value) <> true) Then
                    Me.OsobaAgendyColObjField = value
                    Me.RaisePropertyChanged("OsobaAgendyColObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PodnikatelObj() As RosNetPodnikatel
            Get
                Return Me.PodnikatelObjField
            End Get
            Set
                ' A single object compared by identity. Changing that object's own properties
                ' raises nothing on this RosNetOsoba; only assigning a different object does.
                If (Object.ReferenceEquals(Me.PodnikatelObjField, value) <> true) Then
                    Me.PodnikatelObjField = value
                    Me.RaisePropertyChanged("PodnikatelObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PodnikatelStav() As String
            Get
                Return Me.PodnikatelStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PodnikatelStavField, value) <> true) Then
                    Me.PodnikatelStavField = value
                    Me.RaisePropertyChanged("PodnikatelStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PravniFormaKod() As System.Nullable(Of Integer)
            Get
                Return Me.PravniFormaKodField
            End Get
            Set
                ' Nothing to 0 is a change and raises the event; 0 to 0 is not.
                If (Me.PravniFormaKodField.Equals(value) <> true) Then
                    Me.PravniFormaKodField = value
                    Me.RaisePropertyChanged("PravniFormaKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PravniFormaStav() As String
            Get
                Return Me.PravniFormaStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PravniFormaStavField, value) <> true) Then
                    Me.PravniFormaStavField = value
                    Me.RaisePropertyChanged("PravniFormaStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PravniStavKod() As System.Nullable(Of Integer)
            Get
                Return Me.PravniStavKodField
            End Get
            Set
                If (Me.PravniStavKodField.Equals(value) <> true) Then
                    Me.PravniStavKodField = value
                    Me.RaisePropertyChanged("PravniStavKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PravniStavStav() As String
            Get
                Return Me.PravniStavStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PravniStavStavField, value) <> true) Then
                    Me.PravniStavStavField = value
                    Me.RaisePropertyChanged("PravniStavStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ProvozovnaColObj() As RosNetProvozovna()
            Get
                Return Me.ProvozovnaColObjField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProvozovnaColObjField, value) <> true) Then
                    Me.ProvozovnaColObjField = value
                    Me.RaisePropertyChanged("ProvozovnaColObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ProvozovnyStav() As String
            Get
                Return Me.ProvozovnyStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProvozovnyStavField, value) <> true) Then
                    Me.ProvozovnyStavField = value
                    Me.RaisePropertyChanged("ProvozovnyStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' ReferenceEquals again, so assigning a different Status object always raises the
                ' event, even when its content matches the stored one.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatutarniOrganColObj() As RosNetStatutarniOrgan()
            Get
                Return Me.StatutarniOrganColObjField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatutarniOrganColObjField, value) <> true) Then
                    Me.StatutarniOrganColObjField = value
                    Me.RaisePropertyChanged("StatutarniOrganColObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatutarniOrganyStav() As String
            Get
                Return Me.StatutarniOrganyStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatutarniOrganyStavField, value) <> true) Then
                    Me.StatutarniOrganyStavField = value
                    Me.RaisePropertyChanged("StatutarniOrganyStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypOsoby() As Integer
            Get
                Return Me.TypOsobyField
            End Get
            Set
                ' Compared by value: for example, 1 to 2 raises TypOsoby, and 2 to 2 does not.
                If (Me.TypOsobyField.Equals(value) <> true) Then
                    Me.TypOsobyField = value
                    Me.RaisePropertyChanged("TypOsoby")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypOsobyStav() As String
            Get
                Return Me.TypOsobyStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TypOsobyStavField, value) <> true) Then
                    Me.TypOsobyStavField = value
                    Me.RaisePropertyChanged("TypOsobyStav")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Takes the property name as a plain string. A misspelt name still raises, but listeners
        ''' bound to the real property then miss the update, so each name passed in must match its
        ''' property when either is renamed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
