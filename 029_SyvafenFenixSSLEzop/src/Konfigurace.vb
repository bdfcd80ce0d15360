''' <summary>Konfigurace WebService EZOP</summary>
<ComClass(Konfigurace.ClassId, Konfigurace.InterfaceId, Konfigurace.EventsId)> _
Public Class Konfigurace

    ''' <summary>GUID COM třídy j.s.p.</summary>
    Public Const ClassId As String = "54b0aba8-2c14-40fd-b57f-08d30d02e0b9"
    ''' <summary>GUID interface COM třídy j.s.p.</summary>
    Public Const InterfaceId As String = "cc59f5a1-117d-401a-a57a-e71e4b98a66b"
    ''' <summary>GUID interface událostí COM třídy j.s.p.</summary>
    Public Const EventsId As String = "dca445da-e650-4158-a247-3f7917f6bc7a"


#Region "Defaultni a ulozena konfigurace"

    ''' <summary>Šifrovací třída</summary>
    Private Sif As New Sifrator("PoZe_")

    ''' <summary>URL WebService EZOP</summary>
    Private fUrlWs As String
    ''' <summary>Login WebService EZOP pro připojení</summary>
    Private fLoginWs As String
    ''' <summary>Heslo WebService EZOP pro připojení</summary>
    Private fPwdWs As String
    ''' <summary>Základní útvar spisové služby</summary>
    Private fUtvar As String
    ''' <summary>Agenda připojená na WebService EZOP</summary>
    Private fAgenda As String

    ''' <summary>Konstruktor. Načte aktuální konfiguraci</summary>
    Public Sub New()
        ' Runs in the constructor, so a stored password that cannot be decrypted makes creating
        ' the object itself throw.
        NacistUlozene()
    End Sub

    ''' <summary>Načte aktuální konfiguraci WebService EZOP</summary>
    Private Sub NacistUlozene()
        ' CtiReg turns a missing key into an empty string, so unset values read as "" rather than
        ' Nothing.
        fUrlWs = Registr.CtiReg("WsUrl")
        fLoginWs = Registr.CtiReg("WsLogin")
        ' Only the password is stored encrypted, using the key passed to Sif. Changing that key
        ' makes passwords already in the registry undecryptable. An empty value gives an empty
        ' password. Text that is not Base64 throws FormatException.
        fPwdWs = Sif.DecryptData(Registr.CtiReg("WsPwd"))
        fUtvar = Registr.CtiReg("WsUtvar")
        fAgenda = Registr.CtiReg("WsAgenda")

    End Sub

#End Region

#Region "Property"

    ''' <summary>URL WebService EZOP</summary>
    Public ReadOnly Property UrlWs() As String
        Get
            Return fUrlWs
        End Get
    End Property

    ''' <summary>Login WebService EZOP pro připojení</summary>
    Public ReadOnly Property LoginWs() As String
        Get
            Return fLoginWs
        End Get
    End Property

    ''' <summary>Heslo WebService EZOP pro připojení</summary>
    Public ReadOnly Property PwdWs() As String
        Get
            ' Callers never get the password. The decrypted value stays in fPwdWs and this always
            ' returns a fixed placeholder.
            Return "<tajné>"
        End Get
    End Property

    ''' <summary>The stored password, for the logon of this library only (Friend keeps it out of COM).</summary>
    Friend ReadOnly Property HesloWs() As String
        Get
            Return fPwdWs
        End Get
    End Property

    ''' <summary>Základní útvar spisové služby</summary>
    Public ReadOnly Property Utvar() As String
        Get
            Return fUtvar
        End Get
    End Property

    ''' <summary>Agenda připojená na WebService EZOP</summary>
    Public ReadOnly Property Agenda() As String
        Get
            Return fAgenda
        End Get
    End Property
#End Region

#Region "Subs"

    ''' <summary>Metoda pro nastavení Konfigurace WS EZOP</summary>
    Public Sub Nastavit()

        'Otevři formulář nové konfigurace a po uložení nové hodnoty načti
        Dim frm As New frmKonfig
        ' ShowDialog blocks until the form closes. Its result is ignored.
        frm.ShowDialog()
        ' Re-reads the registry whatever the dialog result, so a cancelled dialog leaves the
        ' values unchanged. Ulozit does not reload, so the values it saves appear only after this
        ' call or in a new instance.
        Me.NacistUlozene()

    End Sub


    ''' <summary>Metoda pro uložení konfigurace WS EZOP</summary>
    ''' <param name="vUrlWs">URL WebService EZOP</param>
    ''' <param name="vLoginWs">Login WebService EZOP pro připojení</param>
    ''' <param name="vPwdWs">Heslo WebService EZOP pro připojení</param>
    ''' <param name="vUtvar">Základní útvar spisové služby</param>
    ''' <param name="vAgenda">Agenda připojená na WebService EZOP</param>
    ''' <param name="ZpusobUlozeni">Místo uložení hesla</param>
    Public Sub Ulozit(ByVal vUrlWs As String, ByVal vLoginWs As String, ByVal vPwdWs As String, ByVal vUtvar As String, ByVal vAgenda As String, Optional ByVal ZpusobUlozeni As EZpusobUlozeni = EZpusobUlozeni.DoRegistru)


        'Zapsat zvolený způsob uložení konfigurace do registru
        Registr.PisReg("ConfigLocation", ZpusobUlozeni.ToString)

        'Pokud se konfigurace ukládá do registru, uložit; pokud jinam, neukládat
        If Val(Registr.CtiReg("ConfigLocation", "0")) = EZpusobUlozeni.DoRegistru Then


            'URL na WS
            Registr.PisReg("WsUrl", vUrlWs)
            'Login
            Registr.PisReg("WsLogin", vLoginWs)
            'Heslo
            Registr.PisReg("WsPwd", Sif.EncryptData(vPwdWs))
            'Agenda
            Registr.PisReg("WsAgenda", vAgenda)
            'Utvar
            Registr.PisReg("WsUtvar", vUtvar)


        End If
    End Sub

#End Region

#Region "Pomocne"

    ''' <summary>Způsob uložení konfigurace WS EZOP</summary>
    Public Enum EZpusobUlozeni
        ''' <summary>Uložena v registru</summary>
        DoRegistru = 0

    End Enum

#End Region

End Class
