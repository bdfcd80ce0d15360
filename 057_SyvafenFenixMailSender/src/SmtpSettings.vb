''' <summary>
''' Mailovy settings mohou byt v radici (v settings.ini) nebo v registrech uzivatele/systemu.
''' zde mame defaul hodnoty a pokud nejsou v narizeni nebo registrech.
''' </summary>
Friend Class SmtpSettings

    ''' <summary>
    ''' Every read in LoadSettings and every write in SaveSettings passes this subkey, so all mail
    ''' values are stored together under it.
    ''' </summary>
    Friend Const MAIL_SUBKEY As String = "Mail"
    Private _UseOutlook As Boolean = True
    Private _SmtpServer As String = ""
    Private _Port As Integer = 25
    Private _EmailFrom As String
    Private _UseSSL As Boolean = False
    Private _Login As String = ""
    Private _Pwd As String = ""
    Private _CopyToSender As Boolean = False

    ''' <summary>
    ''' Loading here means the field initializers only last until LoadSettings replaces each field
    ''' with the stored value or with the default argument given to CtiSpolReg.
    ''' </summary>
    Public Sub New()
        LoadSettings()
    End Sub

    Public Property UseOutlook As Boolean
        Get
            ' This check runs on every read and overwrites the field. Once
            ' Mailer.InstalovanaVerzeOutlook() returns 9 or less, the property reads False even
            ' after it was set to True, and SaveSettings then stores 0.
            If Mailer.InstalovanaVerzeOutlook() <= 9 Then
                _UseOutlook = False
            End If
            Return _UseOutlook
        End Get
        Set(value As Boolean)
            _UseOutlook = value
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

    Public Property CopyToSender As Boolean
        Get
            Return _CopyToSender
        End Get
        Set(value As Boolean)
            _CopyToSender = value
        End Set
    End Property

    Friend Sub LoadSettings()
        ' Flags are parsed with Val. Any text Val reads as zero, such as "0", "" or "abc", gives
        ' False; anything else, such as "1" or "2", gives True. Here the default argument is "1".
        _UseOutlook = IIf(Val(SpolecneKlient.Registr.CtiSpolReg("UseOutlook", "1", MAIL_SUBKEY)) = 0, False, True)
        _EmailFrom = SpolecneKlient.Registr.CtiSpolReg("EmailFrom", "", MAIL_SUBKEY)
        _SmtpServer = SpolecneKlient.Registr.CtiSpolReg("SmtpServer", "", MAIL_SUBKEY)
        ' The returned string is converted to Integer implicitly, so the stored text must be
        ' numeric. "25" is the default argument.
        _Port = SpolecneKlient.Registr.CtiSpolReg("Port", "25", MAIL_SUBKEY)
        _UseSSL = IIf(Val(SpolecneKlient.Registr.CtiSpolReg("UseSSL", "0", MAIL_SUBKEY)) = 0, False, True)
        _Login = SpolecneKlient.Registr.CtiSpolReg("Login", "", MAIL_SUBKEY)
        ' The stored password is the output of Sifrator.EncryptData written by SaveSettings, so it
        ' is decrypted here on load.
        _Pwd = Sifrator.DecryptData(SpolecneKlient.Registr.CtiSpolReg("Pwd", "", MAIL_SUBKEY))
        _CopyToSender = IIf(Val(SpolecneKlient.Registr.CtiSpolReg("CopyToSender", "0", MAIL_SUBKEY)) = 0, False, True)
    End Sub

    ''' <summary>
    ''' Every value is written as a String. Flags are written as "1" or "0" so that LoadSettings can
    ''' read them back through Val.
    ''' </summary>
    Friend Sub SaveSettings()
        ' Reading the UseOutlook property rather than the field applies the
        ' InstalovanaVerzeOutlook check before the value is saved.
        SpolecneKlient.Registr.PisSpolReg("UseOutlook", IIf(UseOutlook, 1, 0).ToString, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("EmailFrom", EmailFrom, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("SmtpServer", SmtpServer, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("Port", Port.ToString, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("UseSSL", IIf(UseSSL, 1, 0).ToString, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("Login", Login, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("Pwd", Sifrator.EncryptData(Pwd), Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
        SpolecneKlient.Registr.PisSpolReg("CopyToSender", IIf(CopyToSender, 1, 0).ToString, Microsoft.Win32.RegistryValueKind.String, MAIL_SUBKEY)
    End Sub

End Class
