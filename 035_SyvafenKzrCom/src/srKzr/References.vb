' Declares three data contract classes that DataContractSerializer reads and writes as XML, and
' that report edits through INotifyPropertyChanged. AiseoNETVazebniOsoba is the outer record. It
' holds an AiseoNETAdresa and an AiseoNETDorucovaciAdresa, and the latter holds a RuianNetAdresa,
' so one serialized person carries a small tree of nested elements. Each class keeps its values in
' private backing fields and exposes them through DataMember properties whose setters assign the
' field and then raise PropertyChanged, but only when the new value differs. XML elements a class
' does not recognise are kept in ExtensionData so they survive a read-then-write round trip. No
' call order is required, because deserialization just runs the property setters.
Option Strict On
Option Explicit On


Namespace srKzr
    
    ''' <summary>
    ''' The contract Name and namespace URI, not the Visual Basic class name, decide which XML
    ''' element type the serializer expects, so both must match the other side exactly.
    ''' DataContractSerializer creates instances without running a constructor, so a Sub New or
    ''' field initializer added here would not run for deserialized objects. DebuggerStepThrough
    ''' makes Step Into pass over these accessors. SerializableAttribute matters only to
    ''' formatter-based serialization; DataContractSerializer follows the DataContract attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETAdresa", Namespace:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETAdresa
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML members that the serializer read but could not map to any DataMember of this
        ''' class, and it is written back out on serialization. NonSerialized keeps it out of
        ''' formatter-based serialization, so binary copies lose those extra members.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept older data that lacks this
        ''' field, leaving it Nothing; every backing field below carries the same attribute for the
        ''' same reason. DataContractSerializer does not read these fields directly; it goes through
        ''' the DataMember properties further down.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdrStatutKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdrStatutTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CObecKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CObecKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CObecTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisDomuField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisDomuDruhField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisOField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisOZnakField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MCObecKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MCObecKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MCObecTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PSCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SpObecKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SpObecKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SpObecTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypPobytuKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypPobytuOdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypPobytuTxtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UliceKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UliceTxtField As String
        
        ''' <summary>
        ''' Implements IExtensibleDataObject. The serializer assigns this during deserialization and
        ''' reads it when writing, so assigning Nothing discards any unrecognised members before the
        ''' next write. Browsable(false) hides it from property grids, and unlike the data
        ''' properties it raises no PropertyChanged.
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
        ''' No Name or Order is given, so the element is named after the property, and
        ''' DataContractSerializer writes members without an Order in alphabetical order of those
        ''' names. Renaming a property therefore changes both its element name and possibly its
        ''' position on the wire. Friend visibility does not stop the serializer from using it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdrStatutKod() As String
            Get
                Return Me.AdrStatutKodField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. If the field holds a String "A"
                ' and a second String object also holding "A" is assigned, the test is False, so
                ' the field is replaced and the event fires. Reassigning the very same instance,
                ' or Nothing over Nothing, does nothing. Every String and object setter in this
                ' file follows this pattern.
                If (Object.ReferenceEquals(Me.AdrStatutKodField, value) <> true) Then
                    Me.AdrStatutKodField = value
                    ' The field is updated before the event is raised, so a handler that reads
                    ' AdrStatutKod sees the new value. The literal must match the property name
                    ' exactly, because binding listeners look up the property by this string.
                    Me.RaisePropertyChanged("AdrStatutKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdrStatutTxt() As String
            Get
                Return Me.AdrStatutTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AdrStatutTxtField, value) <> true) Then
                    Me.AdrStatutTxtField = value
                    Me.RaisePropertyChanged("AdrStatutTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CObecKod() As String
            Get
                Return Me.CObecKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CObecKodField, value) <> true) Then
                    Me.CObecKodField = value
                    Me.RaisePropertyChanged("CObecKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CObecKodCSU() As String
            Get
                Return Me.CObecKodCSUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CObecKodCSUField, value) <> true) Then
                    Me.CObecKodCSUField = value
                    Me.RaisePropertyChanged("CObecKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CObecTxt() As String
            Get
                Return Me.CObecTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CObecTxtField, value) <> true) Then
                    Me.CObecTxtField = value
                    Me.RaisePropertyChanged("CObecTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisDomu() As String
            Get
                Return Me.CisDomuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CisDomuField, value) <> true) Then
                    Me.CisDomuField = value
                    Me.RaisePropertyChanged("CisDomu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisDomuDruh() As String
            Get
                Return Me.CisDomuDruhField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CisDomuDruhField, value) <> true) Then
                    Me.CisDomuDruhField = value
                    Me.RaisePropertyChanged("CisDomuDruh")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisO() As String
            Get
                Return Me.CisOField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CisOField, value) <> true) Then
                    Me.CisOField = value
                    Me.RaisePropertyChanged("CisO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisOZnak() As String
            Get
                Return Me.CisOZnakField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CisOZnakField, value) <> true) Then
                    Me.CisOZnakField = value
                    Me.RaisePropertyChanged("CisOZnak")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MCObecKod() As String
            Get
                Return Me.MCObecKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MCObecKodField, value) <> true) Then
                    Me.MCObecKodField = value
                    Me.RaisePropertyChanged("MCObecKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MCObecKodCSU() As String
            Get
                Return Me.MCObecKodCSUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MCObecKodCSUField, value) <> true) Then
                    Me.MCObecKodCSUField = value
                    Me.RaisePropertyChanged("MCObecKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MCObecTxt() As String
            Get
                Return Me.MCObecTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MCObecTxtField, value) <> true) Then
                    Me.MCObecTxtField = value
                    Me.RaisePropertyChanged("MCObecTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecKod() As String
            Get
                Return Me.ObecKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecKodField, value) <> true) Then
                    Me.ObecKodField = value
                    Me.RaisePropertyChanged("ObecKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecKodCSU() As String
            Get
                Return Me.ObecKodCSUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecKodCSUField, value) <> true) Then
                    Me.ObecKodCSUField = value
                    Me.RaisePropertyChanged("ObecKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecTxt() As String
            Get
                Return Me.ObecTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecTxtField, value) <> true) Then
                    Me.ObecTxtField = value
                    Me.RaisePropertyChanged("ObecTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OkresKod() As String
            Get
                Return Me.OkresKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OkresKodField, value) <> true) Then
                    Me.OkresKodField = value
                    Me.RaisePropertyChanged("OkresKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OkresKodCSU() As String
            Get
                Return Me.OkresKodCSUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OkresKodCSUField, value) <> true) Then
                    Me.OkresKodCSUField = value
                    Me.RaisePropertyChanged("OkresKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OkresTxt() As String
            Get
                Return Me.OkresTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OkresTxtField, value) <> true) Then
                    Me.OkresTxtField = value
                    Me.RaisePropertyChanged("OkresTxt")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Accepts any String, including Nothing. No trimming, length or format check happens in
        ''' this class, so the text read from XML is stored exactly as received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PSC() As String
            Get
                Return Me.PSCField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PSCField, value) <> true) Then
                    Me.PSCField = value
                    Me.RaisePropertyChanged("PSC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SpObecKod() As String
            Get
                Return Me.SpObecKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SpObecKodField, value) <> true) Then
                    Me.SpObecKodField = value
                    Me.RaisePropertyChanged("SpObecKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SpObecKodCSU() As String
            Get
                Return Me.SpObecKodCSUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SpObecKodCSUField, value) <> true) Then
                    Me.SpObecKodCSUField = value
                    Me.RaisePropertyChanged("SpObecKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SpObecTxt() As String
            Get
                Return Me.SpObecTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SpObecTxtField, value) <> true) Then
                    Me.SpObecTxtField = value
                    Me.RaisePropertyChanged("SpObecTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypPobytuKod() As String
            Get
                Return Me.TypPobytuKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TypPobytuKodField, value) <> true) Then
                    Me.TypPobytuKodField = value
                    Me.RaisePropertyChanged("TypPobytuKod")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String, unlike DatumNarozeni in AiseoNETVazebniOsoba, which is a Date. Its
        ''' text is neither parsed nor validated here, so any conversion is left to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypPobytuOd() As String
            Get
                Return Me.TypPobytuOdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TypPobytuOdField, value) <> true) Then
                    Me.TypPobytuOdField = value
                    Me.RaisePropertyChanged("TypPobytuOd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypPobytuTxt() As String
            Get
                Return Me.TypPobytuTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TypPobytuTxtField, value) <> true) Then
                    Me.TypPobytuTxtField = value
                    Me.RaisePropertyChanged("TypPobytuTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UliceKod() As String
            Get
                Return Me.UliceKodField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UliceKodField, value) <> true) Then
                    Me.UliceKodField = value
                    Me.RaisePropertyChanged("UliceKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UliceTxt() As String
            Get
                Return Me.UliceTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UliceTxtField, value) <> true) Then
                    Me.UliceTxtField = value
                    Me.RaisePropertyChanged("UliceTxt")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously on the thread that ran the setter. When no handler is attached,
        ''' RaiseEvent does nothing, which also covers setters run by the serializer on a freshly
        ''' created object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter of this class funnels through this helper. It is Protected, so a derived
        ''' class could raise notifications under its own property names.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is allocated on each raise, with Me as the sender so
            ' a handler attached to several instances can tell them apart.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Four String members plus a structured RuianNetAdresa member, serialized under the same
    ''' contract namespace as AiseoNETAdresa so both can nest inside AiseoNETVazebniOsoba.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETDorucovaciAdresa", Namespace:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETDorucovaciAdresa
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaDoField As String
        
        ''' <summary>
        ''' Kept as a String, like DorucovaciAdresaDoField, so this class does no parsing and no
        ''' range check between the two.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaOdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaTypField As String
        
        ''' <summary>
        ''' Stores only a reference to a separate RuianNetAdresa object; this class assigns and
        ''' replaces that reference but never inspects its contents.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciStrukturovanaField As RuianNetAdresa
        
        ''' <summary>
        ''' The same round-trip store as in AiseoNETAdresa. Each instance keeps its own
        ''' ExtensionData, so unrecognised members inside a nested element stay with that nested
        ''' object rather than with its parent.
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
        ''' DataMember on a property makes the serializer call this setter when reading and the
        ''' getter when writing, so any logic added to either also runs during serialization.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresa() As String
            Get
                Return Me.DorucovaciAdresaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaField, value) <> true) Then
                    Me.DorucovaciAdresaField = value
                    Me.RaisePropertyChanged("DorucovaciAdresa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaDo() As String
            Get
                Return Me.DorucovaciAdresaDoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaDoField, value) <> true) Then
                    Me.DorucovaciAdresaDoField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaDo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaOd() As String
            Get
                Return Me.DorucovaciAdresaOdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaOdField, value) <> true) Then
                    Me.DorucovaciAdresaOdField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaOd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaTyp() As String
            Get
                Return Me.DorucovaciAdresaTypField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaTypField, value) <> true) Then
                    Me.DorucovaciAdresaTypField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaTyp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciStrukturovana() As RuianNetAdresa
            Get
                Return Me.DorucovaciStrukturovanaField
            End Get
            Set
                ' The comparison is by reference, so changing a member of the RuianNetAdresa
                ' already stored here raises nothing on this class; only assigning a different
                ' instance, or Nothing, does. Listeners interested in inner edits must watch the
                ' nested object itself.
                If (Object.ReferenceEquals(Me.DorucovaciStrukturovanaField, value) <> true) Then
                    Me.DorucovaciStrukturovanaField = value
                    Me.RaisePropertyChanged("DorucovaciStrukturovana")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The same helper as in AiseoNETAdresa. The three classes share no base class, so each
        ''' carries its own copy of the event and of this method.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The outermost record of this file: personal String fields, a Guid, a Date and two nested
    ''' address objects. Either nested object can be Nothing when its element is absent from the
    ''' XML, so callers must check before reaching into it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETVazebniOsoba", Namespace:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETVazebniOsoba
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Holds a reference only. The same AiseoNETAdresa instance can be assigned to several
        ''' persons, and an edit made through one holder is then visible through the others.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaPobytuField As AiseoNETAdresa
        
        ''' <summary>
        ''' A value-type field, so it can never be Nothing. When the data lacks it, it simply keeps
        ''' its default value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoField As System.Guid
        
        ''' <summary>
        ''' Date is also a value type. An absent member leaves Date.MinValue rather than Nothing, so
        ''' callers cannot tell an omitted birth value from one that really equals Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumNarozeniField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaField As AiseoNETDorucovaciAdresa
        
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
        Friend Property AdresaPobytu() As AiseoNETAdresa
            Get
                Return Me.AdresaPobytuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AdresaPobytuField, value) <> true) Then
                    Me.AdresaPobytuField = value
                    Me.RaisePropertyChanged("AdresaPobytu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Aifo() As System.Guid
            Get
                Return Me.AifoField
            End Get
            Set
                ' Guid is a structure, so Equals compares by value, and assigning an equal Guid
                ' raises nothing. This differs from the reference test used for the String and
                ' object members.
                If (Me.AifoField.Equals(value) <> true) Then
                    Me.AifoField = value
                    Me.RaisePropertyChanged("Aifo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumNarozeni() As Date
            Get
                Return Me.DatumNarozeniField
            End Get
            Set
                ' DateTime.Equals compares only ticks and ignores Kind. Assigning the same instant
                ' as Utc when the stored value is Unspecified therefore neither replaces the field
                ' nor raises the event, and the old Kind is kept.
                If (Me.DatumNarozeniField.Equals(value) <> true) Then
                    Me.DatumNarozeniField = value
                    Me.RaisePropertyChanged("DatumNarozeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresa() As AiseoNETDorucovaciAdresa
            Get
                Return Me.DorucovaciAdresaField
            End Get
            Set
                ' Comparison by reference: a new AiseoNETDorucovaciAdresa with identical contents
                ' still counts as a change. Editing members of the stored object raises that
                ' object's own PropertyChanged, not this class's.
                If (Object.ReferenceEquals(Me.DorucovaciAdresaField, value) <> true) Then
                    Me.DorucovaciAdresaField = value
                    Me.RaisePropertyChanged("DorucovaciAdresa")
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
        
        ''' <summary>
        ''' A plain String with no format validation here; whatever text the serializer reads is
        ''' stored unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodneCislo() As String
            Get
                Return Me.RodneCisloField
            End Get
            Set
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
        
        ''' <summary>
        ''' Covers this class only. Notifications raised by the nested AdresaPobytu or
        ''' DorucovaciAdresa objects are not forwarded through this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by each setter of this class after its backing field is assigned. The name passed
        ''' should match a property exactly, or listeners are told about a property that does not
        ''' exist.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
