Imports Noris.Clients.ServiceGate
Imports Syvafen.Fenix.SpolecneKlient


''' <summary>
''' Nastavení pro připojení k HEG podnikovému informačnímu systému
''' </summary>
Public Class HegConnection
    Private _AppServer As String = ""
    ''' <summary>
    ''' URL AppServeru
    ''' </summary>
    Public Property AppServer() As String
        Get
            Return _AppServer
        End Get
        Set(ByVal Value As String)
            _AppServer = Value
        End Set
    End Property

    Private _Login As String = ""
    ''' <summary>
    ''' Login pro přihlášení
    ''' </summary>
    Public Property Login() As String
        Get
            Return _Login
        End Get
        Set(ByVal Value As String)
            _Login = Value
        End Set
    End Property

    Private _DbProfil As String = ""
    ''' <summary>
    ''' ID databásového profilu
    ''' </summary>
    Public Property DbProfil() As String
        Get
            Return _DbProfil
        End Get
        Set(ByVal Value As String)
            _DbProfil = Value
        End Set
    End Property

    Private _Password As String = ""
    ''' <summary>
    ''' Nešifrované heslo pro přihlášení do HEG
    ''' </summary>
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    Private _LogonInfo As LogOnInfo = Nothing
    ''' <summary>
    ''' Informace pro přihlašování k HEG
    ''' </summary>
    Public ReadOnly Property LogonInfo() As LogOnInfo
        Get
            Return _LogonInfo
        End Get
    End Property

    Private _SGC As ServiceGateConnector
    ''' <summary>
    ''' Aktuální instance připojení k HEG
    ''' </summary>
    Public ReadOnly Property SGC() As ServiceGateConnector
        Get
            Return _SGC
        End Get
    End Property

    Private _UseGreen As Boolean = False
    ''' <summary>
    ''' Určuje, zda se má použít jako podnikový informační systém HEG
    ''' </summary>
    Public Property UseGreen() As Boolean
        Get
            Return _UseGreen
        End Get
        Set(ByVal Value As Boolean)
            _UseGreen = Value
        End Set
    End Property

    ''' <summary>
    ''' Načte uložené nastavení z FX
    ''' </summary>
    Public Function LoadSavedSettings(ByVal conStrFx As String) As Boolean
        Me.AppServer = SauUzivNastaveni.GetGlobal(conStrFx, Connector.KEY_HEG_APP_SERVER, "")
        Me.Login = SauUzivNastaveni.GetGlobal(conStrFx, Connector.KEY_HEG_LOGIN, "")
        ' The password is stored encrypted and is decrypted here. It must stay paired with the
        ' EncryptData call in SaveSettings. Trim strips surrounding whitespace from the stored
        ' value before decrypting.
        Me.Password = Sifrator.DecryptData(Trim(SauUzivNastaveni.GetGlobal(conStrFx, Connector.KEY_HEG_PWD, "")))
        Me.DbProfil = SauUzivNastaveni.GetGlobal(conStrFx, Connector.KEY_HEG_DB_PROFIL, "")
        ' Only the exact string "1" turns HEG on. A missing key gives "", which means False.
        ' SaveSettings always writes "1" or "0".
        Me.UseGreen = IIf(SauUzivNastaveni.GetGlobal(conStrFx, Connector.KEY_USE_HEG, "") = "1", True, False)
        Return True
    End Function

    ''' <summary>
    ''' Uloží současné nastavení do FX
    ''' </summary>
    Public Sub SaveSettings(ByVal conStrFx As String)
        SauUzivNastaveni.SetGlobal(conStrFx, Connector.KEY_HEG_APP_SERVER, Me.AppServer)
        SauUzivNastaveni.SetGlobal(conStrFx, Connector.KEY_HEG_LOGIN, Me.Login)
        ' The password is written encrypted. Changing the cipher here requires the same change
        ' to the decryption in LoadSavedSettings.
        SauUzivNastaveni.SetGlobal(conStrFx, Connector.KEY_HEG_PWD, Sifrator.EncryptData(Me.Password))
        SauUzivNastaveni.SetGlobal(conStrFx, Connector.KEY_HEG_DB_PROFIL, Me.DbProfil)
        SauUzivNastaveni.SetGlobal(conStrFx, Connector.KEY_USE_HEG, IIf(Me.UseGreen, "1", "0").ToString)
    End Sub

    ''' <summary>
    ''' Ověří, zda jdou zadané údaje použít na připojení k HEG (včetně zkusmého připojení)
    ''' </summary>
    Public Function VerifyHeGConnect(ByRef ExcMessage As String) As Boolean
        ' This is cleared first, so on success the caller gets an empty message.
        ExcMessage = ""
        Try
            ' LogonInfo and SGC are replaced on every call, in this order. If the Uri
            ' constructor or Create throws, LogonInfo already holds the new values while SGC
            ' keeps the previous connector.
            _LogonInfo = New LogOnInfo(Me.DbProfil, Me.Login, Me.Password)
            ' An empty or relative AppServer makes the Uri constructor throw. That lands in
            ' the catch, and the method returns False.
            _SGC = ServiceGateConnector.Create(New Uri(Me.AppServer))
            Me.SGC.LogOn(Me.LogonInfo)
            ' The test session is closed at once. SGC still refers to the connector
            ' afterwards.
            Me.SGC.LogOff()
            Return True
        Catch ex As Exception
            ' Only one level of InnerException is added, giving a message like "outer; inner".
            ExcMessage = ex.Message
            If ex.InnerException IsNot Nothing Then
                ExcMessage &= "; " & ex.InnerException.Message
            End If
            Return False
        End Try
    End Function
End Class
