' Defines data contracts exchanged with a service: a login token, an address search filter with a
' subtype that only changes the contract name, and an address list result. Each class keeps a
' NonSerialized ExtensionData bag so that unknown incoming elements survive a round trip. Each
' DataMember setter stores a value and raises PropertyChanged only when it differs from the
' current one. Value-typed and Nullable members are compared with Equals and reference-typed ones
' with ReferenceEquals, which decides when notifications fire. KnownType attributes let the
' serializer accept the listed subtypes wherever the base type is declared.
Option Strict On
Option Explicit On


Namespace srKzr
    
    ''' <summary>
    ''' Carries the result of a login. Its contract name and namespace must match the sending
    ''' service's, or the serializer cannot map the elements onto this type. OptionalField on each
    ''' field lets formatter-serialized streams missing that field still load.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PrihlasovaciToken", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Class PrihlasovaciToken
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CertifikatField() As Byte
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CertifikatHesloCryptedField As String
        
        ''' <summary>
        ''' A plain Date, not Nullable. When the service omits it, it stays at Date's default value
        ''' rather than Nothing, so a missing value looks the same as that default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumNarozeniZamestnanceField As Date
        
        ''' <summary>
        ''' Nothing when no value was sent. Nullable Equals treats Nothing and Nothing as equal but
        ''' Nothing and 0 as different.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdZamestnanecField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JeAdminField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JeAiseoField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JmenoZamestnanceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodAisField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrijmeniZamestnanceField As String
        
        ''' <summary>
        ''' An enum field, so when absent it holds the enum's zero value and not any member chosen
        ''' by the service.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StavAutentizaceField As enStavAutentizace
        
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
        ''' The getter returns the stored array itself, not a copy. Changing its bytes alters the
        ''' token without any PropertyChanged; only assigning a different array instance is noticed
        ''' by the reference check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Certifikat() As Byte()
            Get
                Return Me.CertifikatField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CertifikatField, value) <> true) Then
                    Me.CertifikatField = value
                    Me.RaisePropertyChanged("Certifikat")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CertifikatHesloCrypted() As String
            Get
                Return Me.CertifikatHesloCryptedField
            End Get
            Set
                ' A reference check, so an equal string held in a new instance still counts as a
                ' change and notifies.
                If (Object.ReferenceEquals(Me.CertifikatHesloCryptedField, value) <> true) Then
                    Me.CertifikatHesloCryptedField = value
                    Me.RaisePropertyChanged("CertifikatHesloCrypted")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property DatumNarozeniZamestnance() As Date
            Get
                Return Me.DatumNarozeniZamestnanceField
            End Get
            Set
                ' Date Equals compares ticks, so two values that differ only in time of day count
                ' as a change.
                If (Me.DatumNarozeniZamestnanceField.Equals(value) <> true) Then
                    Me.DatumNarozeniZamestnanceField = value
                    Me.RaisePropertyChanged("DatumNarozeniZamestnance")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property IdZamestnanec() As System.Nullable(Of Integer)
            Get
                Return Me.IdZamestnanecField
            End Get
            Set
                ' Traced: Nothing to 42 stores and raises; 42 to 42 does nothing; 42 to Nothing
                ' stores Nothing and raises again.
                If (Me.IdZamestnanecField.Equals(value) <> true) Then
                    Me.IdZamestnanecField = value
                    Me.RaisePropertyChanged("IdZamestnanec")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Booleans default to False when not sent. Assigning the same flag again raises no event.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JeAdmin() As Boolean
            Get
                Return Me.JeAdminField
            End Get
            Set
                If (Me.JeAdminField.Equals(value) <> true) Then
                    Me.JeAdminField = value
                    Me.RaisePropertyChanged("JeAdmin")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JeAiseo() As Boolean
            Get
                Return Me.JeAiseoField
            End Get
            Set
                If (Me.JeAiseoField.Equals(value) <> true) Then
                    Me.JeAiseoField = value
                    Me.RaisePropertyChanged("JeAiseo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property JmenoZamestnance() As String
            Get
                Return Me.JmenoZamestnanceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JmenoZamestnanceField, value) <> true) Then
                    Me.JmenoZamestnanceField = value
                    Me.RaisePropertyChanged("JmenoZamestnance")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' An Integer that defaults to 0 when not sent, so 0 cannot be told apart from an omitted
        ''' value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodAis() As Integer
            Get
                Return Me.KodAisField
            End Get
            Set
                If (Me.KodAisField.Equals(value) <> true) Then
                    Me.KodAisField = value
                    Me.RaisePropertyChanged("KodAis")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property PrijmeniZamestnance() As String
            Get
                Return Me.PrijmeniZamestnanceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PrijmeniZamestnanceField, value) <> true) Then
                    Me.PrijmeniZamestnanceField = value
                    Me.RaisePropertyChanged("PrijmeniZamestnance")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property StavAutentizace() As enStavAutentizace
            Get
                Return Me.StavAutentizaceField
            End Get
            Set
                ' Equals on the enum compares type and underlying value, so only an actual state
                ' change notifies.
                If (Me.StavAutentizaceField.Equals(value) <> true) Then
                    Me.StavAutentizaceField = value
                    Me.RaisePropertyChanged("StavAutentizace")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so derived types can reuse it. With no handler attached, RaiseEvent does
        ''' nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Address search criteria in which every member is optional. Strings and Nullable numbers stay
    ''' Nothing when unset, which keeps an unset criterion distinct from 0 or an empty string.
    ''' KnownType allows a RuianNetAdresaFiltr instance to be sent or received wherever this base
    ''' type is declared; without it, the serializer would reject that subtype.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RnAdresniMistoFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetAdresaFiltr))>  _
    Friend Class RnAdresniMistoFiltr
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CastObceField As String
        
        ''' <summary>
        ''' Nullable, so Nothing leaves the value out, while 0 is sent as an actual 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloDomovniField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Short, not Integer, so values above 32767 cannot be held. Under Option Strict On,
        ''' assigning from an Integer needs an explicit conversion such as CShort.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloOrientacniField As System.Nullable(Of Short)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CisloOrientacniPismenoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KodStavebniObjektField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MOMCNazevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PSCField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A Nullable enum: Nothing means no type is given, which is distinct from the enum's zero
        ''' value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypCislaDomovnihoField As System.Nullable(Of EnTypCislaDomovniho)
        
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
        Friend Property CastObce() As String
            Get
                Return Me.CastObceField
            End Get
            Set
                ' A reference check: setting CastObce to a new String with the same text still
                ' raises PropertyChanged, while setting the same instance again does not.
                If (Object.ReferenceEquals(Me.CastObceField, value) <> true) Then
                    Me.CastObceField = value
                    Me.RaisePropertyChanged("CastObce")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisloDomovni() As System.Nullable(Of Integer)
            Get
                Return Me.CisloDomovniField
            End Get
            Set
                ' Traced: Nothing to 12 stores and raises; 12 to 12 does nothing; 12 to Nothing
                ' raises again.
                If (Me.CisloDomovniField.Equals(value) <> true) Then
                    Me.CisloDomovniField = value
                    Me.RaisePropertyChanged("CisloDomovni")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property CisloOrientacni() As System.Nullable(Of Short)
            Get
                Return Me.CisloOrientacniField
            End Get
            Set
                ' Nullable(Of Short) Equals compares HasValue first and then the values, so
                ' Nothing to 0 counts as a change.
                If (Me.CisloOrientacniField.Equals(value) <> true) Then
                    Me.CisloOrientacniField = value
                    Me.RaisePropertyChanged("CisloOrientacni")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property KodStavebniObjekt() As System.Nullable(Of Integer)
            Get
                Return Me.KodStavebniObjektField
            End Get
            Set
                If (Me.KodStavebniObjektField.Equals(value) <> true) Then
                    Me.KodStavebniObjektField = value
                    Me.RaisePropertyChanged("KodStavebniObjekt")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property TypCislaDomovniho() As System.Nullable(Of EnTypCislaDomovniho)
            Get
                Return Me.TypCislaDomovnihoField
            End Get
            Set
                ' Nothing to a value, or one enum value to another, raises PropertyChanged.
                ' Assigning the current value again does nothing.
                If (Me.TypCislaDomovnihoField.Equals(value) <> true) Then
                    Me.TypCislaDomovnihoField = value
                    Me.RaisePropertyChanged("TypCislaDomovniho")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Ulice() As String
            Get
                Return Me.UliceField
            End Get
            Set
                ' Like the other string criteria, change detection is by instance, not by content.
                If (Object.ReferenceEquals(Me.UliceField, value) <> true) Then
                    Me.UliceField = value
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
    ''' Adds no members and differs from RnAdresniMistoFiltr only in contract name and namespace.
    ''' The same filter properties therefore travel under the connector's contract, with the base's
    ''' ExtensionData, setters and RaisePropertyChanged inherited unchanged.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetAdresaFiltr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")>  _
    Friend Class RuianNetAdresaFiltr
        Inherits Syvafen.KzrCom.srKzr.RnAdresniMistoFiltr
    End Class
    
    ''' <summary>
    ''' Result of an address query: an array of addresses, a Status object and a nullable date.
    ''' KnownType lets a RuianNetAdresaSeznamAktual arrive where this type is declared, so a
    ''' received object may be that subtype and can be tested with TypeOf.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RuianNetAdresaSeznam", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(RuianNetAdresaSeznamAktual))>  _
    Friend Class RuianNetAdresaSeznam
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing when the service sends no date. A non-Nothing value is compared with Equals in
        ''' the setter.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumAktualVoField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' May be Nothing rather than an empty array if the service sends no list, so callers
        ''' should check before indexing or looping.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeznamAdresField() As Syvafen.KzrCom.srKzr.RuianNetAdresa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Syvafen.KzrCom.srKzr.Status
        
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
        Friend Property DatumAktualVo() As System.Nullable(Of Date)
            Get
                Return Me.DatumAktualVoField
            End Get
            Set
                If (Me.DatumAktualVoField.Equals(value) <> true) Then
                    Me.DatumAktualVoField = value
                    Me.RaisePropertyChanged("DatumAktualVo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property SeznamAdres() As Syvafen.KzrCom.srKzr.RuianNetAdresa()
            Get
                Return Me.SeznamAdresField
            End Get
            Set
                ' Replacing elements inside the existing array notifies nothing; only assigning a
                ' different array instance does.
                If (Object.ReferenceEquals(Me.SeznamAdresField, value) <> true) Then
                    Me.SeznamAdresField = value
                    Me.RaisePropertyChanged("SeznamAdres")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property Status() As Syvafen.KzrCom.srKzr.Status
            Get
                Return Me.StatusField
            End Get
            Set
                ' Changes made inside the current Status object raise nothing here; only assigning
                ' a different instance notifies.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously from the setters on the assigning thread. Handlers attached to this
        ''' result object see later replacements of SeznamAdres, Status or DatumAktualVo.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived type can raise the same event for its own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
