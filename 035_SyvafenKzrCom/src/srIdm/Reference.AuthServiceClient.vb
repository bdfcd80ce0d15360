' Defines a data contract for one application role and a client proxy for an authentication and
' user-administration service. The proxy inherits ClientBase. Each operation is a single call
' forwarded through the base class's Channel, which is built from the endpoint the constructor
' selected and then reused by later calls. Arrays returned by SeznamRoliAplikace are deserialized
' into Fenix1RoleAplikace objects, whose setters raise PropertyChanged only when a value actually
' changes. The two Autentizace methods return PrihlasovaciToken, the same type that the
' ROB/ROS/RUIAN queries, AutorizaceOpravneni and DejStavSluzebISZR take as input.
Option Strict On
Option Explicit On


Namespace srIdm
    
    ''' <summary>
    ''' Carries one role of an application as exchanged with the service. The contract name and
    ''' namespace must match the service's, or the serializer cannot map incoming elements onto this
    ''' type. Because it is also Serializable, it can go through formatter serialization too. There,
    ''' OptionalField lets a stream that lacks a field still load, leaving that field at its default
    ''' of 0 or Nothing.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Fenix1RoleAplikace", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Class Fenix1RoleAplikace
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements received that this contract does not declare, so that sending the object
        ''' back preserves them. NonSerialized keeps it out of formatter serialization, so it
        ''' survives only data-contract round trips.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdAplikaceField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdRoleField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazevRoleField As String
        
        ''' <summary>
        ''' Read and written by the data contract serializer through IExtensibleDataObject and
        ''' hidden from property grids. Unlike the data members, it raises no PropertyChanged.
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
        ''' DataMember makes the data contract serializer read and write this property even though
        ''' it is Friend. Because of the equality check, assigning 5 over 5 does nothing, while
        ''' assigning 5 over 7 stores the value and raises one PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property IdAplikace() As Integer
            Get
                Return Me.IdAplikaceField
            End Get
            Set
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
                If (Me.IdRoleField.Equals(value) <> true) Then
                    Me.IdRoleField = value
                    Me.RaisePropertyChanged("IdRole")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by reference, not by text. Assigning a different String instance with identical
        ''' characters still stores it and raises PropertyChanged. Assigning the same instance, or
        ''' Nothing over Nothing, does nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Friend Property NazevRole() As String
            Get
                Return Me.NazevRoleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NazevRoleField, value) <> true) Then
                    Me.NazevRoleField = value
                    Me.RaisePropertyChanged("NazevRole")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously on whichever thread runs the setter. During deserialization the
        ''' serializer assigns through the setters, but no handler can be attached to the new object
        ''' yet, so nothing is notified.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so derived contract types can reuse it. RaiseEvent does nothing when no
        ''' handler is attached, so no null check is needed here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Every method passes its arguments unchanged to MyBase.Channel and returns the service's
    ''' result as is. No validation, retry or error mapping is added, so transport and service
    ''' faults surface as exceptions from the channel. The caller owns the proxy's lifetime: close
    ''' it after use, or abort it once it is faulted.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Friend Class AuthServiceClient
        Inherits System.ServiceModel.ClientBase(Of Syvafen.KzrCom.srIdm.IAuthService)
        Implements Syvafen.KzrCom.srIdm.IAuthService
        
        ''' <summary>
        ''' Uses the one client endpoint for IAuthService found in the application configuration.
        ''' ClientBase throws if there is none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the named client endpoint from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named configuration endpoint but replaces its
        ''' address with remoteAddress, given here as a URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Bypasses configuration entirely, so the caller must supply both the binding and the
        ''' address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The three ZjistiPouzitiLokalnihoUloziste calls share one shape: a KodAis and a login
        ''' token go to the service, and its Boolean answer comes back unchanged.
        ''' </summary>
        Public Function ZjistiPouzitiLokalnihoUlozisteROB(ByVal KodAis As Integer, ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.ZjistiPouzitiLokalnihoUlozisteROB
            Return MyBase.Channel.ZjistiPouzitiLokalnihoUlozisteROB(KodAis, prihlasovaciToken)
        End Function
        
        Public Function ZjistiPouzitiLokalnihoUlozisteROS(ByVal KodAis As Integer, ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.ZjistiPouzitiLokalnihoUlozisteROS
            Return MyBase.Channel.ZjistiPouzitiLokalnihoUlozisteROS(KodAis, prihlasovaciToken)
        End Function
        
        Public Function ZjistiPouzitiLokalnihoUlozisteRUIAN(ByVal KodAis As Integer, ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.ZjistiPouzitiLokalnihoUlozisteRUIAN
            Return MyBase.Channel.ZjistiPouzitiLokalnihoUlozisteRUIAN(KodAis, prihlasovaciToken)
        End Function
        
        ''' <summary>
        ''' Sends only the domain, the login and KodAis. The token that comes back is what the
        ''' token-taking operations in this class expect.
        ''' </summary>
        Public Function AutentizacePodleActiveDir(ByVal Domena As String, ByVal DomenovyLogin As String, ByVal KodAis As Integer) As Syvafen.KzrCom.srIdm.PrihlasovaciToken Implements Syvafen.KzrCom.srIdm.IAuthService.AutentizacePodleActiveDir
            Return MyBase.Channel.AutentizacePodleActiveDir(Domena, DomenovyLogin, KodAis)
        End Function
        
        ''' <summary>
        ''' Sends the name and password as ordinary operation parameters over the channel and
        ''' returns the service's token, or an exception if the call faults.
        ''' </summary>
        Public Function AutentizacePodleJmenaHesla(ByVal PrihlasovaciJmeno As String, ByVal PrihlasovaciHeslo As String, ByVal KodAis As Integer) As Syvafen.KzrCom.srIdm.PrihlasovaciToken Implements Syvafen.KzrCom.srIdm.IAuthService.AutentizacePodleJmenaHesla
            Return MyBase.Channel.AutentizacePodleJmenaHesla(PrihlasovaciJmeno, PrihlasovaciHeslo, KodAis)
        End Function
        
        ''' <summary>
        ''' Returns the service's AutorizacniToken for the given login token, register, access type,
        ''' application/agenda/activity codes and stated purpose. Any combination of arguments is
        ''' passed through without being checked.
        ''' </summary>
        Public Function AutorizaceOpravneni(ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken, ByVal registr As Syvafen.KzrCom.srIdm.enRegistr, ByVal typPristupu As Syvafen.KzrCom.srIdm.enTypPristupu, ByVal KodAplikace As String, ByVal KodAgenda As String, ByVal KodCinnosti As String, ByVal DuvodUcelPristupu As String) As Syvafen.KzrCom.srIdm.AutorizacniToken Implements Syvafen.KzrCom.srIdm.IAuthService.AutorizaceOpravneni
            Return MyBase.Channel.AutorizaceOpravneni(prihlasovaciToken, registr, typPristupu, KodAplikace, KodAgenda, KodCinnosti, DuvodUcelPristupu)
        End Function
        
        ''' <summary>
        ''' The JeOpravnen checks take no token, only domain and login. JeOpravnenProAplikaci adds
        ''' an application code to the same three arguments.
        ''' </summary>
        Public Function JeOpravnenProSubsystem(ByVal domena As String, ByVal domenovyLogin As String, ByVal subsytem As String) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.JeOpravnenProSubsystem
            Return MyBase.Channel.JeOpravnenProSubsystem(domena, domenovyLogin, subsytem)
        End Function
        
        Public Function JeOpravnenProAplikaci(ByVal domena As String, ByVal domenovyLogin As String, ByVal subsytem As String, ByVal application As String) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.JeOpravnenProAplikaci
            Return MyBase.Channel.JeOpravnenProAplikaci(domena, domenovyLogin, subsytem, application)
        End Function
        
        Public Function DejStavSluzebISZR(ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken, ByVal kodAgenda As String, ByVal kodCinnost As String) As Syvafen.KzrCom.srIdm.ISZRStatus Implements Syvafen.KzrCom.srIdm.IAuthService.DejStavSluzebISZR
            Return MyBase.Channel.DejStavSluzebISZR(prihlasovaciToken, kodAgenda, kodCinnost)
        End Function
        
        Public Function ServiceInfo() As Syvafen.KzrCom.srIdm.ServiceInfoStatus Implements Syvafen.KzrCom.srIdm.IAuthService.ServiceInfo
            Return MyBase.Channel.ServiceInfo
        End Function
        
        ''' <summary>
        ''' The list-returning operations hand back whatever array the channel deserialized, which
        ''' may be Nothing as well as empty. Callers should test for both.
        ''' </summary>
        Public Function UzivatelAplikaceRole(ByVal idUzivatel As Integer) As Fenix1UzivatelAplikaceRole() Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelAplikaceRole
            Return MyBase.Channel.UzivatelAplikaceRole(idUzivatel)
        End Function
        
        Public Function SeznamUzivatelu() As Fenix1LoginUzivatel() Implements Syvafen.KzrCom.srIdm.IAuthService.SeznamUzivatelu
            Return MyBase.Channel.SeznamUzivatelu
        End Function
        
        Public Function SeznamAplikaci() As Fenix1AplikaceInfo() Implements Syvafen.KzrCom.srIdm.IAuthService.SeznamAplikaci
            Return MyBase.Channel.SeznamAplikaci
        End Function
        
        Public Function SeznamRoliAplikace(ByVal idAplikace As Integer) As Fenix1RoleAplikace() Implements Syvafen.KzrCom.srIdm.IAuthService.SeznamRoliAplikace
            Return MyBase.Channel.SeznamRoliAplikace(idAplikace)
        End Function
        
        Public Function ZapnoutAdAutentizaci(ByVal domena As String) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.ZapnoutAdAutentizaci
            Return MyBase.Channel.ZapnoutAdAutentizaci(domena)
        End Function
        
        ''' <summary>
        ''' kodChyby is ByRef: the channel writes the service's error code back into the caller's
        ''' variable, replacing the value passed in. The Integer returned is the service's result.
        ''' </summary>
        Public Function UzivatelZalozit(ByRef kodChyby As EnFenix1Chyba, ByVal login As String, ByVal heslo As String, ByVal popis As String) As Integer Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelZalozit
            Return MyBase.Channel.UzivatelZalozit(kodChyby, login, heslo, popis)
        End Function
        
        ''' <summary>
        ''' Same pattern as UzivatelZalozit: the error code comes back through the ByRef parameter
        ''' and the Boolean is the service's result. Callers should read both.
        ''' </summary>
        Public Function UzivatelSmazat(ByRef kodChyby As EnFenix1Chyba, ByVal idUzivatel As Integer) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelSmazat
            Return MyBase.Channel.UzivatelSmazat(kodChyby, idUzivatel)
        End Function
        
        Public Function UzivatelPriraditAplikaci(ByRef kodChyby As EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelPriraditAplikaci
            Return MyBase.Channel.UzivatelPriraditAplikaci(kodChyby, idUzivatel, idAplikace)
        End Function
        
        Public Function UzivatelOdebratAplikaci(ByRef kodChyby As EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelOdebratAplikaci
            Return MyBase.Channel.UzivatelOdebratAplikaci(kodChyby, idUzivatel, idAplikace)
        End Function
        
        ''' <summary>
        ''' The assign and remove role calls need the user, application and role ids together. Each
        ''' reports through both kodChyby and the Boolean.
        ''' </summary>
        Public Function UzivatelPriraditAplikacniRoli(ByRef kodChyby As EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer, ByVal idRole As Integer) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelPriraditAplikacniRoli
            Return MyBase.Channel.UzivatelPriraditAplikacniRoli(kodChyby, idUzivatel, idAplikace, idRole)
        End Function
        
        Public Function UzivatelOdebratAplikacniRoli(ByRef kodChyby As EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer, ByVal idRole As Integer) As Boolean Implements Syvafen.KzrCom.srIdm.IAuthService.UzivatelOdebratAplikacniRoli
            Return MyBase.Channel.UzivatelOdebratAplikacniRoli(kodChyby, idUzivatel, idAplikace, idRole)
        End Function
    End Class
End Namespace
