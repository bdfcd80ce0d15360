' Defines the data-contract classes that carry address records, status information, a dated value
' and person search filters between this program and a remote service through the
' DataContractSerializer. Each class that declares members keeps every value in a private backing
' field and exposes it through a DataMember property, which is what the serializer reads and
' writes. Setters store a value and raise PropertyChanged only when it differs from the stored
' one, so bound listeners see real changes only. Elements the serializer cannot map are held in
' ExtensionData and written back out. RuianNetAdresa and RuianDatum each hold a reference to a
' Status object, and RobOsobaFiltr names RobNETOsobaFiltr as a known subtype.
Namespace srKzr
    
    ''' <summary>
    ''' The DataContract name and namespace set the XML element name and namespace the serializer
    ''' expects for Status, so both sides must use the same pair or the object reads back empty.
    ''' Serializable also allows formatter-based serialization, which writes the fields rather than
    ''' the properties. DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Status", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector"),  _
     System.SerializableAttribute()>  _
    Friend Class Status
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps formatter-based serialization from writing this field. The
        ''' DataContractSerializer reaches the same data through the ExtensionData property instead,
        ''' because the class implements IExtensibleDataObject.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter stream that lacks this field still load. When KodStav is
        ''' missing from a message, the field keeps the Integer default of 0, and that cannot be
        ''' told apart from a status code of 0 that was actually sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodStavField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PopisStavuField As String
        
        ''' <summary>
        ''' When Stav is missing from a message, this field keeps the enum's zero value, whether or
        ''' not enStav names a member for zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StavField As enStav
        
        ''' <summary>
        ''' The serializer puts any elements it could not map to a DataMember here and writes them
        ''' out again on the next serialization. Assigning this property raises no PropertyChanged.
        ''' Browsable(false) hides it from property grids and designers.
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
        ''' DataMember works on this Friend property because the DataContractSerializer can reach
        ''' non-public members. The element name is taken from the property name, so renaming the
        ''' property changes the wire format.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodStav() As Integer
            Get
                Return Me.KodStavField
            End Get
            Set
                ' Value-type Equals compares numbers. With the field at 3, assigning 3 does
                ' nothing, while assigning 4 stores the value and raises one PropertyChanged for
                ' KodStav.
                If (Me.KodStavField.Equals(value) <> true) Then
                    Me.KodStavField = value
                    ' The name string must match the property name exactly, because listeners such
                    ' as data bindings pick out changes by that name.
                    Me.RaisePropertyChanged("KodStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PopisStavu() As String
            Get
                Return Me.PopisStavuField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. A different string object
                ' with the same characters is stored and still raises PropertyChanged. Assigning
                ' Nothing when the field is already Nothing does nothing.
                If (Object.ReferenceEquals(Me.PopisStavuField, value) <> true) Then
                    Me.PopisStavuField = value
                    Me.RaisePropertyChanged("PopisStavu")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The enum travels by its member name under the data contract. A member name received that
        ''' enStav does not define makes deserialization fail.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Stav() As enStav
            Get
                Return Me.StavField
            End Get
            Set
                ' Enum Equals compares the underlying values, so assigning the current state again
                ' raises no event.
                If (Me.StavField.Equals(value) <> true) Then
                    Me.StavField = value
                    Me.RaisePropertyChanged("Stav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached here are called by every successful property setter of Status.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived types can raise the event for their own properties. RaiseEvent
        ''' does nothing when no handler is attached. Handlers run synchronously on the setter's
        ''' thread before the setter returns.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''Komponenta: Business
    ''' Třída:    [obchodní] RuianNetAdresaSeznamAktual
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetAdresaSeznamAktual", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetAdresaSeznamAktual
        Inherits RuianNetAdresaSeznam
        
        ''' <summary>
        ''' Adds a single optional date to the members inherited from RuianNetAdresaSeznam. The
        ''' DataContractSerializer writes base-class members before this one, so DatumAktual appears
        ''' after the inherited elements in the message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumAktualField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumAktual() As System.Nullable(Of Date)
            Get
                Return Me.DatumAktualField
            End Get
            Set
                ' Nullable Equals treats two empty values as equal, so Nothing over Nothing raises
                ' nothing, while Nothing to a date or back raises one event. Date equality
                ' compares ticks only, so a value that differs from the stored one only in its
                ' Kind is not stored.
                If (Me.DatumAktualField.Equals(value) <> true) Then
                    Me.DatumAktualField = value
                    ' The call uses the RaisePropertyChanged that this class inherits from
                    ' RuianNetAdresaSeznam, so the event is raised through the base type's
                    ' PropertyChanged.
                    Me.RaisePropertyChanged("DatumAktual")
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Komponenta: Business
    ''' Třída:    [údajová] RuianNetAdresa
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetAdresa", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianNetAdresa
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the unmapped elements for this address record. As in Status, formatter-based
        ''' serialization skips it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' AdresniMistoKod is a plain Integer, unlike most members here. If it is missing from a
        ''' message it stays 0, which looks the same as a record whose code is 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresniMistoKodField As Integer
        
        ''' <summary>
        ''' Decimal equality ignores scale, so changing BudovaId from 1.0 to 1.00 counts as no
        ''' change and raises no event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BudovaIdField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CastObceNazevField As String
        
        ''' <summary>
        ''' Short limits the value to the range -32768 to 32767. Unlike the orientation number below
        ''' it is not nullable, so a missing value reads as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloDomovniField As Short
        
        ''' <summary>
        ''' The numeric part of the orientation number and its letter are kept in two separate
        ''' members. Nothing in this class joins them or checks that a letter has a number with it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloOrientacniHodnotaField As System.Nullable(Of Short)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloOrientacniPismenoField As String
        
        ''' <summary>
        ''' DatumAktualizace and DatumOvereni are independent nullable dates. The class does not
        ''' enforce any order between them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumAktualizaceField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumOvereniField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MOMCNazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecNazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OkresNazevField As String
        
        ''' <summary>
        ''' PSC is stored as a number, so any leading zeros or spacing from a text form of the code
        ''' are not kept.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PSCField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PostaNazevField As String
        
        ''' <summary>
        ''' Holds a reference to a Status object, which may be shared with other records. Changes
        ''' made through that shared object are visible wherever it is referenced.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' Nullable enum: Nothing means no type was sent, which is different from the enum's zero
        ''' value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypCislaDomovnihoField As System.Nullable(Of EnTypCislaDomovniho)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UliceNazevField As String
        
        ''' <summary>
        ''' VOCislo and VOKod are separate nullable integers. Either can be present without the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VOCisloField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VOKodField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' VoDatumAktualizace and the two validity dates after it are independent. The class does
        ''' not check that VoDatumPlatnostOd comes before VoDatumPlatnostDo.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoDatumAktualizaceField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoDatumPlatnostDoField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoDatumPlatnostOdField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Works the same way as in Status: unknown elements of an address message are held here
        ''' and written back on the next serialization.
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
        
        '''<summary>
        '''Identifikátor adresního místa
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresniMistoKod() As Integer
            Get
                Return Me.AdresniMistoKodField
            End Get
            Set
                If (Me.AdresniMistoKodField.Equals(value) <> true) Then
                    Me.AdresniMistoKodField = value
                    Me.RaisePropertyChanged("AdresniMistoKod")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Identifikátor objektu (budovy) - číslo
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property BudovaId() As System.Nullable(Of Decimal)
            Get
                Return Me.BudovaIdField
            End Get
            Set
                ' Nullable Decimal Equals unwraps both values first, so an empty BudovaId against
                ' a value of 0 counts as a change and is stored.
                If (Me.BudovaIdField.Equals(value) <> true) Then
                    Me.BudovaIdField = value
                    Me.RaisePropertyChanged("BudovaId")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Název části obce
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CastObceNazev() As String
            Get
                Return Me.CastObceNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CastObceNazevField, value) <> true) Then
                    Me.CastObceNazevField = value
                    Me.RaisePropertyChanged("CastObceNazev")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Číslo popisné
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisloDomovni() As Short
            Get
                Return Me.CisloDomovniField
            End Get
            Set
                ' Assigning 0 over the default 0 raises nothing, so a freshly deserialized record
                ' with CisloDomovni missing sends no event when it is set to 0.
                If (Me.CisloDomovniField.Equals(value) <> true) Then
                    Me.CisloDomovniField = value
                    Me.RaisePropertyChanged("CisloDomovni")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Číselnoí hodnota části domovního čísla
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisloOrientacniHodnota() As System.Nullable(Of Short)
            Get
                Return Me.CisloOrientacniHodnotaField
            End Get
            Set
                If (Me.CisloOrientacniHodnotaField.Equals(value) <> true) Then
                    Me.CisloOrientacniHodnotaField = value
                    Me.RaisePropertyChanged("CisloOrientacniHodnota")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Písmeno části domovního čísla
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisloOrientacniPismeno() As String
            Get
                Return Me.CisloOrientacniPismenoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CisloOrientacniPismenoField, value) <> true) Then
                    Me.CisloOrientacniPismenoField = value
                    Me.RaisePropertyChanged("CisloOrientacniPismeno")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum aktualizace adresního místa. Značí čas nejaktuálnější zaznamenané události v datovém skladu, která ovlivnila hodnoty záznamu o adrese (hodnoty, nejen vazby).
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumAktualizace() As System.Nullable(Of Date)
            Get
                Return Me.DatumAktualizaceField
            End Get
            Set
                If (Me.DatumAktualizaceField.Equals(value) <> true) Then
                    Me.DatumAktualizaceField = value
                    Me.RaisePropertyChanged("DatumAktualizace")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum ověření (certifikace) existence adresy. Značí čas posledního ověření existence (např. kontrolou v terénu).
        '''</summary>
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
        
        '''<summary>
        '''Název městského obvodu / městské části
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MOMCNazev() As String
            Get
                Return Me.MOMCNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MOMCNazevField, value) <> true) Then
                    Me.MOMCNazevField = value
                    Me.RaisePropertyChanged("MOMCNazev")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Název obce
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ObecNazev() As String
            Get
                Return Me.ObecNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObecNazevField, value) <> true) Then
                    Me.ObecNazevField = value
                    Me.RaisePropertyChanged("ObecNazev")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Název okresu
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OkresNazev() As String
            Get
                Return Me.OkresNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OkresNazevField, value) <> true) Then
                    Me.OkresNazevField = value
                    Me.RaisePropertyChanged("OkresNazev")
                End If
            End Set
        End Property
        
        '''<summary>
        '''PSČ
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PSC() As System.Nullable(Of Integer)
            Get
                Return Me.PSCField
            End Get
            Set
                If (Me.PSCField.Equals(value) <> true) Then
                    Me.PSCField = value
                    Me.RaisePropertyChanged("PSC")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Název pošty
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PostaNazev() As String
            Get
                Return Me.PostaNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PostaNazevField, value) <> true) Then
                    Me.PostaNazevField = value
                    Me.RaisePropertyChanged("PostaNazev")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Vyhodnocení stavu záznamu v poskytnuté verzi RUIAN.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' The change test is by reference. A new Status instance with the same contents
                ' still replaces the old one and raises the event. Changing KodStav or Stav inside
                ' the current Status raises that object's own PropertyChanged, not this record's,
                ' so listeners on the address must also subscribe to the Status to see those
                ' changes.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Typ původního čísla adresního registru obyvatel.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypCislaDomovniho() As System.Nullable(Of EnTypCislaDomovniho)
            Get
                Return Me.TypCislaDomovnihoField
            End Get
            Set
                If (Me.TypCislaDomovnihoField.Equals(value) <> true) Then
                    Me.TypCislaDomovnihoField = value
                    Me.RaisePropertyChanged("TypCislaDomovniho")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Název ulice
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UliceNazev() As String
            Get
                Return Me.UliceNazevField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UliceNazevField, value) <> true) Then
                    Me.UliceNazevField = value
                    Me.RaisePropertyChanged("UliceNazev")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' VOCislo has no summary of its own and follows the same nullable Equals rule as the other
        ''' optional numbers.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VOCislo() As System.Nullable(Of Integer)
            Get
                Return Me.VOCisloField
            End Get
            Set
                ' Going from Nothing to 0 is a change here, because an empty Nullable is not equal
                ' to a Nullable that holds 0.
                If (Me.VOCisloField.Equals(value) <> true) Then
                    Me.VOCisloField = value
                    Me.RaisePropertyChanged("VOCislo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' VOKod is kept apart from VOCislo. Setting one does not affect the other or raise an
        ''' event for it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VOKod() As System.Nullable(Of Integer)
            Get
                Return Me.VOKodField
            End Get
            Set
                If (Me.VOKodField.Equals(value) <> true) Then
                    Me.VOKodField = value
                    Me.RaisePropertyChanged("VOKod")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum poslední známé geometrické aktualizace objektu. Značí čas geometrické aktualizace objektu z pohledu datového skladu.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VoDatumAktualizace() As System.Nullable(Of Date)
            Get
                Return Me.VoDatumAktualizaceField
            End Get
            Set
                If (Me.VoDatumAktualizaceField.Equals(value) <> true) Then
                    Me.VoDatumAktualizaceField = value
                    Me.RaisePropertyChanged("VoDatumAktualizace")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum ukončení platnosti verze (geometrického prostorového objektu, právního vztahu). Značí čas ukončení platnosti specifikovaného prostorového objektu a jeho geometrie.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VoDatumPlatnostDo() As System.Nullable(Of Date)
            Get
                Return Me.VoDatumPlatnostDoField
            End Get
            Set
                ' Only the stored value is compared here. An end date earlier than
                ' VoDatumPlatnostOd is accepted without complaint.
                If (Me.VoDatumPlatnostDoField.Equals(value) <> true) Then
                    Me.VoDatumPlatnostDoField = value
                    Me.RaisePropertyChanged("VoDatumPlatnostDo")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum zahájení platnosti verze (geometrického prostorového objektu, právního vztahu). Značí čas zahájení platnosti specifikovaného prostorového objektu a jeho geometrie.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property VoDatumPlatnostOd() As System.Nullable(Of Date)
            Get
                Return Me.VoDatumPlatnostOdField
            End Get
            Set
                If (Me.VoDatumPlatnostOdField.Equals(value) <> true) Then
                    Me.VoDatumPlatnostOdField = value
                    Me.RaisePropertyChanged("VoDatumPlatnostOd")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by each DataMember setter of RuianNetAdresa when its value changes. ExtensionData
        ''' does not raise it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This class's own copy of the helper, used by all of its setters. It raises the event
        ''' with the name passed in.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''Komponenta: Business
    ''' Třída:    [údajová] RuianDatum
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianDatum", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RuianDatum
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unmapped elements of a RuianDatum message are kept here between reading and writing.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Datum is a plain Date, not nullable. If it is missing from a message, the field keeps
        ''' the default Date value, and nothing in this class marks that case.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumField As Date
        
        ''' <summary>
        ''' References the Status that describes this date. It is compared by reference in the
        ''' setter below.
        ''' </summary>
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
        
        '''<summary>
        '''Datum
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Datum() As Date
            Get
                Return Me.DatumField
            End Get
            Set
                ' Date Equals compares ticks only, so assigning the same instant with a different
                ' Kind is treated as no change. The stored Kind then stays what it was.
                If (Me.DatumField.Equals(value) <> true) Then
                    Me.DatumField = value
                    Me.RaisePropertyChanged("Datum")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Vyhodnocení stavu záznamu v poskytnuté verzi RUIAN.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' Replacing the Status object raises the event even when the new one holds the
                ' same values. Edits inside the current Status are not reported through
                ' RuianDatum.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent here does nothing when no listener is attached, so setters can run freely on
        ''' objects nobody observes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''Komponenta: Business
    ''' Třída:    [údajová] RobOsobaFiltr
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobOsobaFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RobNETOsobaFiltr)),  _
     System.SerializableAttribute()>  _
    Friend Class RobOsobaFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' KnownType on RobOsobaFiltr lets the serializer accept and produce a RobNETOsobaFiltr
        ''' wherever a RobOsobaFiltr is declared, marking the element with its derived type.
        ''' RobNETOsobaFiltr adds no members. It differs only in its contract name and namespace,
        ''' and the base contract sits in a different namespace from the other types here.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' CertifikatCislo is a nullable Long, so an empty value is kept apart from a certificate
        ''' number of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CertifikatCisloField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CertifikatVydavatelField As String
        
        ''' <summary>
        ''' CisloDokladu is held as text and goes with DruhDokladu below. The class does not check
        ''' that the two are set together.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloDokladuField As String
        
        ''' <summary>
        ''' DatumNarozeni and DatumUmrti are independent nullable dates. No rule here requires one
        ''' to come before the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumNarozeniField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumUmrtiField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DruhDokladuField As System.Nullable(Of enDruhDokladu)
        
        ''' <summary>
        ''' Optional text member. As with the other strings in this filter, Nothing means not set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IddsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniField As String
        
        ''' <summary>
        ''' Unknown filter elements are held here. For a RobNETOsobaFiltr this is the one field
        ''' inherited from the base class that carries such data.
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
        Friend Property CertifikatCislo() As System.Nullable(Of Long)
            Get
                Return Me.CertifikatCisloField
            End Get
            Set
                ' An empty Nullable against any number counts as a change. Two equal numbers, or
                ' two empty values, do not.
                If (Me.CertifikatCisloField.Equals(value) <> true) Then
                    Me.CertifikatCisloField = value
                    Me.RaisePropertyChanged("CertifikatCislo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CertifikatVydavatel() As String
            Get
                Return Me.CertifikatVydavatelField
            End Get
            Set
                ' The check is by reference, so assigning a copy of the same text stores it again
                ' and raises PropertyChanged.
                If (Object.ReferenceEquals(Me.CertifikatVydavatelField, value) <> true) Then
                    Me.CertifikatVydavatelField = value
                    Me.RaisePropertyChanged("CertifikatVydavatel")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisloDokladu() As String
            Get
                Return Me.CisloDokladuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CisloDokladuField, value) <> true) Then
                    Me.CisloDokladuField = value
                    Me.RaisePropertyChanged("CisloDokladu")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum narození osoby
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumNarozeni() As System.Nullable(Of Date)
            Get
                Return Me.DatumNarozeniField
            End Get
            Set
                ' Date values that differ only in Kind compare equal here, so that kind of
                ' difference is not stored.
                If (Me.DatumNarozeniField.Equals(value) <> true) Then
                    Me.DatumNarozeniField = value
                    Me.RaisePropertyChanged("DatumNarozeni")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Datum úmtí osoby
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumUmrti() As System.Nullable(Of Date)
            Get
                Return Me.DatumUmrtiField
            End Get
            Set
                If (Me.DatumUmrtiField.Equals(value) <> true) Then
                    Me.DatumUmrtiField = value
                    Me.RaisePropertyChanged("DatumUmrti")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Druh identifikačního dokladu
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DruhDokladu() As System.Nullable(Of enDruhDokladu)
            Get
                Return Me.DruhDokladuField
            End Get
            Set
                ' The enum is compared by its underlying value inside the Nullable. Nothing
                ' against any member is a change.
                If (Me.DruhDokladuField.Equals(value) <> true) Then
                    Me.DruhDokladuField = value
                    Me.RaisePropertyChanged("DruhDokladu")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Identifikátor v DS
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Idds() As String
            Get
                Return Me.IddsField
            End Get
            Set
                ' Assigning an empty string over Nothing is a change, because the two are
                ' different references.
                If (Object.ReferenceEquals(Me.IddsField, value) <> true) Then
                    Me.IddsField = value
                    Me.RaisePropertyChanged("Idds")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Jméno osoby
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Jmeno() As String
            Get
                Return Me.JmenoField
            End Get
            Set
                ' Jmeno, Prijmeni and RodnePrijmeni are checked independently, so setting all
                ' three raises up to three separate events.
                If (Object.ReferenceEquals(Me.JmenoField, value) <> true) Then
                    Me.JmenoField = value
                    Me.RaisePropertyChanged("Jmeno")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Příjmení osoby
        '''</summary>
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
        
        '''<summary>
        '''Rodné příjmení osoby
        '''</summary>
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
        ''' RobNETOsobaFiltr inherits this event. Listeners on a derived instance receive the base
        ''' setters' notifications through it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived filter can raise the event for members of its own.
        ''' RobNETOsobaFiltr declares none.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''Komponenta: Business
    ''' Třída:    [údajová] RobNETOsobaFiltr
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobNETOsobaFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RobNETOsobaFiltr
        Inherits RobOsobaFiltr
        
    End Class
    
End Namespace
