Namespace srKzr
    
    ''' <summary>
    ''' Wire contract for a list of persons with an overall status. Name and Namespace must match
    ''' the names the service uses. If either changes, messages from the service no longer map onto
    ''' this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobNETOsobaSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RobNETOsobaSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps elements of an incoming message that this contract does not declare, so they are
        ''' written out again when the object is serialized. NonSerialized keeps this field out of
        ''' the formatter that SerializableAttribute enables.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the formatter that SerializableAttribute enables read a stream that
        ''' lacks this field. Under the data contract serializer a missing element leaves the field
        ''' at Nothing. Callers must handle a null array as well as an empty one.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamOsobField() As RobNetOsoba
        
        ''' <summary>
        ''' The list's own status, kept apart from the Status that each RobNetOsoba in SeznamOsob
        ''' carries. Setting one never changes the other. The field has no initializer, so it stays
        ''' Nothing until deserialization or a caller fills it. Code must check for Nothing before
        ''' reading its members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' Hidden from property grids. Its setter raises no change notification, unlike the data
        ''' members.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns the stored reference itself. If the same ExtensionDataObject is then
                ' assigned to a second RobNETOsobaSeznam through this property, both objects write
                ' the same undeclared elements when they are serialized.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning Nothing discards whatever undeclared elements were kept. A later
                ' serialization then writes only the declared members, SeznamOsob and Status.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name given, the property name is the element name on the wire. With no Order
        ''' given, members are read and written in alphabetical order of those names. Renaming the
        ''' property changes both the element it binds to and its position.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SeznamOsob() As RobNetOsoba()
            Get
                ' Hands back the stored array, not a copy. Writing into its slots changes this
                ' object's content directly, and no listener hears of it because the setter is
                ' never involved. Nothing comes back when no list was received or assigned.
                Return Me.SeznamOsobField
            End Get
            Set
                ' The array compares by reference. Assigning a new array with the same persons
                ' still notifies. Replacing or changing elements inside the current array is never
                ' reported.
                If (Object.ReferenceEquals(Me.SeznamOsobField, value) <> true) Then
                    ' The field is updated before the event fires, so a handler that reads
                    ' SeznamOsob already sees the new array. If a handler throws, the exception
                    ' leaves the setter, but the new array stays stored and the change is not
                    ' rolled back.
                    Me.SeznamOsobField = value
                    ' The name passed here has to match the property exactly, because listeners
                    ' that filter by name compare against this text.
                    Me.RaisePropertyChanged("SeznamOsob")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' In alphabetical order Status comes after SeznamOsob, so the serializer writes the status
        ''' element after the person list. Renaming either property can swap their order on the
        ''' wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                ' Returns the stored reference with no fallback, so the result is Nothing when the
                ' message had no status element.
                Return Me.StatusField
            End Get
            Set
                ' Status compares by reference. Only assigning a different instance notifies.
                ' Changes made inside the current Status object are not reported by this class.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    ' How the reference test plays out: Nothing over Nothing is equal and does
                    ' nothing. Nothing over a stored Status differs, so the field is cleared and
                    ' "Status" is raised. A second instance with the same content also differs, so
                    ' it is stored and notifies.
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers are kept in the hidden delegate field that RaisePropertyChanged reads.
        ''' Handlers run synchronously on the thread that executed the setter, in the order they
        ''' were added. A slow handler therefore delays whoever assigned the property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The handler list is copied into a local before the check. If a handler is removed on
        ''' another thread between the test and the call, the call still uses a non-null delegate.
        ''' With no subscriber, as when the serializer fills a freshly created object, nothing is
        ''' raised.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden field Visual Basic declares behind the
            ' PropertyChanged event.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Is binds tighter than Not, so this reads as Not (propertyChanged Is Nothing), which
            ' is true only when at least one handler is attached. The test uses the local copy,
            ' not the field, and that is what makes taking the copy worthwhile.
            If (Not (propertyChanged) Is Nothing) Then
                ' The argument must be the exact property name. If a property is renamed and this
                ' string is not, bound listeners are told about a name that no longer exists and
                ' miss the update.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One person in the list. Most values have a companion member ending in Stav that carries that
    ''' item's verification state as text. Each member of a pair is set on its own, so updating one
    ''' says nothing about the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobNetOsoba", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.SerializableAttribute()>  _
    Friend Class RobNetOsoba
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds undeclared incoming elements for round-tripping, as in the list class. It is
        ''' excluded from the formatter serialization for the same reason.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' As a non-nullable Guid, this field can never be Nothing. A message without the element
        ''' leaves the type's default value, and nothing in the class records whether the element
        ''' was present, so Aifo alone cannot show whether it was sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoField As System.Guid
        
        ''' <summary>
        ''' Text that arrives alongside Aifo. The class stores it as received and never reads or
        ''' checks it. Nothing means no such element came in the message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoStavField As String
        
        ''' <summary>
        ''' Nothing when the element is absent, and a zero-length array when it is present but holds
        ''' no items. Code that loops over CertifikatColObj must test for Nothing before reading
        ''' Length.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CertifikatColObjField() As RobNetCertifikat
        
        ''' <summary>
        ''' A single string beside the whole certificate array. It cannot carry a separate state for
        ''' each RobNetCertifikat element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CertifikatyStavField As String
        
        ''' <summary>
        ''' HasValue is False both when the element is missing and when it is sent as nil, so after
        ''' reading, the two cases cannot be told apart.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumAktualizaceField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Like DatumAktualizace and DatumZmenyTrvalyPobyt, this date has no companion Stav member,
        ''' so it arrives without a state of its own.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumOvereniField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Stored apart from TrvalyPobytObjField. Replacing the address object leaves this date as
        ''' it was, and setting this date leaves the address untouched.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumZmenyTrvalyPobytField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Array of RobNetDoklad elements, sized to what the message held, with element order
        ''' following the message. The same distinction between Nothing and an empty array applies
        ''' as for the certificate array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DokladColObjField() As RobNetDoklad
        
        ''' <summary>
        ''' One state string for the whole document array, with no state per element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DokladyCislaStavField As String
        
        ''' <summary>
        ''' One of several delivery address pieces kept as plain text beside
        ''' DorucovaciAdresaObjField. The class never derives one from the other, so the text pieces
        ''' and the address object can disagree.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaDodavaciSchrankaField As String
        
        ''' <summary>
        ''' Nested object, written as a child element under this member's name. It is Nothing when
        ''' absent, so any code that reaches into its members must check first.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaObjField As RuianNetAdresa
        
        ''' <summary>
        ''' Another plain-text delivery address piece. It is independent of DorucovaciAdresaObjField
        ''' and of the other text pieces.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaPostovniPrihradkaField As String
        
        ''' <summary>
        ''' A single state string covering the delivery address, not one per text piece or per
        ''' address object member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaStavField As String
        
        ''' <summary>
        ''' The delivery address as free text. It is not rebuilt when DorucovaciAdresaObj or the
        ''' other text pieces change.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaTextField As String
        
        ''' <summary>
        ''' Stored exactly as received. The class does no format check on the text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailStavField As String
        
        ''' <summary>
        ''' A plain text value paired with IddsStav. No check or normalisation is applied when it is
        ''' set or read.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IddsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IddsStavField As String
        
        ''' <summary>
        ''' A missing element leaves this False, the same as a False that was sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JeAdresaUraduField As Boolean
        
        ''' <summary>
        ''' Jmeno and JmenoStav arrive as separate elements, so after a message is read either one
        ''' can be Nothing while the other holds text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoStavField As String
        
        ''' <summary>
        ''' Unlike the other dates, this one is not nullable. A missing element leaves it at
        ''' Date.MinValue, 1 January of year 1, which cannot be told apart from that value being
        ''' sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NarozeniDatumField As Date
        
        ''' <summary>
        ''' NarozeniDatumField is never Nothing, so this string being Nothing does not by itself
        ''' mean the date was missing. The two are read and set independently.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NarozeniDatumStavField As String
        
        ''' <summary>
        ''' Of the birth place members, only this one has a Stav companion. NarozeniOkresText and
        ''' NarozeniStatText, declared below, carry no state.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NarozeniMistoTextField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NarozeniMistoTextStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NarozeniOkresTextField As String
        
        ''' <summary>
        ''' Has no companion Stav member, like NarozeniOkresText above.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NarozeniStatTextField As String
        
        ''' <summary>
        ''' Plain text as sent, with OmezeniSvepravnostiStav beside it. Nothing when the element was
        ''' absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OmezeniSvepravnostiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OmezeniSvepravnostiStavField As String
        
        ''' <summary>
        ''' Held as free text, not as an enumeration. Any value the message carries is accepted
        ''' unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PohlaviField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PohlaviStavField As String
        
        ''' <summary>
        ''' Prijmeni and RodnePrijmeni below are separate members. Setting one never updates the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodinnyStavPartnerstviField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodinnyStavPartnerstviStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniStavField As String
        
        ''' <summary>
        ''' Free text stored without validation, with its own Stav companion.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatniObcanstviField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatniObcanstviStavField As String
        
        ''' <summary>
        ''' Per-person status, independent of the list-level Status in RobNETOsobaSeznam. Both can
        ''' be set or missing separately.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' Stored as received, with no format check.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TelefonField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TelefonStavField As String
        
        ''' <summary>
        ''' The address object paired with TrvalyPobytStav. Unlike the delivery address, it has no
        ''' plain-text pieces beside it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TrvalyPobytObjField As RuianNetAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TrvalyPobytStavField As String
        
        ''' <summary>
        ''' Has no companion Stav member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypNazevDsField As String
        
        ''' <summary>
        ''' Two separate nullable dates are declared here. Setting one leaves the other unchanged,
        ''' and each has its own Stav string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiDatumField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiDatumPmRozhodnutiField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' The state for UmrtiDatumPmRozhodnuti, kept apart from UmrtiDatumStavField, which belongs
        ''' to UmrtiDatum.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiDatumPmRozhodnutiStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiDatumStavField As String
        
        ''' <summary>
        ''' As with the birth place, only this death place member has a Stav companion.
        ''' UmrtiOkresText and UmrtiStatText carry none.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiMistoTextField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiMistoTextStavField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiOkresTextField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrtiStatTextField As String
        
        ''' <summary>
        ''' Being nullable keeps "not sent" (Nothing) apart from a sent 0. Equals treats two Nothing
        ''' values as equal, so clearing an already empty value raises no notification.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZpusobilostField As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The class-level DebuggerStepThrough makes the debugger step over this accessor and every
        ''' other member of the class rather than stopping inside it.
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
        ''' Declarations here follow the same alphabetical order the serializer uses. Keeping it
        ''' makes the file match the element order of a message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Aifo() As System.Guid
            Get
                ' Returns the stored value directly. Being a value type, the caller gets its own
                ' copy of the Guid.
                Return Me.AifoField
            End Get
            Set
                ' Guid compares by value, so assigning the same identifier again raises nothing.
                If (Me.AifoField.Equals(value) <> true) Then
                    ' Stored before the notification, so a handler that reads Aifo already sees
                    ' the new identifier.
                    Me.AifoField = value
                    Me.RaisePropertyChanged("Aifo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember on a Friend property: the data contract serializer still reads and writes it,
        ''' while code outside this assembly cannot reach it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AifoStav() As String
            Get
                Return Me.AifoStavField
            End Get
            Set
                ' Strings compare by reference, not by content. Assigning equal text held in a
                ' different string instance still raises the notification and replaces the stored
                ' instance. Assigning Nothing over Nothing raises nothing. The same holds for
                ' every String member below.
                If (Object.ReferenceEquals(Me.AifoStavField, value) <> true) Then
                    Me.AifoStavField = value
                    Me.RaisePropertyChanged("AifoStav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same array contract as the document array: Nothing, empty or filled, with each case
        ''' possible after a read.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CertifikatColObj() As RobNetCertifikat()
            Get
                Return Me.CertifikatColObjField
            End Get
            Set
                ' Same reference rule as the person list: only assigning another array notifies,
                ' and edits to its elements are not reported.
                If (Object.ReferenceEquals(Me.CertifikatColObjField, value) <> true) Then
                    ' Example: with Nothing stored, assigning a one-element array stores it and
                    ' notifies. Changing that element afterwards and assigning the same array
                    ' again raises nothing, because the reference is unchanged.
                    Me.CertifikatColObjField = value
                    Me.RaisePropertyChanged("CertifikatColObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CertifikatyStav() As String
            Get
                Return Me.CertifikatyStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CertifikatyStavField, value) <> true) Then
                    Me.CertifikatyStavField = value
                    Me.RaisePropertyChanged("CertifikatyStav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns a Nullable, so callers must test HasValue before reading Value. Reading Value
        ''' when it holds Nothing throws InvalidOperationException.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumAktualizace() As Global.System.Nullable(Of Date)
            Get
                Return Me.DatumAktualizaceField
            End Get
            Set
                ' Nullable dates compare by value. Two Nothing values count as equal, and two
                ' dates count as equal when their ticks match whatever their Kind. Setting the
                ' same moment with a different Kind therefore raises no notification and keeps the
                ' Kind already stored.
                If (Me.DatumAktualizaceField.Equals(value) <> true) Then
                    ' Stored before the event, so handlers read the new date. An exception in a
                    ' handler leaves the new value in place.
                    Me.DatumAktualizaceField = value
                    Me.RaisePropertyChanged("DatumAktualizace")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumOvereni() As Global.System.Nullable(Of Date)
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
        Friend Property DatumZmenyTrvalyPobyt() As Global.System.Nullable(Of Date)
            Get
                Return Me.DatumZmenyTrvalyPobytField
            End Get
            Set
                If (Me.DatumZmenyTrvalyPobytField.Equals(value) <> true) Then
                    Me.DatumZmenyTrvalyPobytField = value
                    Me.RaisePropertyChanged("DatumZmenyTrvalyPobyt")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored array reference, so callers share it with this person and can alter
        ''' its elements without any notification.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DokladColObj() As RobNetDoklad()
            Get
                Return Me.DokladColObjField
            End Get
            Set
                ' The document array compares by reference. Edits to its elements raise nothing.
                If (Object.ReferenceEquals(Me.DokladColObjField, value) <> true) Then
                    Me.DokladColObjField = value
                    Me.RaisePropertyChanged("DokladColObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DokladyCislaStav() As String
            Get
                Return Me.DokladyCislaStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DokladyCislaStavField, value) <> true) Then
                    Me.DokladyCislaStavField = value
                    Me.RaisePropertyChanged("DokladyCislaStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaDodavaciSchranka() As String
            Get
                Return Me.DorucovaciAdresaDodavaciSchrankaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaDodavaciSchrankaField, value) <> true) Then
                    Me.DorucovaciAdresaDodavaciSchrankaField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaDodavaciSchranka")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nested address members are reached through this reference. A Nothing result must be
        ''' handled before any of them are read.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaObj() As RuianNetAdresa
            Get
                Return Me.DorucovaciAdresaObjField
            End Get
            Set
                ' The address compares by reference. Changes made inside the assigned
                ' RuianNetAdresa are not reported by this person.
                If (Object.ReferenceEquals(Me.DorucovaciAdresaObjField, value) <> true) Then
                    ' Example: assigning the same RuianNetAdresa object again does nothing.
                    ' Assigning a freshly built copy with identical contents stores the copy and
                    ' raises DorucovaciAdresaObj.
                    Me.DorucovaciAdresaObjField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaPostovniPrihradka() As String
            Get
                Return Me.DorucovaciAdresaPostovniPrihradkaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaPostovniPrihradkaField, value) <> true) Then
                    Me.DorucovaciAdresaPostovniPrihradkaField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaPostovniPrihradka")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaStav() As String
            Get
                Return Me.DorucovaciAdresaStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaStavField, value) <> true) Then
                    Me.DorucovaciAdresaStavField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresaText() As String
            Get
                Return Me.DorucovaciAdresaTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DorucovaciAdresaTextField, value) <> true) Then
                    Me.DorucovaciAdresaTextField = value
                    Me.RaisePropertyChanged("DorucovaciAdresaText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property EmailStav() As String
            Get
                Return Me.EmailStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailStavField, value) <> true) Then
                    Me.EmailStavField = value
                    Me.RaisePropertyChanged("EmailStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Idds() As String
            Get
                Return Me.IddsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IddsField, value) <> true) Then
                    Me.IddsField = value
                    Me.RaisePropertyChanged("Idds")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property IddsStav() As String
            Get
                Return Me.IddsStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IddsStavField, value) <> true) Then
                    Me.IddsStavField = value
                    Me.RaisePropertyChanged("IddsStav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A missing element and a sent False both read back as False here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JeAdresaUradu() As Boolean
            Get
                Return Me.JeAdresaUraduField
            End Get
            Set
                ' Boolean compares by value, so only an actual change of the flag notifies.
                If (Me.JeAdresaUraduField.Equals(value) <> true) Then
                    ' Example: with False stored, assigning False raises nothing. Assigning True
                    ' stores it and raises "JeAdresaUradu". Assigning True again raises nothing.
                    Me.JeAdresaUraduField = value
                    Me.RaisePropertyChanged("JeAdresaUradu")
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
        Friend Property JmenoStav() As String
            Get
                Return Me.JmenoStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JmenoStavField, value) <> true) Then
                    Me.JmenoStavField = value
                    Me.RaisePropertyChanged("JmenoStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NarozeniDatum() As Date
            Get
                ' The result is always a Date value, never Nothing, so callers cannot test this
                ' member for absence.
                Return Me.NarozeniDatumField
            End Get
            Set
                ' Date equality compares ticks only. A value that differs only in Kind is treated
                ' as unchanged and is not stored.
                If (Me.NarozeniDatumField.Equals(value) <> true) Then
                    ' Because the comparison ignores Kind, the stored Kind stays whatever the
                    ' first assignment set, even after a later assignment with the same ticks but
                    ' another Kind.
                    Me.NarozeniDatumField = value
                    Me.RaisePropertyChanged("NarozeniDatum")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NarozeniDatumStav() As String
            Get
                Return Me.NarozeniDatumStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NarozeniDatumStavField, value) <> true) Then
                    Me.NarozeniDatumStavField = value
                    Me.RaisePropertyChanged("NarozeniDatumStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NarozeniMistoText() As String
            Get
                Return Me.NarozeniMistoTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NarozeniMistoTextField, value) <> true) Then
                    Me.NarozeniMistoTextField = value
                    Me.RaisePropertyChanged("NarozeniMistoText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NarozeniMistoTextStav() As String
            Get
                Return Me.NarozeniMistoTextStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NarozeniMistoTextStavField, value) <> true) Then
                    Me.NarozeniMistoTextStavField = value
                    Me.RaisePropertyChanged("NarozeniMistoTextStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NarozeniOkresText() As String
            Get
                Return Me.NarozeniOkresTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NarozeniOkresTextField, value) <> true) Then
                    Me.NarozeniOkresTextField = value
                    Me.RaisePropertyChanged("NarozeniOkresText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NarozeniStatText() As String
            Get
                Return Me.NarozeniStatTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NarozeniStatTextField, value) <> true) Then
                    Me.NarozeniStatTextField = value
                    Me.RaisePropertyChanged("NarozeniStatText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OmezeniSvepravnosti() As String
            Get
                Return Me.OmezeniSvepravnostiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OmezeniSvepravnostiField, value) <> true) Then
                    Me.OmezeniSvepravnostiField = value
                    Me.RaisePropertyChanged("OmezeniSvepravnosti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OmezeniSvepravnostiStav() As String
            Get
                Return Me.OmezeniSvepravnostiStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OmezeniSvepravnostiStavField, value) <> true) Then
                    Me.OmezeniSvepravnostiStavField = value
                    Me.RaisePropertyChanged("OmezeniSvepravnostiStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Pohlavi() As String
            Get
                Return Me.PohlaviField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PohlaviField, value) <> true) Then
                    Me.PohlaviField = value
                    Me.RaisePropertyChanged("Pohlavi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PohlaviStav() As String
            Get
                Return Me.PohlaviStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PohlaviStavField, value) <> true) Then
                    Me.PohlaviStavField = value
                    Me.RaisePropertyChanged("PohlaviStav")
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
        Friend Property PrijmeniStav() As String
            Get
                Return Me.PrijmeniStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PrijmeniStavField, value) <> true) Then
                    Me.PrijmeniStavField = value
                    Me.RaisePropertyChanged("PrijmeniStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodinnyStavPartnerstvi() As String
            Get
                Return Me.RodinnyStavPartnerstviField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RodinnyStavPartnerstviField, value) <> true) Then
                    Me.RodinnyStavPartnerstviField = value
                    Me.RaisePropertyChanged("RodinnyStavPartnerstvi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodinnyStavPartnerstviStav() As String
            Get
                Return Me.RodinnyStavPartnerstviStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RodinnyStavPartnerstviStavField, value) <> true) Then
                    Me.RodinnyStavPartnerstviStavField = value
                    Me.RaisePropertyChanged("RodinnyStavPartnerstviStav")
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodnePrijmeniStav() As String
            Get
                Return Me.RodnePrijmeniStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RodnePrijmeniStavField, value) <> true) Then
                    Me.RodnePrijmeniStavField = value
                    Me.RaisePropertyChanged("RodnePrijmeniStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatniObcanstvi() As String
            Get
                Return Me.StatniObcanstviField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatniObcanstviField, value) <> true) Then
                    Me.StatniObcanstviField = value
                    Me.RaisePropertyChanged("StatniObcanstvi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StatniObcanstviStav() As String
            Get
                Return Me.StatniObcanstviStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatniObcanstviStavField, value) <> true) Then
                    Me.StatniObcanstviStavField = value
                    Me.RaisePropertyChanged("StatniObcanstviStav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The person's Status is reached through this reference and may be Nothing when the
        ''' element was absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' Reference comparison, as in the list class. A new Status instance notifies even
                ' if its contents match the old one.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    ' Stored before notification, so listeners see the new Status. The previous
                    ' instance is simply dropped from this person.
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Telefon() As String
            Get
                Return Me.TelefonField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TelefonField, value) <> true) Then
                    Me.TelefonField = value
                    Me.RaisePropertyChanged("Telefon")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TelefonStav() As String
            Get
                Return Me.TelefonStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TelefonStavField, value) <> true) Then
                    Me.TelefonStavField = value
                    Me.RaisePropertyChanged("TelefonStav")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns Nothing when the address element was absent. Nested members must not be read
        ''' without that check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TrvalyPobytObj() As RuianNetAdresa
            Get
                Return Me.TrvalyPobytObjField
            End Get
            Set
                ' Same reference rule as the delivery address: only assigning another address
                ' object notifies.
                If (Object.ReferenceEquals(Me.TrvalyPobytObjField, value) <> true) Then
                    Me.TrvalyPobytObjField = value
                    Me.RaisePropertyChanged("TrvalyPobytObj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TrvalyPobytStav() As String
            Get
                Return Me.TrvalyPobytStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TrvalyPobytStavField, value) <> true) Then
                    Me.TrvalyPobytStavField = value
                    Me.RaisePropertyChanged("TrvalyPobytStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypNazevDs() As String
            Get
                Return Me.TypNazevDsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TypNazevDsField, value) <> true) Then
                    Me.TypNazevDsField = value
                    Me.RaisePropertyChanged("TypNazevDs")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable, so a missing or nil element reads back as Nothing, while a sent date sets
        ''' HasValue.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiDatum() As Global.System.Nullable(Of Date)
            Get
                Return Me.UmrtiDatumField
            End Get
            Set
                ' Same nullable date rule: the Kind of an otherwise equal date is not compared and
                ' not replaced.
                If (Me.UmrtiDatumField.Equals(value) <> true) Then
                    Me.UmrtiDatumField = value
                    Me.RaisePropertyChanged("UmrtiDatum")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of UmrtiDatum. Each of the two dates can hold a value while the other is
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiDatumPmRozhodnuti() As Global.System.Nullable(Of Date)
            Get
                Return Me.UmrtiDatumPmRozhodnutiField
            End Get
            Set
                If (Me.UmrtiDatumPmRozhodnutiField.Equals(value) <> true) Then
                    Me.UmrtiDatumPmRozhodnutiField = value
                    Me.RaisePropertyChanged("UmrtiDatumPmRozhodnuti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiDatumPmRozhodnutiStav() As String
            Get
                Return Me.UmrtiDatumPmRozhodnutiStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UmrtiDatumPmRozhodnutiStavField, value) <> true) Then
                    Me.UmrtiDatumPmRozhodnutiStavField = value
                    Me.RaisePropertyChanged("UmrtiDatumPmRozhodnutiStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiDatumStav() As String
            Get
                Return Me.UmrtiDatumStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UmrtiDatumStavField, value) <> true) Then
                    Me.UmrtiDatumStavField = value
                    Me.RaisePropertyChanged("UmrtiDatumStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiMistoText() As String
            Get
                Return Me.UmrtiMistoTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UmrtiMistoTextField, value) <> true) Then
                    Me.UmrtiMistoTextField = value
                    Me.RaisePropertyChanged("UmrtiMistoText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiMistoTextStav() As String
            Get
                Return Me.UmrtiMistoTextStavField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UmrtiMistoTextStavField, value) <> true) Then
                    Me.UmrtiMistoTextStavField = value
                    Me.RaisePropertyChanged("UmrtiMistoTextStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiOkresText() As String
            Get
                Return Me.UmrtiOkresTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UmrtiOkresTextField, value) <> true) Then
                    Me.UmrtiOkresTextField = value
                    Me.RaisePropertyChanged("UmrtiOkresText")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrtiStatText() As String
            Get
                Return Me.UmrtiStatTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UmrtiStatTextField, value) <> true) Then
                    Me.UmrtiStatTextField = value
                    Me.RaisePropertyChanged("UmrtiStatText")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns a Nullable integer. Callers need HasValue before Value, or GetValueOrDefault
        ''' when a zero fallback is acceptable.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Zpusobilost() As Global.System.Nullable(Of Integer)
            Get
                Return Me.ZpusobilostField
            End Get
            Set
                ' Nullable integers compare by value. Nothing against Nothing, or 3 against 3,
                ' raises no notification.
                If (Me.ZpusobilostField.Equals(value) <> true) Then
                    ' Example: with Nothing stored, assigning 3 stores it and raises
                    ' "Zpusobilost". Assigning 3 again raises nothing. Assigning Nothing then
                    ' clears it and raises again.
                    Me.ZpusobilostField = value
                    Me.RaisePropertyChanged("Zpusobilost")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no subscriber the setters still store values; only the notification is skipped.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a class derived from RobNetOsoba can raise the event for a property it
        ''' adds. The name string is passed to listeners unchanged.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A single read of the handler list, for the same reason as in RobNETOsobaSeznam.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Each call builds a new PropertyChangedEventArgs and passes this person as the
                ' sender. One handler attached to several persons can therefore tell them apart by
                ' the sender argument.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
