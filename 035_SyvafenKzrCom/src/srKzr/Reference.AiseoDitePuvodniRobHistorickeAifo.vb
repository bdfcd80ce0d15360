' Declares five data contract classes that DataContractSerializer reads from and writes to XML.
' Each class keeps its state in private backing fields and exposes it through Friend properties
' marked DataMember, so the serializer goes through the property accessors in both directions.
' Every data member setter compares the incoming value with the stored one. Only when they differ
' does it store the value and call RaisePropertyChanged, which fires the INotifyPropertyChanged
' event with the property's name. RobHistorickeAifoSeznam wraps an array of RobNetHistorickeAifo
' together with a Status, and AiseoNETDite nests objects of other contract types. Each class also
' keeps an ExtensionDataObject, so XML elements that match no member survive a read-and-write
' round trip.
Option Strict On
Option Explicit On


Namespace srKzr
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETDite", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Bu"& _ 
        "siness"),  _
     System.SerializableAttribute()>  _
    Partial Friend Class AiseoNETDite
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The Name and Namespace strings in the DataContract attribute, not the class name, are
        ''' what must match the incoming XML. Renaming the class leaves serialization unchanged, but
        ''' editing those strings breaks matching. extensionDataField is NonSerialized, so the
        ''' SerializableAttribute formatter path skips it, and the data contract path reaches it
        ''' only through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField on each backing field lets a formatter that honours SerializableAttribute
        ''' read a stream lacking the field without failing. The field then keeps its default, which
        ''' is Nothing for objects and strings.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdresaField As AiseoNETAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoField As System.Guid
        
        ''' <summary>
        ''' Date is a value type, so DatumNarozeni can never be Nothing. An absent element leaves it
        ''' at Date.MinValue rather than marking it as missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumNarozeniField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DorucovaciAdresaField As AiseoNETDorucovaciAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MistoNarozeniField As AiseoNETMistoNarozeniUmrti
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodneCisloField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RodnePrijmeniField As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Adresa is compared by reference. Assigning another AiseoNETAdresa instance with
        ''' identical contents still counts as a change and raises the event. Changing fields inside
        ''' the current instance raises nothing on this object.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Adresa() As AiseoNETAdresa
            Get
                Return Me.AdresaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AdresaField, value) <> true) Then
                    Me.AdresaField = value
                    Me.RaisePropertyChanged("Adresa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Aifo() As System.Guid
            Get
                Return Me.AifoField
            End Get
            Set
                ' Guid.Equals compares by value, so assigning a Guid equal to the stored one does
                ' nothing and no event fires.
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
                ' Date.Equals compares ticks only and ignores Kind. A local and a UTC value with
                ' the same ticks therefore count as equal here, nothing is assigned, and the
                ' stored value keeps its original Kind.
                If (Me.DatumNarozeniField.Equals(value) <> true) Then
                    Me.DatumNarozeniField = value
                    Me.RaisePropertyChanged("DatumNarozeni")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DorucovaciAdresa is a separate object from Adresa with its own event. Either one is
        ''' Nothing after deserialization when its element is absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DorucovaciAdresa() As AiseoNETDorucovaciAdresa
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
        Friend Property Jmeno() As String
            Get
                Return Me.JmenoField
            End Get
            Set
                ' Strings are compared by instance, not by text. Assigning New String("x"c, 1)
                ' over a stored literal "x" raises PropertyChanged although the text is the same.
                ' Assigning the very same instance, or Nothing over Nothing, does nothing.
                If (Object.ReferenceEquals(Me.JmenoField, value) <> true) Then
                    Me.JmenoField = value
                    ' The field is written before the event fires, so a handler that reads Jmeno
                    ' already sees the new value.
                    Me.RaisePropertyChanged("Jmeno")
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
                    Me.MistoNarozeniField = value
                    Me.RaisePropertyChanged("MistoNarozeni")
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
        Friend Property RodneCislo() As String
            Get
                Return Me.RodneCisloField
            End Get
            Set
                ' The setter stores RodneCislo exactly as given, with no trimming or format check,
                ' so any validation of its content is left to callers.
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
        ''' VB's RaiseEvent does nothing when no handler is attached, so no Nothing check is needed.
        ''' Handlers run synchronously on the thread that called the setter, which includes the
        ''' thread doing deserialization.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Listeners receive only this text to tell which property changed, so it must equal the
        ''' property name exactly. A renamed property needs the literal in its setter updated too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNETStrPuvodni", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Bu"& _ 
        "siness"),  _
     System.SerializableAttribute()>  _
    Partial Friend Class AiseoNETStrPuvodni
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' AiseoNETStrPuvodni follows the same pattern with three optional string members. An
        ''' incoming element containing none of them yields an instance whose three properties are
        ''' Nothing.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StrPuvodniField As String
        
        ''' <summary>
        ''' StrPuvodniDo is a String, not a Date, so whatever text arrives is kept unparsed and no
        ''' date conversion happens here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StrPuvodniDoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StrPuvodniStatutField As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without Order makes the serializer write members alphabetically: StrPuvodni,
        ''' StrPuvodniDo, StrPuvodniStatut. Incoming XML must keep that order. An element that
        ''' arrives out of sequence is not bound to its property and ends up in extension data
        ''' instead.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StrPuvodni() As String
            Get
                Return Me.StrPuvodniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StrPuvodniField, value) <> true) Then
                    Me.StrPuvodniField = value
                    Me.RaisePropertyChanged("StrPuvodni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StrPuvodniDo() As String
            Get
                Return Me.StrPuvodniDoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StrPuvodniDoField, value) <> true) Then
                    Me.StrPuvodniDoField = value
                    Me.RaisePropertyChanged("StrPuvodniDo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StrPuvodniStatut() As String
            Get
                Return Me.StrPuvodniStatutField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StrPuvodniStatutField, value) <> true) Then
                    Me.StrPuvodniStatutField = value
                    Me.RaisePropertyChanged("StrPuvodniStatut")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each call allocates a new PropertyChangedEventArgs. It is Protected, so a derived class
        ''' can raise the same event for members it adds.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AiseoNetPartManPuvodni", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Bu"& _ 
        "siness"),  _
     System.SerializableAttribute()>  _
    Partial Friend Class AiseoNetPartManPuvodni
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The contract name here is spelled AiseoNetPartManPuvodni, with lower-case "et", unlike
        ''' the AiseoNET contracts above. Contract names are matched case-sensitively against the
        ''' XML, so that casing must be kept.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' JeManzelstviField is a Boolean, so a missing element leaves it False. Once the XML is
        ''' read, an absent value cannot be told apart from an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JeManzelstviField As Boolean
        
        ''' <summary>
        ''' PartManDo and PartManOd are plain strings, so they are neither parsed as dates nor
        ''' checked against each other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManDoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManOdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManZrusKodField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartManZrusTextField As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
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
                ' Boolean.Equals keeps repeated assignment silent: setting True twice in a row
                ' raises one event, not two.
                If (Me.JeManzelstviField.Equals(value) <> true) Then
                    Me.JeManzelstviField = value
                    Me.RaisePropertyChanged("JeManzelstvi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartManDo() As String
            Get
                Return Me.PartManDoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartManDoField, value) <> true) Then
                    Me.PartManDoField = value
                    Me.RaisePropertyChanged("PartManDo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartManOd() As String
            Get
                Return Me.PartManOdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartManOdField, value) <> true) Then
                    Me.PartManOdField = value
                    Me.RaisePropertyChanged("PartManOd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartManZrusKod() As String
            Get
                Return Me.PartManZrusKodField
            End Get
            Set
                ' PartManZrusKod and PartManZrusText notify separately. Setting both raises two
                ' events, in the order the setters are called.
                If (Object.ReferenceEquals(Me.PartManZrusKodField, value) <> true) Then
                    Me.PartManZrusKodField = value
                    Me.RaisePropertyChanged("PartManZrusKod")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PartManZrusText() As String
            Get
                Return Me.PartManZrusTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PartManZrusTextField, value) <> true) Then
                    Me.PartManZrusTextField = value
                    Me.RaisePropertyChanged("PartManZrusText")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobHistorickeAifoSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Bu"& _ 
        "siness"),  _
     System.SerializableAttribute()>  _
    Partial Friend Class RobHistorickeAifoSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' RobHistorickeAifoSeznam pairs a Status with an array of RobNetHistorickeAifo records.
        ''' Seznam is Nothing when its element is absent and zero-length when the element is present
        ''' but empty, so code that iterates it has to handle both cases.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamField() As RobNetHistorickeAifo
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Seznam() As RobNetHistorickeAifo()
            Get
                Return Me.SeznamField
            End Get
            Set
                ' The array is compared by reference. Writing into Seznam(i) raises no event; only
                ' assigning a different array does. The getter hands out the stored array itself,
                ' so a caller that changes its elements changes this object's state.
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
                ' Status is tested with Object.ReferenceEquals, like the strings and nested
                ' objects. The test tells whether the same object was assigned, not whether two
                ' values hold equal data.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RobNetHistorickeAifo", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Bu"& _ 
        "siness"),  _
     System.SerializableAttribute()>  _
    Partial Friend Class RobNetHistorickeAifo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' RobNetHistorickeAifo mixes Guid, Integer and Date members, which can never be Nothing,
        ''' with a String and a Status, which can. An absent value-type element reads back as the
        ''' type's default, for example 0 for the Integers and Date.MinValue for DatumZmeny.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AifoField As System.Guid
        
        ''' <summary>
        ''' Worked case: on a new instance AisField is 0, so setting Ais = 0 finds Equals true and
        ''' raises nothing. Setting Ais = 5 stores 5 and raises one PropertyChanged carrying "Ais".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AisField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumZmenyField As Date
        
        ''' <summary>
        ''' IdHistorickeAifo and IdRobOsoba get no range or uniqueness check. Duplicate values
        ''' across items of a Seznam array are accepted as they arrive.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdHistorickeAifoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdRobOsobaField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodAgendaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NeplatneAifoField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Status
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Aifo() As System.Guid
            Get
                Return Me.AifoField
            End Get
            Set
                If (Me.AifoField.Equals(value) <> true) Then
                    Me.AifoField = value
                    Me.RaisePropertyChanged("Aifo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Ais() As Integer
            Get
                Return Me.AisField
            End Get
            Set
                If (Me.AisField.Equals(value) <> true) Then
                    Me.AisField = value
                    Me.RaisePropertyChanged("Ais")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumZmeny() As Date
            Get
                Return Me.DatumZmenyField
            End Get
            Set
                If (Me.DatumZmenyField.Equals(value) <> true) Then
                    Me.DatumZmenyField = value
                    Me.RaisePropertyChanged("DatumZmeny")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property IdHistorickeAifo() As Integer
            Get
                Return Me.IdHistorickeAifoField
            End Get
            Set
                If (Me.IdHistorickeAifoField.Equals(value) <> true) Then
                    Me.IdHistorickeAifoField = value
                    Me.RaisePropertyChanged("IdHistorickeAifo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property IdRobOsoba() As Integer
            Get
                Return Me.IdRobOsobaField
            End Get
            Set
                If (Me.IdRobOsobaField.Equals(value) <> true) Then
                    Me.IdRobOsobaField = value
                    Me.RaisePropertyChanged("IdRobOsoba")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodAgenda() As String
            Get
                Return Me.KodAgendaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KodAgendaField, value) <> true) Then
                    Me.KodAgendaField = value
                    Me.RaisePropertyChanged("KodAgenda")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NeplatneAifo() As System.Guid
            Get
                Return Me.NeplatneAifoField
            End Get
            Set
                ' NeplatneAifo is compared and stored independently of Aifo. Nothing here relates
                ' the two, so both may hold the same Guid.
                If (Me.NeplatneAifoField.Equals(value) <> true) Then
                    Me.NeplatneAifoField = value
                    Me.RaisePropertyChanged("NeplatneAifo")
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
        ''' Every setter in this class calls this once per actual change, so a handler receives one
        ''' event per changed property rather than a combined notification.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
