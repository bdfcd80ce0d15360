' Defines five serializable data-contract classes that carry records between this program and a
' service through DataContractSerializer: AiseoNETMistoNarozeniUmrti, AiseoNETOpatrovnik,
' AiseoNETOsobaDatumy, AiseoNETPartMan and AiseoNETZpusobilost. Each class keeps one private
' backing field per member and exposes it through a Friend property marked as a data member. Each
' setter calls the class's own RaisePropertyChanged helper, but only when the new value differs
' from the stored one. AiseoNETPartMan composes the others by holding an
' AiseoNETMistoNarozeniUmrti and an AiseoNETVazebniOsoba. Every class implements
' IExtensibleDataObject, so elements it does not recognise survive a read-then-write round trip.
Option Strict On
Option Explicit On


Namespace srKzr
    
    ''' <summary>
    ''' The contract Name and Namespace are set explicitly, so the wire name stays the same if the
    ''' class is renamed. The Namespace must match what the service sends, or the serializer finds
    ''' no matching members and leaves every property at its default. SerializableAttribute also
    ''' enables field-based formatters, which is why the fields below carry OptionalField and
    ''' NonSerialized. DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETMistoNarozeniUmrti", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETMistoNarozeniUmrti
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of field-based serialization. It is filled only by the data contract serializer
        ''' through the ExtensionData property, and it holds elements that have no matching member
        ''' in this class.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets field-based deserialization accept a stream without this field and
        ''' leave it Nothing. On the data contract side, DataMember is not marked IsRequired, so a
        ''' missing element likewise leaves the property Nothing rather than failing.
        ''' </summary>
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
        Private StatKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatTxtField As String
        
        ''' <summary>
        ''' On read, the serializer stores any unrecognised elements here and writes them back out
        ''' on the next write, so newer service fields are not lost when an object is read, changed
        ''' and sent back. Unlike the other setters, this one raises no change notification.
        ''' Browsable(false) hides it from property grids.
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
        ''' No Name is given to DataMember, so the property name itself is the XML element name, and
        ''' renaming the property changes the contract. With no Order set, the members are written
        ''' in ordinal alphabetical order: ObecKod, ObecKodCSU, ObecTxt, OkresKod and so on,
        ''' whatever the declaration order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecKod() As String
            Get
                Return Me.ObecKodField
            End Get
            Set
                ' ReferenceEquals compares references, not text. Assigning Nothing when the field
                ' is already Nothing raises nothing. Assigning a different String instance with
                ' the same characters as the stored one counts as a change and raises the event.
                If (Object.ReferenceEquals(Me.ObecKodField, value) <> true) Then
                    Me.ObecKodField = value
                    ' The event is raised after the field is updated, so a handler that reads
                    ' ObecKod inside the callback sees the new value.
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
                ' No format or length check is made here or in any setter in this file, so any
                ' string, including empty or Nothing, is stored as given.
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
                ' Kod, KodCSU and Txt are stored independently: setting OkresKod does not update
                ' OkresKodCSU or OkresTxt. Keeping the three consistent is up to the caller.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatKod() As String
            Get
                Return Me.StatKodField
            End Get
            Set
                ' This has the same reference-based change test as the other string setters. A
                ' handler bound to StatKod fires once per distinct String instance assigned, not
                ' once per distinct text.
                If (Object.ReferenceEquals(Me.StatKodField, value) <> true) Then
                    Me.StatKodField = value
                    Me.RaisePropertyChanged("StatKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatKodCSU() As String
            Get
                Return Me.StatKodCSUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatKodCSUField, value) <> true) Then
                    Me.StatKodCSUField = value
                    Me.RaisePropertyChanged("StatKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatTxt() As String
            Get
                Return Me.StatTxtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatTxtField, value) <> true) Then
                    Me.StatTxtField = value
                    Me.RaisePropertyChanged("StatTxt")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers receive the property name as a plain string. That name must match the
        ''' property exactly for data binding to refresh the right value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent with no subscribers does nothing, so the setters can call
        ''' this helper unconditionally. It is Protected and the class is not NotInheritable, so a
        ''' derived class could raise notifications for its own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This class has five optional string members. Because no Order is set, they serialize as
    ''' Nazev, Obec, Okres, RCICO, Ulice, which is alphabetical and matches the declaration order. A
    ''' new member would be written at its alphabetical position.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETOpatrovnik", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETOpatrovnik
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Like the other classes' extensionDataField, this field is excluded from field-based
        ''' serialization. It carries unrecognised elements only through the data contract path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RCICOField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UliceField As String
        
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
        Friend Property Nazev() As String
            Get
                Return Me.NazevField
            End Get
            Set
                ' An assignment that passes the same String reference back in raises nothing. This
                ' keeps two-way bindings from looping when they write back the value they just
                ' read.
                If (Object.ReferenceEquals(Me.NazevField, value) <> true) Then
                    Me.NazevField = value
                    Me.RaisePropertyChanged("Nazev")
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RCICO() As String
            Get
                Return Me.RCICOField
            End Get
            Set
                ' The value is kept as an opaque String with no parsing, so any separators,
                ' padding or leading zeros arrive and leave exactly as the service sent them.
                If (Object.ReferenceEquals(Me.RCICOField, value) <> true) Then
                    Me.RCICOField = value
                    Me.RaisePropertyChanged("RCICO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Ulice() As String
            Get
                Return Me.UliceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UliceField, value) <> true) Then
                    Me.UliceField = value
                    ' Ulice is the last member in alphabetical order, so it is written last in the
                    ' serialized element.
                    Me.RaisePropertyChanged("Ulice")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This class has ten members, all typed String, so any value arrives as text with no parsing
    ''' or validation. A caller that needs another type must convert it and handle Nothing, empty or
    ''' badly formed text itself.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETOsobaDatumy", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETOsobaDatumy
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumZruseniUdajeTPField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ManzDNPMNeexistenceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ManzDNPMNeplatneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ManzDNPMRozvodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ManzZanikUmrtiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartDNPMNeexistenceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartDNPMNeplatneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartZanikUmrtiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartdDNPMZruseniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrDatNPMField As String
        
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
        ''' Nothing and empty string stay distinct here. A missing element leaves Nothing, while an
        ''' empty element yields an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumZruseniUdajeTP() As String
            Get
                Return Me.DatumZruseniUdajeTPField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DatumZruseniUdajeTPField, value) <> true) Then
                    Me.DatumZruseniUdajeTPField = value
                    Me.RaisePropertyChanged("DatumZruseniUdajeTP")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ManzDNPMNeexistence() As String
            Get
                Return Me.ManzDNPMNeexistenceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ManzDNPMNeexistenceField, value) <> true) Then
                    Me.ManzDNPMNeexistenceField = value
                    Me.RaisePropertyChanged("ManzDNPMNeexistence")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ManzDNPMNeplatne() As String
            Get
                Return Me.ManzDNPMNeplatneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ManzDNPMNeplatneField, value) <> true) Then
                    Me.ManzDNPMNeplatneField = value
                    Me.RaisePropertyChanged("ManzDNPMNeplatne")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ManzDNPMRozvod() As String
            Get
                Return Me.ManzDNPMRozvodField
            End Get
            Set
                ' ManzDNPMNeexistence, ManzDNPMNeplatne and ManzDNPMRozvod are separate values
                ' with no rule tying them together. Setting one clears or changes none of the
                ' others.
                If (Object.ReferenceEquals(Me.ManzDNPMRozvodField, value) <> true) Then
                    Me.ManzDNPMRozvodField = value
                    Me.RaisePropertyChanged("ManzDNPMRozvod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ManzZanikUmrti() As String
            Get
                Return Me.ManzZanikUmrtiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ManzZanikUmrtiField, value) <> true) Then
                    Me.ManzZanikUmrtiField = value
                    Me.RaisePropertyChanged("ManzZanikUmrti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartDNPMNeexistence() As String
            Get
                Return Me.PartDNPMNeexistenceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartDNPMNeexistenceField, value) <> true) Then
                    Me.PartDNPMNeexistenceField = value
                    Me.RaisePropertyChanged("PartDNPMNeexistence")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartDNPMNeplatne() As String
            Get
                Return Me.PartDNPMNeplatneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartDNPMNeplatneField, value) <> true) Then
                    Me.PartDNPMNeplatneField = value
                    Me.RaisePropertyChanged("PartDNPMNeplatne")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartZanikUmrti() As String
            Get
                Return Me.PartZanikUmrtiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartZanikUmrtiField, value) <> true) Then
                    Me.PartZanikUmrtiField = value
                    Me.RaisePropertyChanged("PartZanikUmrti")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordinal ordering puts this member after PartZanikUmrti, because uppercase Z (90) sorts
        ''' before lowercase d (100). The element name on the wire is exactly PartdDNPMZruseni, so
        ''' renaming the property changes both the element name and its position.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartdDNPMZruseni() As String
            Get
                Return Me.PartdDNPMZruseniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartdDNPMZruseniField, value) <> true) Then
                    Me.PartdDNPMZruseniField = value
                    Me.RaisePropertyChanged("PartdDNPMZruseni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrDatNPM() As String
            Get
                Return Me.UmrDatNPMField
            End Get
            Set
                ' This is the last member in ordinal order, since U sorts after every other
                ' initial letter used in this class.
                If (Object.ReferenceEquals(Me.UmrDatNPMField, value) <> true) Then
                    Me.UmrDatNPMField = value
                    Me.RaisePropertyChanged("UmrDatNPM")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This class mixes a value-type member with two nested contract objects. Both nested members
    ''' may be Nothing when the service omits them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETPartMan", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETPartMan
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A Boolean defaults to False. If the element is absent, the field stays False, so a
        ''' missing value cannot be told apart from an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JeManzelstviField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MistoPartManField As AiseoNETMistoNarozeniUmrti
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManField As AiseoNETVazebniOsoba
        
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
        Friend Property JeManzelstvi() As Boolean
            Get
                Return Me.JeManzelstviField
            End Get
            Set
                ' Boolean uses Equals, which compares values, unlike the reference check on the
                ' other members. Setting True twice raises the event once, and setting False on a
                ' new object raises nothing because the default is already False.
                If (Me.JeManzelstviField.Equals(value) <> true) Then
                    Me.JeManzelstviField = value
                    Me.RaisePropertyChanged("JeManzelstvi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MistoPartMan() As AiseoNETMistoNarozeniUmrti
            Get
                Return Me.MistoPartManField
            End Get
            Set
                ' Only replacing the held object counts as a change. Setting a property inside the
                ' current AiseoNETMistoNarozeniUmrti raises that object's own PropertyChanged, not
                ' this one, because this class does not subscribe to the nested object's event.
                If (Object.ReferenceEquals(Me.MistoPartManField, value) <> true) Then
                    Me.MistoPartManField = value
                    Me.RaisePropertyChanged("MistoPartMan")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartMan() As AiseoNETVazebniOsoba
            Get
                Return Me.PartManField
            End Get
            Set
                ' Assigning the same AiseoNETVazebniOsoba instance again raises nothing, even if
                ' its contents were changed in between. Callers reading PartMan must allow for
                ' Nothing.
                If (Object.ReferenceEquals(Me.PartManField, value) <> true) Then
                    Me.PartManField = value
                    Me.RaisePropertyChanged("PartMan")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This class has four optional string members. In serialized order they are
    ''' OmezeniZpusobilosti, ZbaveniZpusobilosti, ZpusobilostKod, ZpusobilostNazev, the same as the
    ''' declaration order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETZpusobilost", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class AiseoNETZpusobilost
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A missing element leaves this Nothing, and the serializer does not distinguish that from
        ''' the service omitting the value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OmezeniZpusobilostiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZbaveniZpusobilostiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZpusobilostKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZpusobilostNazevField As String
        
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
        Friend Property OmezeniZpusobilosti() As String
            Get
                Return Me.OmezeniZpusobilostiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OmezeniZpusobilostiField, value) <> true) Then
                    Me.OmezeniZpusobilostiField = value
                    Me.RaisePropertyChanged("OmezeniZpusobilosti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ZbaveniZpusobilosti() As String
            Get
                Return Me.ZbaveniZpusobilostiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZbaveniZpusobilostiField, value) <> true) Then
                    Me.ZbaveniZpusobilostiField = value
                    Me.RaisePropertyChanged("ZbaveniZpusobilosti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ZpusobilostKod() As String
            Get
                Return Me.ZpusobilostKodField
            End Get
            Set
                ' ZpusobilostKod and ZpusobilostNazev are stored separately. Updating the code
                ' does not update the name, so the two can disagree unless the caller sets both.
                If (Object.ReferenceEquals(Me.ZpusobilostKodField, value) <> true) Then
                    Me.ZpusobilostKodField = value
                    Me.RaisePropertyChanged("ZpusobilostKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ZpusobilostNazev() As String
            Get
                Return Me.ZpusobilostNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZpusobilostNazevField, value) <> true) Then
                    Me.ZpusobilostNazevField = value
                    Me.RaisePropertyChanged("ZpusobilostNazev")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This helper is per class, not shared: each class declares its own event and raiser.
        ''' Changing how notifications are raised means editing all five copies alike.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
