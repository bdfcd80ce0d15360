' Holds a data contract with an authentication state, employee identity and name fields, Boolean
' flags, an integer code and certificate data. The data contract serializer writes each DataMember
' property through its setter. IExtensibleDataObject keeps members this class does not declare, so
' they survive a round trip. Each DataMember setter stores the new value and raises
' PropertyChanged only when it differs from the stored one: reference types are compared by
' identity and value types with Equals.
Namespace srIdm

''' <summary>
''' The contract name and namespace must match the ones the service sends, or the serializer will
''' not map incoming data to this class. Serializable, together with the field attributes, also
''' permits binary serialization.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.Runtime.Serialization.DataContractAttribute(Name:="PrihlasovaciToken", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business"),  _
 Global.System.SerializableAttribute()>  _
Friend Class PrihlasovaciToken
    Implements Global.System.Runtime.Serialization.IExtensibleDataObject, Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' NonSerialized keeps the unknown-member store out of binary serialization. The data contract
    ''' serializer fills it through ExtensionData.
    ''' </summary>
    <Global.System.NonSerializedAttribute()>  _
    Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField lets binary deserialization accept streams that lack this member, leaving the
    ''' field at its default.
    ''' </summary>
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private CertifikatField() As Byte
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private CertifikatHesloCryptedField As String
    
    ''' <summary>
    ''' A missing birth date stays at Date's default value, not Nothing, because Date is a value
    ''' type.
    ''' </summary>
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DatumNarozeniZamestnanceField As Date
    
    ''' <summary>
    ''' This is Nullable, so an absent employee id stays Nothing rather than 0.
    ''' </summary>
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private IdZamestnanecField As Global.System.Nullable(Of Integer)
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private JeAdminField As Boolean
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private JeAiseoField As Boolean
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private JmenoZamestnanceField As String
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private KodAisField As Integer
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private PrijmeniZamestnanceField As String
    
    ''' <summary>
    ''' If this member is absent, the enum keeps its zero value.
    ''' </summary>
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private StavAutentizaceField As enStavAutentizace
    
    ''' <summary>
    ''' Browsable(False) hides the extension store from property grids. The serializer reads and
    ''' writes it here to carry unknown members through a round trip.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Friend properties still serialize, because DataMember works on non-public members.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property Certifikat() As Byte()
        Get
            Return Me.CertifikatField
        End Get
        Set
            ' ReferenceEquals compares array identity. A new array with equal bytes still raises
            ' PropertyChanged, while changing bytes inside the stored array raises nothing.
            If (Object.ReferenceEquals(Me.CertifikatField, value) <> true) Then
                Me.CertifikatField = value
                Me.RaisePropertyChanged("Certifikat")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property CertifikatHesloCrypted() As String
        Get
            Return Me.CertifikatHesloCryptedField
        End Get
        Set
            ' Strings are compared by reference as well, so equal text held in a different string
            ' instance counts as a change.
            If (Object.ReferenceEquals(Me.CertifikatHesloCryptedField, value) <> true) Then
                Me.CertifikatHesloCryptedField = value
                Me.RaisePropertyChanged("CertifikatHesloCrypted")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property DatumNarozeniZamestnance() As Date
        Get
            Return Me.DatumNarozeniZamestnanceField
        End Get
        Set
            If (Me.DatumNarozeniZamestnanceField.Equals(value) <> true) Then
                Me.DatumNarozeniZamestnanceField = value
                Me.RaisePropertyChanged("DatumNarozeniZamestnance")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property IdZamestnanec() As Global.System.Nullable(Of Integer)
        Get
            Return Me.IdZamestnanecField
        End Get
        Set
            ' Nullable Equals treats two Nothing values as equal and otherwise compares the
            ' integers. Going from Nothing to 5 raises the event, but setting 5 over 5 does not.
            If (Me.IdZamestnanecField.Equals(value) <> true) Then
                Me.IdZamestnanecField = value
                Me.RaisePropertyChanged("IdZamestnanec")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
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
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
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
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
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
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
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
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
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
    
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property StavAutentizace() As enStavAutentizace
        Get
            Return Me.StavAutentizaceField
        End Get
        Set
            If (Me.StavAutentizaceField.Equals(value) <> true) Then
                Me.StavAutentizaceField = value
                Me.RaisePropertyChanged("StavAutentizace")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Raised by every DataMember setter after its field is updated, carrying the property's name
    ''' as text.
    ''' </summary>
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' RaiseEvent does nothing when no handler is attached, so setters cost only the comparison
        ' when nobody listens. Names passed in must match the property names for listeners that
        ' look them up.
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
 
End Namespace
