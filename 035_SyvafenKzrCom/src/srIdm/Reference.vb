' Defines the data contracts exchanged with a service through DataContractSerializer, as plain
' property bags with no logic beyond change notification. Each class keeps private backing fields
' behind DataMember properties that the serializer reads and writes by name. Unknown incoming
' elements are kept in ExtensionData so they survive a round trip. Setters raise PropertyChanged
' only when the new value differs: by reference for strings and arrays, and by Equals for value
' types. The classes share no state; ISZRStatus is the only one that refers to another, through
' its RegStatus array.
Namespace srIdm
	
	''' <summary>
	''' The DataContract Name and Namespace, not the class name, decide which XML element this type
	''' matches, so changing either stops incoming data from binding to it. Serializable together
	''' with the OptionalField fields lets the type also pass through the binary formatter.
	''' DebuggerStepThrough keeps the debugger from stepping into the accessors.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="AutorizacniToken", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business"),  _
	 System.SerializableAttribute()>  _
	Friend Class AutorizacniToken
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		''' <summary>
		''' NonSerialized makes the binary formatter skip this field. Only DataContractSerializer
		''' fills it, with elements from the incoming XML that match no DataMember of this class.
		''' </summary>
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		''' <summary>
		''' OptionalField lets a binary stream that lacks this field still deserialize, leaving the
		''' string as Nothing.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private DuvodUcelPristupuField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private KodAgendaField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private KodAplikaceField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private KodCinnostiField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private NazevAgendovaRoleField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private PopisStavuField As String
		
		''' <summary>
		''' An enum field is never Nothing. If the message omits Registr, the field keeps the enum
		''' value whose underlying number is zero.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private RegistrField As enRegistr
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private StavAutorizaceField As enStavAutorizace
		
		''' <summary>
		''' Defaults to 0 when the element is missing, so a missing value and a sent 0 look the same
		''' to callers.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private VycetAtributuField As Integer
		
		''' <summary>
		''' Browsable(false) hides this from property grids. The setter stores without raising
		''' PropertyChanged because it holds serializer bookkeeping, not business data. Keeping it
		''' lets fields from a newer contract be written back unchanged when this object is
		''' serialized again.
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
		''' DataMember without a Name uses the property name as the element name, and without
		''' IsRequired it accepts a missing element. With no Order given, members are written in
		''' ordinal name order, which here matches the declaration order.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property DuvodUcelPristupu() As String
			Get
				Return Me.DuvodUcelPristupuField
			End Get
			Set
				' ReferenceEquals compares identity, not text. A different string instance with
				' the same characters still counts as a change: it is stored and the event fires.
				' Assigning Nothing over Nothing does nothing.
				If (Object.ReferenceEquals(Me.DuvodUcelPristupuField, value) <> true) Then
					Me.DuvodUcelPristupuField = value
					' The string passed must match the property name exactly, or bindings
					' listening for DuvodUcelPristupu will not refresh.
					Me.RaisePropertyChanged("DuvodUcelPristupu")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property KodAgenda() As String
			Get
				Return Me.KodAgendaField
			End Get
			Set
				' Same identity test as DuvodUcelPristupu: only a different string instance or a
				' switch between Nothing and a string counts as a change.
				If (Object.ReferenceEquals(Me.KodAgendaField, value) <> true) Then
					Me.KodAgendaField = value
					Me.RaisePropertyChanged("KodAgenda")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property KodAplikace() As String
			Get
				Return Me.KodAplikaceField
			End Get
			Set
				If (Object.ReferenceEquals(Me.KodAplikaceField, value) <> true) Then
					Me.KodAplikaceField = value
					Me.RaisePropertyChanged("KodAplikace")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property KodCinnosti() As String
			Get
				Return Me.KodCinnostiField
			End Get
			Set
				If (Object.ReferenceEquals(Me.KodCinnostiField, value) <> true) Then
					' The field is assigned before the event is raised, so handlers that read
					' KodCinnosti already see the new value.
					Me.KodCinnostiField = value
					Me.RaisePropertyChanged("KodCinnosti")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property NazevAgendovaRole() As String
			Get
				Return Me.NazevAgendovaRoleField
			End Get
			Set
				If (Object.ReferenceEquals(Me.NazevAgendovaRoleField, value) <> true) Then
					Me.NazevAgendovaRoleField = value
					Me.RaisePropertyChanged("NazevAgendovaRole")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property PopisStavu() As String
			Get
				Return Me.PopisStavuField
			End Get
			Set
				' Identity comparison again; resetting PopisStavu to the very same string instance
				' raises nothing.
				If (Object.ReferenceEquals(Me.PopisStavuField, value) <> true) Then
					Me.PopisStavuField = value
					Me.RaisePropertyChanged("PopisStavu")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property Registr() As enRegistr
			Get
				Return Me.RegistrField
			End Get
			Set
				' Equals on an enum compares its underlying value. Setting the current value again
				' neither stores nor notifies.
				If (Me.RegistrField.Equals(value) <> true) Then
					Me.RegistrField = value
					Me.RaisePropertyChanged("Registr")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property StavAutorizace() As enStavAutorizace
			Get
				Return Me.StavAutorizaceField
			End Get
			Set
				' Same rule for StavAutorizace: the event fires only when the numeric enum value
				' moves, for example from one member to another.
				If (Me.StavAutorizaceField.Equals(value) <> true) Then
					Me.StavAutorizaceField = value
					Me.RaisePropertyChanged("StavAutorizace")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property VycetAtributu() As Integer
			Get
				Return Me.VycetAtributuField
			End Get
			Set
				' Integer Equals is value equality: changing 0 to 5 stores 5 and raises
				' VycetAtributu, while setting 5 again does nothing.
				If (Me.VycetAtributuField.Equals(value) <> true) Then
					Me.VycetAtributuField = value
					Me.RaisePropertyChanged("VycetAtributu")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Handlers receive the instance as sender and only the property name, not the old or new
		''' value. They must read the property to see the change.
		''' </summary>
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		''' <summary>
		''' RaiseEvent does nothing when no handler is attached, so setters also work on objects no
		''' one observes. Handlers run synchronously inside the setter, before it returns.
		''' </summary>
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	''' <summary>
	''' This contract uses a different data contract namespace from AutorizacniToken. Both Name and
	''' Namespace must match what the service sends for ISZRStatus and RegStatus to deserialize.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="ISZRStatus", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector"),  _
	 System.SerializableAttribute()>  _
	Friend Class ISZRStatus
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private PopisStavuField As String
		
		''' <summary>
		''' When the element is absent, this stays Nothing. When the element is present but has no
		''' items, it becomes an empty array, so callers should test for both before looping.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private RegStatusField() As RegStatus
		
		''' <summary>
		''' Defaults to False when StavOK is missing from the message.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private StavOKField As Boolean
		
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
		Friend Property PopisStavu() As String
			Get
				Return Me.PopisStavuField
			End Get
			Set
				If (Object.ReferenceEquals(Me.PopisStavuField, value) <> true) Then
					Me.PopisStavuField = value
					Me.RaisePropertyChanged("PopisStavu")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property RegStatus() As RegStatus()
			Get
				Return Me.RegStatusField
			End Get
			Set
				' Only replacing the whole array raises RegStatus. Changing an element in place or
				' changing a RegStatus inside it keeps the same reference, so no event fires here.
				If (Object.ReferenceEquals(Me.RegStatusField, value) <> true) Then
					Me.RegStatusField = value
					Me.RaisePropertyChanged("RegStatus")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property StavOK() As Boolean
			Get
				Return Me.StavOKField
			End Get
			Set
				' Boolean Equals: flipping False to True raises StavOK, and repeating True does
				' not.
				If (Me.StavOKField.Equals(value) <> true) Then
					Me.StavOKField = value
					Me.RaisePropertyChanged("StavOK")
				End If
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="RegStatus", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector"),  _
	 System.SerializableAttribute()>  _
	Friend Class RegStatus
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private CasVydejeOdpovediField As Date
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private DoplnujiciPopisStavuField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private NazevRozhraniField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private StatusDatField As Boolean
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private VysledekKodField As enVysledekKodType
		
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
		Friend Property CasVydejeOdpovedi() As Date
			Get
				Return Me.CasVydejeOdpovediField
			End Get
			Set
				' DateTime.Equals compares ticks only. A value with the same ticks but a different
				' Kind, such as Utc versus Local, counts as equal: the old value and its Kind are
				' kept and no event fires.
				If (Me.CasVydejeOdpovediField.Equals(value) <> true) Then
					Me.CasVydejeOdpovediField = value
					Me.RaisePropertyChanged("CasVydejeOdpovedi")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property DoplnujiciPopisStavu() As String
			Get
				Return Me.DoplnujiciPopisStavuField
			End Get
			Set
				' Identity comparison: reassigning a copy with identical text still stores it and
				' notifies.
				If (Object.ReferenceEquals(Me.DoplnujiciPopisStavuField, value) <> true) Then
					Me.DoplnujiciPopisStavuField = value
					Me.RaisePropertyChanged("DoplnujiciPopisStavu")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property NazevRozhrani() As String
			Get
				Return Me.NazevRozhraniField
			End Get
			Set
				If (Object.ReferenceEquals(Me.NazevRozhraniField, value) <> true) Then
					Me.NazevRozhraniField = value
					Me.RaisePropertyChanged("NazevRozhrani")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property StatusDat() As Boolean
			Get
				Return Me.StatusDatField
			End Get
			Set
				' StatusDat is a Boolean and defaults to False when the element is missing.
				If (Me.StatusDatField.Equals(value) <> true) Then
					Me.StatusDatField = value
					Me.RaisePropertyChanged("StatusDat")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property VysledekKod() As enVysledekKodType
			Get
				Return Me.VysledekKodField
			End Get
			Set
				' Enum compare by underlying value, as with AutorizacniToken.Registr; an omitted
				' element yields the zero-valued member.
				If (Me.VysledekKodField.Equals(value) <> true) Then
					Me.VysledekKodField = value
					Me.RaisePropertyChanged("VysledekKod")
				End If
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	''' <summary>
	''' Carries three independent strings. Unlike ISZRStatus, it holds no nested contracts, so each
	''' property is notified on its own.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="ServiceInfoStatus", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector"),  _
	 System.SerializableAttribute()>  _
	Friend Class ServiceInfoStatus
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private NazevKomponentyField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private VerzeKomponentyField As String
		
		''' <summary>
		''' All three string fields stay Nothing when the service leaves them out, so callers should
		''' check for Nothing before formatting them.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private VerzeSouboruField As String
		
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
		Friend Property NazevKomponenty() As String
			Get
				Return Me.NazevKomponentyField
			End Get
			Set
				If (Object.ReferenceEquals(Me.NazevKomponentyField, value) <> true) Then
					Me.NazevKomponentyField = value
					Me.RaisePropertyChanged("NazevKomponenty")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property VerzeKomponenty() As String
			Get
				Return Me.VerzeKomponentyField
			End Get
			Set
				If (Object.ReferenceEquals(Me.VerzeKomponentyField, value) <> true) Then
					Me.VerzeKomponentyField = value
					Me.RaisePropertyChanged("VerzeKomponenty")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property VerzeSouboru() As String
			Get
				Return Me.VerzeSouboruField
			End Get
			Set
				' As in the other string setters, a change is detected by reference, not by
				' content.
				If (Object.ReferenceEquals(Me.VerzeSouboruField, value) <> true) Then
					Me.VerzeSouboruField = value
					Me.RaisePropertyChanged("VerzeSouboru")
				End If
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	''' <summary>
	''' Holds two integer identifiers. Both default to 0 when missing, so 0 cannot be told apart
	''' from an absent value.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="Fenix1UzivatelAplikaceRole", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business"),  _
	 System.SerializableAttribute()>  _
	Friend Class Fenix1UzivatelAplikaceRole
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private IdAplikaceField As Integer
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private IdRoleField As Integer
		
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
		Friend Property IdAplikace() As Integer
			Get
				Return Me.IdAplikaceField
			End Get
			Set
				' Value comparison on Integer: setting IdAplikace from 3 to 7 stores 7 and raises
				' the event once.
				If (Me.IdAplikaceField.Equals(value) <> true) Then
					Me.IdAplikaceField = value
					Me.RaisePropertyChanged("IdAplikace")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property IdRole() As Integer
			Get
				Return Me.IdRoleField
			End Get
			Set
				' Same rule for IdRole; the event fires only when the number changes.
				If (Me.IdRoleField.Equals(value) <> true) Then
					Me.IdRoleField = value
					Me.RaisePropertyChanged("IdRole")
				End If
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	''' <summary>
	''' The contract name is matched exactly and case-sensitively against the incoming XML element.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="Fenix1LoginUzivatel", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business"),  _
	 System.SerializableAttribute()>  _
	Friend Class Fenix1LoginUzivatel
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private IdUzivatelField As Integer
		
		''' <summary>
		''' The lowercase initial is part of the wire name. XML names are case-sensitive, so
		''' renaming this field's property to LoginUzivatel would stop the element from binding.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private loginUzivatelField As String
		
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
		Friend Property IdUzivatel() As Integer
			Get
				Return Me.IdUzivatelField
			End Get
			Set
				' Integer comparison: only a different number stores and notifies.
				If (Me.IdUzivatelField.Equals(value) <> true) Then
					Me.IdUzivatelField = value
					Me.RaisePropertyChanged("IdUzivatel")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Because ordering is ordinal and uppercase letters sort before lowercase, IdUzivatel is
		''' written before loginUzivatel in the serialized element.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property loginUzivatel() As String
			Get
				Return Me.loginUzivatelField
			End Get
			Set
				' Identity comparison; an equal-text login from another source still counts as a
				' change.
				If (Object.ReferenceEquals(Me.loginUzivatelField, value) <> true) Then
					Me.loginUzivatelField = value
					Me.RaisePropertyChanged("loginUzivatel")
				End If
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	''' <summary>
	''' A pair of an integer and a string, with the same change-notification pattern as the other
	''' contracts.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="Fenix1AplikaceInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business"),  _
	 System.SerializableAttribute()>  _
	Friend Class Fenix1AplikaceInfo
		Inherits Object
		Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
		
		<System.NonSerializedAttribute()>  _
		Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private IdField As Integer
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private NazevField As String
		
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
		Friend Property Id() As Integer
			Get
				Return Me.IdField
			End Get
			Set
				' Id defaults to 0 when missing. Setting 0 on a fresh instance raises no event
				' because the value does not change.
				If (Me.IdField.Equals(value) <> true) Then
					Me.IdField = value
					Me.RaisePropertyChanged("Id")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Friend Property Nazev() As String
			Get
				Return Me.NazevField
			End Get
			Set
				' Nazev stays Nothing when absent. Any different string instance, even with the
				' same text, triggers the event.
				If (Object.ReferenceEquals(Me.NazevField, value) <> true) Then
					Me.NazevField = value
					Me.RaisePropertyChanged("Nazev")
				End If
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		''' <summary>
		''' Each class declares its own RaisePropertyChanged, since there is no shared base class.
		''' It is Protected, so only this class and its subclasses can raise the event.
		''' </summary>
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
End Namespace
