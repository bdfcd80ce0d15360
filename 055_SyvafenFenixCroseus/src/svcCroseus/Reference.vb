' Defines data-contract types whose XML shape is fixed by their DataMember attributes under one
' contract namespace. PrkPredVNContent wraps a required PrkPredVN together with a DATA_SOURCE
' string. PrkPredVN and PrkPredVZ both extend PruvodniDoklad, and that base type can carry a
' DynamickyFormular holding an array of Tabulka. Each root type keeps unrecognised incoming
' elements in ExtensionData so they are written back out on a round trip. Every setter compares
' the old and new values and raises PropertyChanged only when they differ; the derived types reuse
' the base's RaisePropertyChanged. The serializer writes base members before derived ones, and
' within a class it writes members with no Order first, alphabetically, then the rest by ascending
' Order.
Option Strict On
Option Explicit On


Namespace svcCroseus
    
    ''' <summary>
    ''' Envelope type. Both of its members are marked IsRequired, so reading XML that lacks either
    ''' the CONTENT or the DATA_SOURCE element throws instead of leaving the field Nothing. With no
    ''' Order set, the two elements are expected alphabetically: CONTENT, then DATA_SOURCE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.SerializableAttribute(), _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPredVNContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")> _
    Friend Class PrkPredVNContent
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this buffer out of field-based Serializable serialization. Only the
        ''' data contract serializer fills and re-emits it.
        ''' </summary>
        <System.NonSerializedAttribute()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Holds the payload. It is replaced only through the CONTENT setter, which compares
        ''' references rather than contents.
        ''' </summary>
        Private CONTENTField As PrkPredVN
        
        Private DATA_SOURCEField As String
        
        ''' <summary>
        ''' Stores the value with no change notification. The serializer assigns it while reading
        ''' and writes its contents back out while writing, so clearing it drops any unknown
        ''' elements on the next write.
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
        ''' IsRequired checks only that the element is present when reading. It does not stop code
        ''' from assigning Nothing afterwards.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property CONTENT() As PrkPredVN
            Get
                Return Me.CONTENTField
            End Get
            Set
                ' ReferenceEquals makes reassigning the same instance a no-op. Assigning a
                ' different PrkPredVN with identical field values still counts as a change and
                ' raises PropertyChanged.
                If (Object.ReferenceEquals(Me.CONTENTField, value) <> true) Then
                    Me.CONTENTField = value
                    Me.RaisePropertyChanged("CONTENT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required string. A present but empty element reads as an empty string, while a missing
        ''' element makes deserialization fail.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATA_SOURCE() As String
            Get
                Return Me.DATA_SOURCEField
            End Get
            Set
                ' Strings are compared by reference, not by text. A runtime-built "abc" replacing
                ' a literal "abc" therefore raises the event, whereas setting Nothing over Nothing
                ' does not.
                If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                    Me.DATA_SOURCEField = value
                    Me.RaisePropertyChanged("DATA_SOURCE")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners receive the property name as a string literal taken from each setter. Renaming
        ''' a property means updating its literal, or subscribers will match the wrong name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters are safe to call on a
        ''' fresh object, including during deserialization.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Derived from PruvodniDoklad, so all base elements are written first. Next come
    ''' DATUM_VYSTAVENI, SUBJEKT and ZPUSOB_PLATBY, which have no Order and are written
    ''' alphabetically, then UCET_ORGANIZACE (3) through VYPORADANO (9).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.SerializableAttribute(), _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPredVN", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")> _
    Friend Class PrkPredVN
        Inherits PruvodniDoklad
        
        ''' <summary>
        ''' Nullable yet required. The element must appear in the XML, but it may carry a nil value,
        ''' which leaves this field Nothing.
        ''' </summary>
        Private DATUM_VYSTAVENIField As System.Nullable(Of Date)
        
        Private SUBJEKTField As Subjekt
        
        ''' <summary>
        ''' OptionalField lets a Serializable-style stream omit this field without failing. Fields
        ''' without it, such as DATUM_VYSTAVENIField and SUBJEKTField, are expected to be present in
        ''' such a stream.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ZPUSOB_PLATBYField As System.Nullable(Of TypZpusobPlatby)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private UCET_ORGANIZACEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private VARIABILNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KONSTANTNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SPECIFICKY_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private POZNAMKAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DATUM_DODANIField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A plain Boolean starts as False. Because the contract marks it required, incoming XML
        ''' must state it explicitly rather than rely on that default.
        ''' </summary>
        Private VYPORADANOField As Boolean
        
        ''' <summary>
        ''' Required and unordered, so it leads the derived block of elements, written right after
        ''' the base members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATUM_VYSTAVENI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_VYSTAVENIField
            End Get
            Set
                ' Nullable Equals compares values. Nothing vs Nothing is equal, Nothing vs a date
                ' is unequal, and two identical dates are equal, so only the middle case raises
                ' the event.
                If (Me.DATUM_VYSTAVENIField.Equals(value) <> true) Then
                    Me.DATUM_VYSTAVENIField = value
                    Me.RaisePropertyChanged("DATUM_VYSTAVENI")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required nested object. Setting Nothing is allowed here, but the element must exist when
        ''' reading.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property SUBJEKT() As Subjekt
            Get
                Return Me.SUBJEKTField
            End Get
            Set
                ' Compared by reference, so changing a field inside the current Subjekt does not
                ' raise SUBJEKT here.
                If (Object.ReferenceEquals(Me.SUBJEKTField, value) <> true) Then
                    Me.SUBJEKTField = value
                    Me.RaisePropertyChanged("SUBJEKT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Not required. A missing element leaves the field Nothing, and a value-type default is
        ''' never substituted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ZPUSOB_PLATBY() As System.Nullable(Of TypZpusobPlatby)
            Get
                Return Me.ZPUSOB_PLATBYField
            End Get
            Set
                ' Value equality on the nullable structure. Reassigning the same value raises
                ' nothing.
                If (Me.ZPUSOB_PLATBYField.Equals(value) <> true) Then
                    Me.ZPUSOB_PLATBYField = value
                    Me.RaisePropertyChanged("ZPUSOB_PLATBY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 starts this class's numbered block; no member uses 1 or 2 here. Gaps are allowed
        ''' because only the relative order counts.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property UCET_ORGANIZACE() As String
            Get
                Return Me.UCET_ORGANIZACEField
            End Get
            Set
                ' Same reference-comparison rule as the other string setters: equal text held in a
                ' different instance still raises the event.
                If (Object.ReferenceEquals(Me.UCET_ORGANIZACEField, value) <> true) Then
                    Me.UCET_ORGANIZACEField = value
                    Me.RaisePropertyChanged("UCET_ORGANIZACE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Friend Property VARIABILNI_SYMBOL() As String
            Get
                Return Me.VARIABILNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VARIABILNI_SYMBOLField, value) <> true) Then
                    Me.VARIABILNI_SYMBOLField = value
                    Me.RaisePropertyChanged("VARIABILNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property KONSTANTNI_SYMBOL() As String
            Get
                Return Me.KONSTANTNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KONSTANTNI_SYMBOLField, value) <> true) Then
                    Me.KONSTANTNI_SYMBOLField = value
                    Me.RaisePropertyChanged("KONSTANTNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Friend Property SPECIFICKY_SYMBOL() As String
            Get
                Return Me.SPECIFICKY_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SPECIFICKY_SYMBOLField, value) <> true) Then
                    Me.SPECIFICKY_SYMBOLField = value
                    Me.RaisePropertyChanged("SPECIFICKY_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Friend Property POZNAMKA() As String
            Get
                Return Me.POZNAMKAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.POZNAMKAField, value) <> true) Then
                    Me.POZNAMKAField = value
                    Me.RaisePropertyChanged("POZNAMKA")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional nullable date at Order 8. It is independent of DATUM_VYSTAVENI, and neither
        ''' setter checks it against the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Friend Property DATUM_DODANI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_DODANIField
            End Get
            Set
                ' An equal date, including its time part, suppresses the event. A value that
                ' differs only by time still raises it.
                If (Me.DATUM_DODANIField.Equals(value) <> true) Then
                    Me.DATUM_DODANIField = value
                    Me.RaisePropertyChanged("DATUM_DODANI")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Highest Order in the class, so it is the last element of PrkPredVN and also required.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=9)>  _
        Friend Property VYPORADANO() As Boolean
            Get
                Return Me.VYPORADANOField
            End Get
            Set
                ' Boolean.Equals, so assigning False over False does not notify.
                If (Me.VYPORADANOField.Equals(value) <> true) Then
                    Me.VYPORADANOField = value
                    Me.RaisePropertyChanged("VYPORADANO")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' KnownType lets a member declared as PruvodniDoklad be read or written as any of the four
    ''' listed derived types, identified in the XML by a type attribute. A subtype absent from this
    ''' list fails unless it is made known to the serializer another way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.SerializableAttribute(), _
     System.Runtime.Serialization.DataContractAttribute(Name:="PruvodniDoklad", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4"), _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(PrkPredVZ)), _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(PrkPoVZ)), _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(PrkPoVN)), _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(PrkPredVN))> _
    Friend Class PruvodniDoklad
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of field-based serialization for the same reason as in the wrapper type. It is
        ''' used only by the data contract serializer.
        ''' </summary>
        <System.NonSerializedAttribute()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional Integer. A missing element leaves it 0, so a zero read from XML cannot be told
        ''' apart from an absent one.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DOKLAD_IDField As Integer
        
        Private NAZEV_PRUVODNIHO_DOKLADUField As String
        
        Private EXTERNI_IDENTIFIKATORField As String
        
        ''' <summary>
        ''' Optional array. Absence leaves Nothing, while an empty element yields an empty array, so
        ''' callers should handle both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SOUVISEJICI_DOKLADYField() As String
        
        Private ORGANIZACNI_JEDNOTKA_EIDField As String
        
        Private ZALOZIL_EIDField As String
        
        Private ZADAVATEL_EIDField As String
        
        Private TYP_DOKUMENTU_EIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private POPISField As String
        
        ''' <summary>
        ''' Required but nullable. The element must be present, yet a nil value leaves this field
        ''' Nothing.
        ''' </summary>
        Private CASTKA_S_DPHField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CASTKA_V_CIZI_MENEField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KOD_MENYField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CASTKA_K_UHRADEField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KOD_MENY_K_UHRADEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private PRILOHYField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DYNAMICKY_FORMULARField As DynamickyFormular
        
        ''' <summary>
        ''' Round-trip buffer for the base type and every subtype, since derived classes do not
        ''' declare their own.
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
        ''' Having no Order, DOKLAD_ID and NAZEV_PRUVODNIHO_DOKLADU are written first,
        ''' alphabetically, ahead of EXTERNI_IDENTIFIKATOR at Order 2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DOKLAD_ID() As Integer
            Get
                Return Me.DOKLAD_IDField
            End Get
            Set
                ' Integer equality. Setting 5 over 5 raises nothing, and setting 0 over 5 raises
                ' DOKLAD_ID.
                If (Me.DOKLAD_IDField.Equals(value) <> true) Then
                    Me.DOKLAD_IDField = value
                    Me.RaisePropertyChanged("DOKLAD_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required and unordered, so it is the second element written for every PruvodniDoklad.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property NAZEV_PRUVODNIHO_DOKLADU() As String
            Get
                Return Me.NAZEV_PRUVODNIHO_DOKLADUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NAZEV_PRUVODNIHO_DOKLADUField, value) <> true) Then
                    Me.NAZEV_PRUVODNIHO_DOKLADUField = value
                    Me.RaisePropertyChanged("NAZEV_PRUVODNIHO_DOKLADU")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 is the lowest number in the base class, placing this third: DOKLAD_ID,
        ''' NAZEV_PRUVODNIHO_DOKLADU, EXTERNI_IDENTIFIKATOR, SOUVISEJICI_DOKLADY, and so on up to
        ''' DYNAMICKY_FORMULAR.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Friend Property EXTERNI_IDENTIFIKATOR() As String
            Get
                Return Me.EXTERNI_IDENTIFIKATORField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EXTERNI_IDENTIFIKATORField, value) <> true) Then
                    Me.EXTERNI_IDENTIFIKATORField = value
                    Me.RaisePropertyChanged("EXTERNI_IDENTIFIKATOR")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Array member. Callers get the same array the object holds, so editing it changes this
        ''' object's contents.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property SOUVISEJICI_DOKLADY() As String()
            Get
                Return Me.SOUVISEJICI_DOKLADYField
            End Get
            Set
                ' Reference comparison on the array. Editing an element in place raises no event;
                ' only assigning a different array does.
                If (Object.ReferenceEquals(Me.SOUVISEJICI_DOKLADYField, value) <> true) Then
                    Me.SOUVISEJICI_DOKLADYField = value
                    Me.RaisePropertyChanged("SOUVISEJICI_DOKLADY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required string identifiers from Order 4 to 7 follow. Each must be present as an element
        ''' when reading.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Friend Property ORGANIZACNI_JEDNOTKA_EID() As String
            Get
                Return Me.ORGANIZACNI_JEDNOTKA_EIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ORGANIZACNI_JEDNOTKA_EIDField, value) <> true) Then
                    Me.ORGANIZACNI_JEDNOTKA_EIDField = value
                    Me.RaisePropertyChanged("ORGANIZACNI_JEDNOTKA_EID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=5)>  _
        Friend Property ZALOZIL_EID() As String
            Get
                Return Me.ZALOZIL_EIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZALOZIL_EIDField, value) <> true) Then
                    Me.ZALOZIL_EIDField = value
                    Me.RaisePropertyChanged("ZALOZIL_EID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
        Friend Property ZADAVATEL_EID() As String
            Get
                Return Me.ZADAVATEL_EIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZADAVATEL_EIDField, value) <> true) Then
                    Me.ZADAVATEL_EIDField = value
                    Me.RaisePropertyChanged("ZADAVATEL_EID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=7)>  _
        Friend Property TYP_DOKUMENTU_EID() As String
            Get
                Return Me.TYP_DOKUMENTU_EIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TYP_DOKUMENTU_EIDField, value) <> true) Then
                    Me.TYP_DOKUMENTU_EIDField = value
                    Me.RaisePropertyChanged("TYP_DOKUMENTU_EID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Friend Property POPIS() As String
            Get
                Return Me.POPISField
            End Get
            Set
                If (Object.ReferenceEquals(Me.POPISField, value) <> true) Then
                    Me.POPISField = value
                    Me.RaisePropertyChanged("POPIS")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required nullable decimal at Order 9. A nil value in the XML is accepted and stored as
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=9)>  _
        Friend Property CASTKA_S_DPH() As System.Nullable(Of Decimal)
            Get
                Return Me.CASTKA_S_DPHField
            End Get
            Set
                ' Decimal equality ignores scale. Setting 10.00 over 10.0 is treated as equal, so
                ' no event fires even though the stored scale stays 10.0.
                If (Me.CASTKA_S_DPHField.Equals(value) <> true) Then
                    Me.CASTKA_S_DPHField = value
                    Me.RaisePropertyChanged("CASTKA_S_DPH")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional. It is not linked by any code here to KOD_MENY; each is set and compared on its
        ''' own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Friend Property CASTKA_V_CIZI_MENE() As System.Nullable(Of Decimal)
            Get
                Return Me.CASTKA_V_CIZI_MENEField
            End Get
            Set
                If (Me.CASTKA_V_CIZI_MENEField.Equals(value) <> true) Then
                    Me.CASTKA_V_CIZI_MENEField = value
                    Me.RaisePropertyChanged("CASTKA_V_CIZI_MENE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Friend Property KOD_MENY() As String
            Get
                Return Me.KOD_MENYField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KOD_MENYField, value) <> true) Then
                    Me.KOD_MENYField = value
                    Me.RaisePropertyChanged("KOD_MENY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional nullable decimal, compared by value exactly as CASTKA_S_DPH is.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Friend Property CASTKA_K_UHRADE() As System.Nullable(Of Decimal)
            Get
                Return Me.CASTKA_K_UHRADEField
            End Get
            Set
                If (Me.CASTKA_K_UHRADEField.Equals(value) <> true) Then
                    Me.CASTKA_K_UHRADEField = value
                    Me.RaisePropertyChanged("CASTKA_K_UHRADE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Friend Property KOD_MENY_K_UHRADE() As String
            Get
                Return Me.KOD_MENY_K_UHRADEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KOD_MENY_K_UHRADEField, value) <> true) Then
                    Me.KOD_MENY_K_UHRADEField = value
                    Me.RaisePropertyChanged("KOD_MENY_K_UHRADE")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional array with the same aliasing and reference-comparison rules as
        ''' SOUVISEJICI_DOKLADY.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Friend Property PRILOHY() As String()
            Get
                Return Me.PRILOHYField
            End Get
            Set
                ' Replacing the array raises PRILOHY, but appending to or editing the current
                ' array does not.
                If (Object.ReferenceEquals(Me.PRILOHYField, value) <> true) Then
                    Me.PRILOHYField = value
                    Me.RaisePropertyChanged("PRILOHY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Last base element at Order 15. It is optional, so a missing element leaves it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Friend Property DYNAMICKY_FORMULAR() As DynamickyFormular
            Get
                Return Me.DYNAMICKY_FORMULARField
            End Get
            Set
                ' Reference comparison. Changes made inside the existing DynamickyFormular do not
                ' surface here.
                If (Object.ReferenceEquals(Me.DYNAMICKY_FORMULARField, value) <> true) Then
                    Me.DYNAMICKY_FORMULARField = value
                    Me.RaisePropertyChanged("DYNAMICKY_FORMULAR")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The single event for the base and both derived types. They declare no event of their own
        ''' and route through this one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so the subclass setters can raise notifications through this one event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds only an optional Tabulka array. Unknown elements are kept in its own ExtensionData
    ''' rather than in the parent's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.SerializableAttribute(), _
     System.Runtime.Serialization.DataContractAttribute(Name:="DynamickyFormular", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")> _
    Friend Class DynamickyFormular
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField allows Serializable-style streams that lack this field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private TABULKYField() As Tabulka
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Order and no IsRequired. A missing element leaves Nothing, while an empty element
        ''' gives a zero-length array.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TABULKY() As Tabulka()
            Get
                Return Me.TABULKYField
            End Get
            Set
                ' Assigning a new array notifies, but changing a Tabulka inside the array does
                ' not.
                If (Object.ReferenceEquals(Me.TABULKYField, value) <> true) Then
                    Me.TABULKYField = value
                    Me.RaisePropertyChanged("TABULKY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from PruvodniDoklad's event. Listeners on a parent object do not hear changes
        ''' made here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Second derived type. After the base elements it writes DATUM_VYSTAVENI and ZPUSOB_PLATBY,
    ''' which are unordered, then UCET_SUBJEKTU (2) through POZNAMKA (12).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.SerializableAttribute(), _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrkPredVZ", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")> _
    Friend Class PrkPredVZ
        Inherits PruvodniDoklad
        
        ''' <summary>
        ''' Required nullable date: the element must be present, but nil is accepted.
        ''' </summary>
        Private DATUM_VYSTAVENIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ZPUSOB_PLATBYField As System.Nullable(Of TypZpusobPlatby)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private UCET_SUBJEKTUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private VARIABILNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KONSTANTNI_SYMBOLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SPECIFICKY_SYMBOLField As String
        
        ''' <summary>
        ''' Not OptionalField, and required in the contract at Order 6, so readers must find it in
        ''' both serialization styles.
        ''' </summary>
        Private TYP_PRISLIBUField As TypPrislibu
        
        Private SUBJEKTField As Subjekt
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DATUM_DODANIField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DATUM_ODField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DATUM_DOField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DOPRAVAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private POZNAMKAField As String
        
        ''' <summary>
        ''' Required but unordered, so it is written right after the base block. Alphabetically it
        ''' precedes ZPUSOB_PLATBY.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Friend Property DATUM_VYSTAVENI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_VYSTAVENIField
            End Get
            Set
                ' Value comparison on the nullable date, so an identical date raises nothing.
                If (Me.DATUM_VYSTAVENIField.Equals(value) <> true) Then
                    Me.DATUM_VYSTAVENIField = value
                    Me.RaisePropertyChanged("DATUM_VYSTAVENI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property ZPUSOB_PLATBY() As System.Nullable(Of TypZpusobPlatby)
            Get
                Return Me.ZPUSOB_PLATBYField
            End Get
            Set
                If (Me.ZPUSOB_PLATBYField.Equals(value) <> true) Then
                    Me.ZPUSOB_PLATBYField = value
                    Me.RaisePropertyChanged("ZPUSOB_PLATBY")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order numbers are scoped to this class. Order 2 here does not interact with the base
        ''' class's Order 2 or with PrkPredVN's numbering.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Friend Property UCET_SUBJEKTU() As String
            Get
                Return Me.UCET_SUBJEKTUField
            End Get
            Set
                ' Reference comparison; equal text held in a new instance still notifies.
                If (Object.ReferenceEquals(Me.UCET_SUBJEKTUField, value) <> true) Then
                    Me.UCET_SUBJEKTUField = value
                    Me.RaisePropertyChanged("UCET_SUBJEKTU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Friend Property VARIABILNI_SYMBOL() As String
            Get
                Return Me.VARIABILNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VARIABILNI_SYMBOLField, value) <> true) Then
                    Me.VARIABILNI_SYMBOLField = value
                    Me.RaisePropertyChanged("VARIABILNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Friend Property KONSTANTNI_SYMBOL() As String
            Get
                Return Me.KONSTANTNI_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KONSTANTNI_SYMBOLField, value) <> true) Then
                    Me.KONSTANTNI_SYMBOLField = value
                    Me.RaisePropertyChanged("KONSTANTNI_SYMBOL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Friend Property SPECIFICKY_SYMBOL() As String
            Get
                Return Me.SPECIFICKY_SYMBOLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SPECIFICKY_SYMBOLField, value) <> true) Then
                    Me.SPECIFICKY_SYMBOLField = value
                    Me.RaisePropertyChanged("SPECIFICKY_SYMBOL")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required at Order 6. Deserialization fails when this element is missing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
        Friend Property TYP_PRISLIBU() As TypPrislibu
            Get
                Return Me.TYP_PRISLIBUField
            End Get
            Set
                ' Compared with Equals, so reassigning an equal value is silent.
                If (Me.TYP_PRISLIBUField.Equals(value) <> true) Then
                    Me.TYP_PRISLIBUField = value
                    Me.RaisePropertyChanged("TYP_PRISLIBU")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required at Order 7 here, whereas in PrkPredVN SUBJEKT has no Order. The element
        ''' therefore sits in a different position in each type's XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=7)>  _
        Friend Property SUBJEKT() As Subjekt
            Get
                Return Me.SUBJEKTField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SUBJEKTField, value) <> true) Then
                    Me.SUBJEKTField = value
                    Me.RaisePropertyChanged("SUBJEKT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Friend Property DATUM_DODANI() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_DODANIField
            End Get
            Set
                If (Me.DATUM_DODANIField.Equals(value) <> true) Then
                    Me.DATUM_DODANIField = value
                    Me.RaisePropertyChanged("DATUM_DODANI")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DATUM_OD and DATUM_DO are independent optional dates. No setter compares them, so any
        ''' pair of values is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Friend Property DATUM_OD() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_ODField
            End Get
            Set
                If (Me.DATUM_ODField.Equals(value) <> true) Then
                    Me.DATUM_ODField = value
                    Me.RaisePropertyChanged("DATUM_OD")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10, written immediately after DATUM_OD.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Friend Property DATUM_DO() As System.Nullable(Of Date)
            Get
                Return Me.DATUM_DOField
            End Get
            Set
                If (Me.DATUM_DOField.Equals(value) <> true) Then
                    Me.DATUM_DOField = value
                    Me.RaisePropertyChanged("DATUM_DO")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional string at Order 11. A missing element leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Friend Property DOPRAVA() As String
            Get
                Return Me.DOPRAVAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DOPRAVAField, value) <> true) Then
                    Me.DOPRAVAField = value
                    Me.RaisePropertyChanged("DOPRAVA")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 12 is the highest in the class, so POZNAMKA is the last element of PrkPredVZ.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Friend Property POZNAMKA() As String
            Get
                Return Me.POZNAMKAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.POZNAMKAField, value) <> true) Then
                    Me.POZNAMKAField = value
                    Me.RaisePropertyChanged("POZNAMKA")
                End If
            End Set
        End Property
    End Class
    
End Namespace
