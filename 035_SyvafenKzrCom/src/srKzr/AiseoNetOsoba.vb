Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace srKzr
    
    ''' <summary>
    ''' Data contract for one person record as the lookup service sends it. The contract name and
    ''' namespace must match the service's wire names exactly, or the serializer will not map
    ''' incoming elements to this type. Renaming the class does not change what goes over the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNetOsoba", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Friend Class AiseoNetOsoba
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of binary serialization. The extension data round-trips only through the data
        ''' contract serializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Lets a binary stream that lacks this field still deserialize, with the field left at its
        ''' default. The same applies to every field marked this way below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaPobytuField As AiseoNETAdresa
        
        ''' <summary>
        ''' This is a Guid, so it is never Nothing. When the identifier element is absent, the field
        ''' keeps the Guid default, and this field alone cannot tell that apart from a record that
        ''' really sent the default Guid.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoField As System.Guid
        
        ''' <summary>
        ''' String fields stay Nothing when their element is missing, whether the data contract
        ''' serializer or the binary formatter filled the object. Readers must test for Nothing
        ''' before calling string members on them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoStavField As String
        
        ''' <summary>
        ''' Date fields cannot be Nothing. An absent element leaves them at the default Date,
        ''' 01/01/0001 00:00:00, so callers must treat that value as "not supplied", not as a real
        ''' date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumNarozeniField As Date
        
        ''' <summary>
        ''' The same default-value rule as the birth date applies here. In Visual Basic, comparing
        ''' this field with Nothing works for that test, because Nothing converted to Date is that
        ''' same default value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumUmrtiField As Date
        
        ''' <summary>
        ''' An absent element leaves this Nothing, while an element that is present but empty yields
        ''' a zero-length array. Code that loops over the children should handle both cases.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DetiField() As AiseoNETDite
        
        ''' <summary>
        ''' This address is held apart from AdresaPobytu and has a different type. This class never
        ''' keeps the two in step, so updating one leaves the other as it was.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaField As AiseoNETDorucovaciAdresa
        
        ''' <summary>
        ''' Binary serialization reads and writes this field directly and does not go through the
        ''' property. On that path neither the setter's comparison nor PropertyChanged is involved,
        ''' and the same holds for every field in this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoField As String
        
        ''' <summary>
        ''' This is one of three arrays with the element type AiseoNETStrPuvodni, along with
        ''' PrijmeniPuvodni and RodnePrijmeniPuvodni. Each array is stored and replaced on its own,
        ''' and nothing links their lengths or contents.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoPuvodniField() As AiseoNETStrPuvodni
        
        ''' <summary>
        ''' Matka and Otec share the type AiseoNETVazebniOsoba. Nothing stops both properties from
        ''' holding the same instance, and then an in-place change to it shows through both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MatkaField As AiseoNETVazebniOsoba
        
        ''' <summary>
        ''' MistoNarozeni and MistoUmrti share one type but are independent references. The setters
        ''' store the assigned object without copying it, so assigning one object to both makes them
        ''' aliases.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MistoNarozeniField As AiseoNETMistoNarozeniUmrti
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MistoUmrtiField As AiseoNETMistoNarozeniUmrti
        
        ''' <summary>
        ''' Like the other class-typed fields, this holds whatever reference was last assigned, and
        ''' the getter hands out that same reference.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OpatrovnikField As AiseoNETOpatrovnik
        
        ''' <summary>
        ''' This is a separate object. Nothing in this class keeps it consistent with the Date
        ''' fields held directly on the record, such as DatumNarozeni or PobytOd.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OsobaDatumyField As AiseoNETOsobaDatumy
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OtecField As AiseoNETVazebniOsoba
        
        ''' <summary>
        ''' PartMan holds a single object, while PartManPuvodni holds an array of a different type,
        ''' AiseoNetPartManPuvodni. This class does not relate the two.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManField As AiseoNETPartMan
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManPuvodniField() As AiseoNetPartManPuvodni
        
        ''' <summary>
        ''' PobytDo comes before PobytOd because members follow alphabetical order. The default-Date
        ''' rule described for the birth date applies to both ends of the residence range.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PobytDoField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PobytOdField As Date
        
        ''' <summary>
        ''' This is kept as free text. The class checks neither length nor allowed values, so any
        ''' string the service sends is stored as it is.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PohlaviField As String
        
        ''' <summary>
        ''' Prijmeni, RodnePrijmeni and their Puvodni arrays are separate members. Changing the
        ''' current surname does not touch the birth surname or any history array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniPuvodniField() As AiseoNETStrPuvodni
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProhlUmrField As String
        
        ''' <summary>
        ''' RodStavKod, RodStavPl and RodStavTxt are three independent strings. Setting one does not
        ''' update or check the others, so keeping them consistent is up to the caller.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodStavKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodStavPlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodStavTxtField As String
        
        ''' <summary>
        ''' This value is stored exactly as received, with no parsing, trimming or format check in
        ''' this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodneCisloField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniPuvodniField() As AiseoNETStrPuvodni
        
        ''' <summary>
        ''' Like the RodStav group, the three StObcan fields are set independently, and each raises
        ''' its own separate notification.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StObcanKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StObcanKodCSUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StObcanTxtField As String
        
        ''' <summary>
        ''' The setter below compares this member with Object.ReferenceEquals, the same test used
        ''' for the class-typed members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        ''' <summary>
        ''' This is another Date that stays at the default when absent. Its setter compares with
        ''' Date.Equals, so only a change in ticks counts as a change.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StavOsobyDoField As Date
        
        ''' <summary>
        ''' TypPobytuKod and TypPobytuTxt are separate strings. Nothing here derives the text from
        ''' the code or checks that they match.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypPobytuKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypPobytuTxtField As String
        
        ''' <summary>
        ''' All four Umr fields are strings, including UmrDatNPM and UmrInterval. Any date or
        ''' interval they carry is neither parsed nor validated by this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrCJField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrDatNPMField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrIntervalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UmrPlatnostField As String
        
        ''' <summary>
        ''' This is the last field in alphabetical order. Like every class-typed field, it stays
        ''' Nothing when the service leaves the element out.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZpusobilostField As AiseoNETZpusobilost
        
        ''' <summary>
        ''' Holds elements the data contract serializer received but could not map to a member. They
        ''' are written back when this object is serialized again, so newer service fields survive a
        ''' read-modify-send cycle. Hidden from designers and property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' This returns Nothing until the data contract serializer stores unmatched
                ' elements here or a caller assigns an object.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the DataMember properties, this setter does no comparison and raises no
                ' PropertyChanged. The property has no DataMember attribute, so it is not written
                ' as an element of its own.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name given, the wire element name is the property name, so renaming a property
        ''' changes the contract. With no Order given, members are written in alphabetical order,
        ''' which the field list follows. IsRequired defaults to false, so a missing element leaves
        ''' the field at its default and does not fail.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AdresaPobytu() As AiseoNETAdresa
            Get
                ' The stored reference itself is returned, not a copy, so changes made through it
                ' alter this record without any notification.
                Return Me.AdresaPobytuField
            End Get
            Set
                ' Reference comparison applies to every class-typed member. Assigning a different
                ' instance with identical contents still raises PropertyChanged. Assigning the
                ' same instance after changing it in place does not.
                If (Object.ReferenceEquals(Me.AdresaPobytuField, value) <> true) Then
                    ' The field is assigned before the event is raised, so handlers that read the
                    ' property see the new value.
                    Me.AdresaPobytuField = value
                    Me.RaisePropertyChanged("AdresaPobytu")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue is left at its default of true, so this member is written even when it
        ''' holds the default Guid. Members that hold Nothing are still emitted as nil elements.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Aifo() As System.Guid
            Get
                ' Guid is a value type, so the caller gets a copy, and nothing done to the
                ' returned value reaches the stored field.
                Return Me.AifoField
            End Get
            Set
                ' Guid uses value equality, so assigning an equal Guid raises nothing.
                If (Me.AifoField.Equals(value) <> true) Then
                    Me.AifoField = value
                    ' This raises only when the new Guid differs. Assigning the default Guid to a
                    ' freshly deserialized record that lacked the element therefore raises
                    ' nothing.
                    Me.RaisePropertyChanged("Aifo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property AifoStav() As String
            Get
                ' This returns the stored string, which is Nothing when the element was absent.
                Return Me.AifoStavField
            End Get
            Set
                ' Strings are compared by reference, not by content. An equal string built
                ' separately, for example by the deserializer or by concatenation, still counts as
                ' a change and raises PropertyChanged. Nothing to Nothing raises nothing.
                If (Object.ReferenceEquals(Me.AifoStavField, value) <> true) Then
                    ' For example, assigning the literal "A" twice raises once, because equal
                    ' literals are interned into one instance. Assigning New String("A"c, 1)
                    ' afterwards raises again, even though the text is the same.
                    Me.AifoStavField = value
                    Me.RaisePropertyChanged("AifoStav")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumNarozeni() As Date
            Get
                ' Date is a value type, so the caller receives a copy of the stored value.
                Return Me.DatumNarozeniField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. Assigning the same instant
                ' with a different Kind neither raises the event nor replaces the stored value, so
                ' the old Kind is kept.
                If (Me.DatumNarozeniField.Equals(value) <> true) Then
                    ' For example, with the field at its default, assigning New Date(1980, 5, 1)
                    ' fails the Equals test, so the value is stored and "DatumNarozeni" is raised.
                    ' Assigning the same date again raises nothing.
                    Me.DatumNarozeniField = value
                    Me.RaisePropertyChanged("DatumNarozeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumUmrti() As Date
            Get
                Return Me.DatumUmrtiField
            End Get
            Set
                ' Resetting this to the default Date raises an event only when a different date
                ' was stored before.
                If (Me.DatumUmrtiField.Equals(value) <> true) Then
                    Me.DatumUmrtiField = value
                    Me.RaisePropertyChanged("DatumUmrti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Deti() As AiseoNETDite()
            Get
                ' This returns the live array. Sorting it in place with Array.Sort reorders this
                ' record's children directly and sends no notification.
                Return Me.DetiField
            End Get
            Set
                ' Replacing elements inside the existing array does not pass this check, so
                ' listeners are not told. Assign a new array to get a notification.
                If (Object.ReferenceEquals(Me.DetiField, value) <> true) Then
                    Me.DetiField = value
                    Me.RaisePropertyChanged("Deti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresa() As AiseoNETDorucovaciAdresa
            Get
                Return Me.DorucovaciAdresaField
            End Get
            Set
                ' Assigning Nothing while an address is held passes this test and raises.
                ' Assigning Nothing while the field is already Nothing does not.
                If (Object.ReferenceEquals(Me.DorucovaciAdresaField, value) <> true) Then
                    Me.DorucovaciAdresaField = value
                    Me.RaisePropertyChanged("DorucovaciAdresa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Jmeno() As String
            Get
                ' The getter returns the stored string without change. Because .NET strings are
                ' immutable, callers cannot alter the stored value through it.
                Return Me.JmenoField
            End Get
            Set
                ' The string passed to RaisePropertyChanged must equal the property name exactly.
                ' Data binding matches on that text, and a mismatch leaves bound controls stale.
                ' The same holds for every setter here.
                If (Object.ReferenceEquals(Me.JmenoField, value) <> true) Then
                    Me.JmenoField = value
                    Me.RaisePropertyChanged("Jmeno")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JmenoPuvodni() As AiseoNETStrPuvodni()
            Get
                Return Me.JmenoPuvodniField
            End Get
            Set
                ' Only a new array reference passes this test. Writing into JmenoPuvodni(0)
                ' changes the data but raises nothing.
                If (Object.ReferenceEquals(Me.JmenoPuvodniField, value) <> true) Then
                    Me.JmenoPuvodniField = value
                    Me.RaisePropertyChanged("JmenoPuvodni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Matka() As AiseoNETVazebniOsoba
            Get
                Return Me.MatkaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MatkaField, value) <> true) Then
                    ' For example, assigning the object already held in Otec raises "Matka" only.
                    ' Otec gets no notification, even though it now shares that object.
                    Me.MatkaField = value
                    Me.RaisePropertyChanged("Matka")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MistoNarozeni() As AiseoNETMistoNarozeniUmrti
            Get
                Return Me.MistoNarozeniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MistoNarozeniField, value) <> true) Then
                    ' This raises only for MistoNarozeni, even when the same object is also held
                    ' by MistoUmrti.
                    Me.MistoNarozeniField = value
                    Me.RaisePropertyChanged("MistoNarozeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property MistoUmrti() As AiseoNETMistoNarozeniUmrti
            Get
                Return Me.MistoUmrtiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MistoUmrtiField, value) <> true) Then
                    ' Assigning to MistoUmrti leaves MistoNarozeni untouched, even when both point
                    ' to one object.
                    Me.MistoUmrtiField = value
                    Me.RaisePropertyChanged("MistoUmrti")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Opatrovnik() As AiseoNETOpatrovnik
            Get
                Return Me.OpatrovnikField
            End Get
            Set
                ' Only the reference is compared, so a new guardian object with the same contents
                ' as the old one still counts as a change.
                If (Object.ReferenceEquals(Me.OpatrovnikField, value) <> true) Then
                    Me.OpatrovnikField = value
                    Me.RaisePropertyChanged("Opatrovnik")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property OsobaDatumy() As AiseoNETOsobaDatumy
            Get
                Return Me.OsobaDatumyField
            End Get
            Set
                ' Replacing OsobaDatumy raises only "OsobaDatumy". Listeners on the date
                ' properties held directly on this class are not told.
                If (Object.ReferenceEquals(Me.OsobaDatumyField, value) <> true) Then
                    Me.OsobaDatumyField = value
                    Me.RaisePropertyChanged("OsobaDatumy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Otec() As AiseoNETVazebniOsoba
            Get
                Return Me.OtecField
            End Get
            Set
                ' The same reference test applies as for Matka. Setting Otec to the object already
                ' held in Matka raises only "Otec".
                If (Object.ReferenceEquals(Me.OtecField, value) <> true) Then
                    Me.OtecField = value
                    Me.RaisePropertyChanged("Otec")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartMan() As AiseoNETPartMan
            Get
                Return Me.PartManField
            End Get
            Set
                ' Replacing PartMan does not add the old object to PartManPuvodni. The history
                ' array changes only when it is assigned itself.
                If (Object.ReferenceEquals(Me.PartManField, value) <> true) Then
                    Me.PartManField = value
                    Me.RaisePropertyChanged("PartMan")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartManPuvodni() As AiseoNetPartManPuvodni()
            Get
                Return Me.PartManPuvodniField
            End Get
            Set
                ' Only a new array reference raises. Changes to its elements go unnoticed.
                If (Object.ReferenceEquals(Me.PartManPuvodniField, value) <> true) Then
                    Me.PartManPuvodniField = value
                    Me.RaisePropertyChanged("PartManPuvodni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PobytDo() As Date
            Get
                Return Me.PobytDoField
            End Get
            Set
                ' The from/to residence dates are stored independently. Nothing here enforces that
                ' PobytOd precedes PobytDo.
                If (Me.PobytDoField.Equals(value) <> true) Then
                    ' For example, setting PobytOd to 2020-01-01 and then PobytDo to 2019-01-01
                    ' stores both values, and each raises its own event.
                    Me.PobytDoField = value
                    Me.RaisePropertyChanged("PobytDo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PobytOd() As Date
            Get
                Return Me.PobytOdField
            End Get
            Set
                ' Only the ticks are compared. A value with a different Kind but the same ticks
                ' neither raises nor replaces the stored Kind.
                If (Me.PobytOdField.Equals(value) <> true) Then
                    Me.PobytOdField = value
                    Me.RaisePropertyChanged("PobytOd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Pohlavi() As String
            Get
                Return Me.PohlaviField
            End Get
            Set
                ' The comparison is case-sensitive in effect, because any separately built string
                ' passes it. Values differing only in letter case are both stored as sent.
                If (Object.ReferenceEquals(Me.PohlaviField, value) <> true) Then
                    Me.PohlaviField = value
                    Me.RaisePropertyChanged("Pohlavi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Prijmeni() As String
            Get
                Return Me.PrijmeniField
            End Get
            Set
                ' A surname read back from a control is usually a new string instance, so
                ' assigning it raises even when the text did not change.
                If (Object.ReferenceEquals(Me.PrijmeniField, value) <> true) Then
                    Me.PrijmeniField = value
                    Me.RaisePropertyChanged("Prijmeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PrijmeniPuvodni() As AiseoNETStrPuvodni()
            Get
                Return Me.PrijmeniPuvodniField
            End Get
            Set
                ' Replacing this array raises only "PrijmeniPuvodni". JmenoPuvodni and
                ' RodnePrijmeniPuvodni are unaffected.
                If (Object.ReferenceEquals(Me.PrijmeniPuvodniField, value) <> true) Then
                    Me.PrijmeniPuvodniField = value
                    Me.RaisePropertyChanged("PrijmeniPuvodni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ProhlUmr() As String
            Get
                Return Me.ProhlUmrField
            End Get
            Set
                ' ProhlUmr is stored independently of DatumUmrti and the Umr strings. Setting it
                ' changes none of them.
                If (Object.ReferenceEquals(Me.ProhlUmrField, value) <> true) Then
                    Me.ProhlUmrField = value
                    Me.RaisePropertyChanged("ProhlUmr")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodStavKod() As String
            Get
                Return Me.RodStavKodField
            End Get
            Set
                ' Setting the code alone leaves RodStavTxt and RodStavPl as they were. Any of the
                ' three can be out of step after a partial update.
                If (Object.ReferenceEquals(Me.RodStavKodField, value) <> true) Then
                    Me.RodStavKodField = value
                    Me.RaisePropertyChanged("RodStavKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodStavPl() As String
            Get
                Return Me.RodStavPlField
            End Get
            Set
                ' Each RodStav member raises its own notification, so updating all three fires
                ' three separate events in the order they are set.
                If (Object.ReferenceEquals(Me.RodStavPlField, value) <> true) Then
                    Me.RodStavPlField = value
                    Me.RaisePropertyChanged("RodStavPl")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodStavTxt() As String
            Get
                Return Me.RodStavTxtField
            End Get
            Set
                ' The text is not checked against RodStavKod.
                If (Object.ReferenceEquals(Me.RodStavTxtField, value) <> true) Then
                    Me.RodStavTxtField = value
                    Me.RaisePropertyChanged("RodStavTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodneCislo() As String
            Get
                Return Me.RodneCisloField
            End Get
            Set
                ' Digits equal to the stored value but held in a different string instance still
                ' count as a change and raise an event.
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
                ' Changing RodnePrijmeni does not touch Prijmeni, and neither value is derived
                ' from the other.
                If (Object.ReferenceEquals(Me.RodnePrijmeniField, value) <> true) Then
                    Me.RodnePrijmeniField = value
                    Me.RaisePropertyChanged("RodnePrijmeni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property RodnePrijmeniPuvodni() As AiseoNETStrPuvodni()
            Get
                Return Me.RodnePrijmeniPuvodniField
            End Get
            Set
                ' Like the other Puvodni arrays, only assigning a new array reference raises.
                If (Object.ReferenceEquals(Me.RodnePrijmeniPuvodniField, value) <> true) Then
                    Me.RodnePrijmeniPuvodniField = value
                    Me.RaisePropertyChanged("RodnePrijmeniPuvodni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StObcanKod() As String
            Get
                Return Me.StObcanKodField
            End Get
            Set
                ' StObcanKod and StObcanKodCSU are separate strings, and this setter does not
                ' update the CSU variant.
                If (Object.ReferenceEquals(Me.StObcanKodField, value) <> true) Then
                    Me.StObcanKodField = value
                    Me.RaisePropertyChanged("StObcanKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StObcanKodCSU() As String
            Get
                Return Me.StObcanKodCSUField
            End Get
            Set
                ' This is set independently of StObcanKod, and nothing here maps one code to the
                ' other.
                If (Object.ReferenceEquals(Me.StObcanKodCSUField, value) <> true) Then
                    Me.StObcanKodCSUField = value
                    Me.RaisePropertyChanged("StObcanKodCSU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StObcanTxt() As String
            Get
                Return Me.StObcanTxtField
            End Get
            Set
                ' The display text is stored as given and is not derived from either code.
                If (Object.ReferenceEquals(Me.StObcanTxtField, value) <> true) Then
                    Me.StObcanTxtField = value
                    Me.RaisePropertyChanged("StObcanTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' The reference test passes whenever a different instance is assigned, even one
                ' with equal contents, so listeners may be told of a change that alters nothing
                ' visible.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StavOsobyDo() As Date
            Get
                Return Me.StavOsobyDoField
            End Get
            Set
                ' This uses the same tick comparison as the other Date setters. Equal instants
                ' assigned again raise nothing.
                If (Me.StavOsobyDoField.Equals(value) <> true) Then
                    Me.StavOsobyDoField = value
                    Me.RaisePropertyChanged("StavOsobyDo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypPobytuKod() As String
            Get
                Return Me.TypPobytuKodField
            End Get
            Set
                ' Changing the code leaves TypPobytuTxt as it was. Callers that set one should set
                ' the other too.
                If (Object.ReferenceEquals(Me.TypPobytuKodField, value) <> true) Then
                    Me.TypPobytuKodField = value
                    Me.RaisePropertyChanged("TypPobytuKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypPobytuTxt() As String
            Get
                Return Me.TypPobytuTxtField
            End Get
            Set
                ' This text is stored independently of TypPobytuKod.
                If (Object.ReferenceEquals(Me.TypPobytuTxtField, value) <> true) Then
                    Me.TypPobytuTxtField = value
                    Me.RaisePropertyChanged("TypPobytuTxt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrCJ() As String
            Get
                Return Me.UmrCJField
            End Get
            Set
                ' Each Umr string is set on its own. Assigning one leaves the other three and the
                ' Date fields untouched.
                If (Object.ReferenceEquals(Me.UmrCJField, value) <> true) Then
                    Me.UmrCJField = value
                    Me.RaisePropertyChanged("UmrCJ")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrDatNPM() As String
            Get
                Return Me.UmrDatNPMField
            End Get
            Set
                ' Although the name suggests a date, this is a string. Any text is stored, with no
                ' conversion or check.
                If (Object.ReferenceEquals(Me.UmrDatNPMField, value) <> true) Then
                    Me.UmrDatNPMField = value
                    Me.RaisePropertyChanged("UmrDatNPM")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrInterval() As String
            Get
                Return Me.UmrIntervalField
            End Get
            Set
                ' Any text is accepted and stored unparsed.
                If (Object.ReferenceEquals(Me.UmrIntervalField, value) <> true) Then
                    Me.UmrIntervalField = value
                    Me.RaisePropertyChanged("UmrInterval")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property UmrPlatnost() As String
            Get
                Return Me.UmrPlatnostField
            End Get
            Set
                ' A string instance with equal text still counts as a change and raises
                ' "UmrPlatnost".
                If (Object.ReferenceEquals(Me.UmrPlatnostField, value) <> true) Then
                    Me.UmrPlatnostField = value
                    Me.RaisePropertyChanged("UmrPlatnost")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Zpusobilost() As AiseoNETZpusobilost
            Get
                Return Me.ZpusobilostField
            End Get
            Set
                ' This is the last setter, following the same pattern: only a reference change
                ' raises, and the field is set before the event, so handlers read the new object.
                If (Object.ReferenceEquals(Me.ZpusobilostField, value) <> true) Then
                    Me.ZpusobilostField = value
                    Me.RaisePropertyChanged("Zpusobilost")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attach here. With Windows Forms data binding, the binding infrastructure
        ''' subscribes when a control is bound to this object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter above calls this only after an actual change, as judged by its own
        ''' comparison. Each call raises exactly one event for that one property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously on the thread that called the setter, before the setter
            ' returns. When nobody has subscribed, RaiseEvent does nothing. On a freshly
            ' deserialized instance no handler can be attached yet, so setter calls made during
            ' deserialization notify no one.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
