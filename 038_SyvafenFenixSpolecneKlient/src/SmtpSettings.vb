Imports Microsoft.Win32

''' <summary>
''' Mail settings stored under the "Mail" registry subkey. Each new instance reads them afresh in
''' its constructor.
''' </summary>
Friend Class SmtpSettings
    Friend Const MAIL_SUBKEY As String = "Mail"
    Private _UseOutlook As Boolean = True
    Private _CopyToSender As Boolean = False
    Private _SmtpServer As String = ""
    Private _Port As Integer = 25
    Private _EmailFrom As String
    Private _UseSSL As Boolean = False
    Private _Login As String = ""
    Private _Pwd As String = ""
    Private _Adresati As String = ""
    Private _SmtpSitovePovereni As Integer

    Public Sub New()
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Falls back to SMTP when Outlook reports version 9 or lower. The fallback is stored in the
    ''' field, so SaveSettings then writes 0 for UseOutlook.
    ''' </summary>
    Public Property UseOutlook As Boolean
        Get
            If _UseOutlook Then
                If Mailer.InstalovanaVerzeOutlook() <= 9 Then
                    _UseOutlook = False
                End If
            End If
            Return _UseOutlook
        End Get
        Set(value As Boolean)
            _UseOutlook = value
        End Set
    End Property

    Public Property CopyToSender As Boolean
        Get
            Return _CopyToSender
        End Get
        Set(value As Boolean)
            _CopyToSender = value
        End Set
    End Property

    Friend Property SmtpServer As String
        Get
            Return _SmtpServer
        End Get
        Set(value As String)
            _SmtpServer = value
        End Set
    End Property

    Friend Property Port As Integer
        Get
            Return _Port
        End Get
        Set(value As Integer)
            _Port = value
        End Set
    End Property

    Public Property EmailFrom As String
        Get
            Return _EmailFrom
        End Get
        Set(value As String)
            _EmailFrom = value
        End Set
    End Property

    Friend Property UseSSL As Boolean
        Get
            Return _UseSSL
        End Get
        Set(value As Boolean)
            _UseSSL = value
        End Set
    End Property

    Friend Property Login As String
        Get
            Return _Login
        End Get
        Set(value As String)
            _Login = value
        End Set
    End Property
    Friend Property Pwd As String
        Get
            Return _Pwd
        End Get
        Set(value As String)
            _Pwd = value
        End Set
    End Property
    Friend Property Adresati As String
        Get
            Return _Adresati
        End Get
        Set(value As String)
            _Adresati = value
        End Set
    End Property

    Friend Property SmtpSitovePovereni As Integer
        Get
            Return _SmtpSitovePovereni
        End Get
        Set(value As Integer)
            _SmtpSitovePovereni = value
        End Set
    End Property


    Friend Sub LoadSettings()
        ' nový registr
        _UseOutlook = IIf(Val(Registr.CtiSpolReg("UseOutlook", "1", MAIL_SUBKEY)) = 0, False, True)
        _EmailFrom = Registr.CtiSpolReg("EmailFrom", "", MAIL_SUBKEY)
        _SmtpServer = Registr.CtiSpolReg("SmtpServer", "", MAIL_SUBKEY)
        ' The stored text is converted implicitly to Integer. Text that is not a number throws
        ' here, inside the constructor.
        _Port = Registr.CtiSpolReg("Port", "25", MAIL_SUBKEY)
        _UseSSL = IIf(Val(Registr.CtiSpolReg("UseSSL", "0", MAIL_SUBKEY)) = 0, False, True)
        _Login = Registr.CtiSpolReg("Login", "", MAIL_SUBKEY)
        ' The password is kept encrypted in the registry. EncryptData in SaveSettings and
        ' DecryptData here must stay a matching pair.
        _Pwd = Sifrator.DecryptData(Registr.CtiSpolReg("Pwd", "", MAIL_SUBKEY))
        _CopyToSender = IIf(Val(Registr.CtiSpolReg("CopyToSender", "0", MAIL_SUBKEY)) = 0, False, True)
    End Sub

    Friend Sub SaveSettings()
        ' nový registr
        Registr.PisSpolReg("UseOutlook", IIf(UseOutlook, 1, 0).ToString, RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("EmailFrom", EmailFrom, RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("SmtpServer", SmtpServer, RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("Port", Port.ToString, RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("UseSSL", IIf(UseSSL, 1, 0).ToString, RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("Login", Login, RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("Pwd", Sifrator.EncryptData(Pwd), RegistryValueKind.String, MAIL_SUBKEY)
        Registr.PisSpolReg("CopyToSender", IIf(CopyToSender, 1, 0).ToString, RegistryValueKind.String, MAIL_SUBKEY)
    End Sub
End Class
