' Exposes the program's settings as shared properties grouped in nested classes. Globalni and its
' nested Proxy, together with Risre, read shared values from the uc_param_ico table through
' DejParamGlobal, prefixing each name with "USP_". They cache each value in a private shared field
' on first read and write back through UlozGlobalni, which updates or inserts a row, or deletes it
' when given the value "#DEL#". ResetCache clears the Globalni, Proxy and Risre caches so the next
' read goes to the database. Lokalni reads and writes registry values through Registr on every
' access, and SAU checks a user's function rights with a join over the rights tables.
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Has only a private constructor, so all settings are reached through the shared members of the
''' nested classes.
''' </summary>
Public Class Nastaveni

  Private Shared _Nastaveni As Nastaveni

  Private Sub New()

  End Sub

  ''' <summary>
  ''' Database-backed settings. Each cached field starts as Nothing, which means "not loaded yet",
  ''' and each getter fills it once. UlozGlobalni does not refresh these fields, so a saved value is
  ''' seen only after ResetCache, unless the setter updates the field itself.
  ''' </summary>
  Public Class Globalni
    Private Const _nazevAplikace As String = "Účetnictví státu - přenosy"

    Private Shared _UrlCsuis As String = Nothing
    Private Shared _UrlInbox As String = Nothing
    Private Shared _UrlCsuisCert As String = Nothing
    Private Shared _UrlInboxCert As String = Nothing
    Private Shared _DoVykazuCenyvKc As String = Nothing
    Private Shared _DoVykazuCenyvTis2011 As String = Nothing
    Private Shared _VykazyDoGXML As String = Nothing
    Private Shared _TimeoutCSUIS As Short = Nothing
    Private Shared _WsSleep As Short = Nothing
    Private Shared _Proxy As Proxy = Nothing
    Private Shared _ImportSuzDoAktObdobi As String = Nothing

    ''' <summary>
    ''' These flags live only in memory. They start False, are never read from or written to the
    ''' database, and last for the life of the process.
    ''' </summary>
    Private Shared _VynechatPKZ As Boolean = False
    Private Shared _TestModePKZ As Boolean = False
    ''' <summary>
    ''' Fixed at True; there is no setter and nothing in this class changes it.
    ''' </summary>
    Private Shared _pouzitDoplnekProPKP5 As Boolean = True
    Private Shared _VystupR67doXML As String = Nothing

    Public Shared ReadOnly Property NazevAplikace() As Object
      Get
        Return _nazevAplikace
      End Get
    End Property

    Private Sub New()

    End Sub
    ''' <summary>
    ''' Reads one shared parameter by its key with the "USP_" prefix added, so "UrlCsuis" is looked
    ''' up as "USP_UrlCsuis". When no row exists, ExecuteScalar returns Nothing and Trim turns it
    ''' into an empty string, so the default is returned instead.
    ''' </summary>
    Friend Shared Function DejParamGlobal(ByVal Klic As String, Optional ByVal DefValue As String = "") As String
      Dim Hodnota As String
      Dim SqlText As String = "SELECT hodnota_par FROM uc_param_ico WHERE nazev_par = ?"
      Using Conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd As New OleDb.OleDbCommand(SqlText, Conn)
          Cmd.Parameters.Add(New OleDb.OleDbParameter("nazev_par", OleDb.OleDbType.VarChar)).Value = "USP_" & Klic
          ' Trim also removes the trailing space that UlozParamGlobal appends. A value saved as
          ' "1" is stored as "1 " and read back as "1".
          Hodnota = Trim(Cmd.ExecuteScalar)
        End Using
        Conn.Close()
      End Using
      ' An empty stored value is treated like a missing row, so a parameter can never be read back
      ' as an empty string unless DefValue is empty.
      If Hodnota Is Nothing Or Hodnota = "" Then Hodnota = DefValue
      Return Hodnota
    End Function

    ''' <summary>
    ''' Removes the parameter row, then clears only the matching cache field so the next read falls
    ''' back to the default. Any key not listed, such as the proxy keys or the Risre keys (which
    ''' arrive with a "Risre_" suffix), clears every cache through ResetCache.
    ''' </summary>
    Private Shared Sub DeleteParamGlobal(ByVal Klic As String)
      Dim SqlText As String = "DELETE FROM uc_param_ico WHERE nazev_par = ?"
      Using Conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd As New OleDb.OleDbCommand(SqlText, Conn)
          Cmd.Parameters.Add(New OleDb.OleDbParameter("nazev_par", OleDb.OleDbType.VarChar)).Value = "USP_" & Klic
          Cmd.ExecuteNonQuery()
        End Using
        Conn.Close()
      End Using
      Select Case Klic
        Case "UrlCsuis"
          _UrlCsuis = Nothing
        Case "UrlInbox"
          _UrlInbox = Nothing
        Case "UrlCsuisCert"
          _UrlCsuisCert = Nothing
        Case "UrlInboxCert"
          _UrlInboxCert = Nothing
        Case "DoVykazuCenyvKc"
          _DoVykazuCenyvKc = Nothing
        Case "DoVykazuCenyvTis2011"
          _DoVykazuCenyvTis2011 = Nothing
        Case "VykazyDoGXML"
          _VykazyDoGXML = Nothing
        Case "TimeoutCSUIS"
          _TimeoutCSUIS = Nothing
        Case "WsSleep"
          _WsSleep = Nothing
        Case "ImportSuzDoAktObdobi"
          _ImportSuzDoAktObdobi = Nothing
        Case "VystupR67doXML"
          _VystupR67doXML = Nothing
        Case Else
          ResetCache()
      End Select
    End Sub

    ''' <summary>
    ''' Writes a shared parameter: "#DEL#" deletes it; otherwise a count on the same connection
    ''' decides between UPDATE and INSERT. The cached fields are left untouched, so getters keep
    ''' returning the old value until ResetCache runs.
    ''' </summary>
    Private Shared Sub UlozParamGlobal(ByVal Klic As String, ByVal Hodnota As String)
      If Hodnota = "#DEL#" Then
        DeleteParamGlobal(Klic)
        Exit Sub
      End If
      Klic = "USP_" & Klic
      Dim Update As Boolean
      Dim SqlText As String = "SELECT count(*) FROM uc_param_ico WHERE nazev_par=?"
      Using Conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd As New OleDb.OleDbCommand(SqlText, Conn)
          Cmd.Parameters.Add(New OleDb.OleDbParameter("nazev_par", OleDb.OleDbType.VarChar)).Value = Klic
          ' The query text and parameters are replaced on the same command, so the parameters are
          ' cleared first. OleDb binds "?" placeholders by position, so the Add order must follow
          ' the order of the placeholders.
          Update = Cmd.ExecuteScalar > 0
          Cmd.Parameters.Clear()
          If Update Then
            Cmd.CommandText = "UPDATE uc_param_ico SET hodnota_par=? WHERE nazev_par=?"
            ' The appended space is stripped again by Trim in DejParamGlobal.
            Cmd.Parameters.Add(New OleDb.OleDbParameter("hodnota_par", OleDb.OleDbType.VarChar)).Value = Hodnota & " "
            Cmd.Parameters.Add(New OleDb.OleDbParameter("nazev_par", OleDb.OleDbType.VarChar)).Value = Klic
          Else
            ' A new row gets its id from SpojeniDb.GetNextID on the open connection. It is stored
            ' with ico 0 and a validity range from the current year to 9999; the year strings are
            ' converted to SmallInt by the provider.
            Dim RadekID As Integer = SpojeniDb.GetNextID("uc_param_ico", "id_par", Conn, Nothing)
            Cmd.CommandText = "INSERT INTO uc_param_ico (id_par,ico,rok_od,rok_do,nazev_par,hodnota_par)"
            Cmd.CommandText &= " VALUES(?, ?, ? , ?, ?, ?)"
            Cmd.Parameters.Add(New OleDb.OleDbParameter("id_par", OleDb.OleDbType.Integer)).Value = RadekID
            Cmd.Parameters.Add(New OleDb.OleDbParameter("ico", OleDb.OleDbType.Decimal)).Value = 0
            Cmd.Parameters.Add(New OleDb.OleDbParameter("rok_od", OleDb.OleDbType.SmallInt)).Value = Now.Year.ToString
            Cmd.Parameters.Add(New OleDb.OleDbParameter("rok_do", OleDb.OleDbType.SmallInt)).Value = "9999"
            Cmd.Parameters.Add(New OleDb.OleDbParameter("nazev_par", OleDb.OleDbType.VarChar)).Value = Klic
            Cmd.Parameters.Add(New OleDb.OleDbParameter("hodnota_par", OleDb.OleDbType.VarChar)).Value = Hodnota & " "
          End If
          Cmd.ExecuteNonQuery()
        End Using
        Conn.Close()
      End Using
    End Sub

    Public Shared Property VynechatPKZ() As Boolean
      Get
        Return _VynechatPKZ
      End Get
      Set(ByVal value As Boolean)
        _VynechatPKZ = value
      End Set
    End Property

    Public Shared Property TestModePKZ() As Boolean
      Get
        Return _TestModePKZ
      End Get
      Set(ByVal value As Boolean)
        _TestModePKZ = value
      End Set
    End Property

    Public Shared ReadOnly Property pouzitDoplnekProPKP5() As Boolean
      Get
        Return _pouzitDoplnekProPKP5
      End Get
    End Property

    ''' <summary>
    ''' Clears every Globalni cache field, then the Proxy and Risre caches, so each property reloads
    ''' from uc_param_ico on its next read. The in-memory PKZ flags are not touched.
    ''' </summary>
    Public Shared Sub ResetCache()
      _UrlCsuis = Nothing
      _UrlInbox = Nothing
      _UrlCsuisCert = Nothing
      _UrlInboxCert = Nothing
      _DoVykazuCenyvKc = Nothing
      _DoVykazuCenyvTis2011 = Nothing
      _VykazyDoGXML = Nothing
      _TimeoutCSUIS = Nothing
      _WsSleep = Nothing
      _ImportSuzDoAktObdobi = Nothing
      Proxy.ResetProxy()
      Risre.ResetCache()
      _VystupR67doXML = Nothing
    End Sub

    ''' <summary>
    ''' Public entry for writing shared parameters. Pass the key without the "USP_" prefix; it is
    ''' added inside.
    ''' </summary>
    Public Shared Sub UlozGlobalni(ByVal Klic As String, ByVal Hodnota As String)
      UlozParamGlobal(Klic, Hodnota)
    End Sub

    Public Shared ReadOnly Property UrlCsuis() As String
      Get
        ' The shown default applies when the parameter is missing or empty. The same pattern holds
        ' for the other URL properties.
        If _UrlCsuis Is Nothing Then _UrlCsuis = DejParamGlobal("UrlCsuis", "https://portal3.statnipokladna.gov.cz/csuis/ws/vykazy")
        Return _UrlCsuis
      End Get
    End Property
    Public Shared ReadOnly Property UrlInbox() As String
      Get
        If _UrlInbox Is Nothing Then _UrlInbox = DejParamGlobal("UrlInbox", "https://portal3.statnipokladna.gov.cz/csuis/ws/inbox")
        Return _UrlInbox
      End Get
    End Property

    Public Shared ReadOnly Property UrlCsuisCert() As String
      Get
        If _UrlCsuisCert Is Nothing Then _UrlCsuisCert = DejParamGlobal("UrlCsuisCert", "https://portal3.statnipokladna.gov.cz/csuis/ws/v2/vykazy")
        Return _UrlCsuisCert
      End Get
    End Property
    Public Shared ReadOnly Property UrlInboxCert() As String
      Get
        If _UrlInboxCert Is Nothing Then _UrlInboxCert = DejParamGlobal("UrlInboxCert", "https://portal3.statnipokladna.gov.cz/csuis/ws/inbox")
        Return _UrlInboxCert
      End Get
    End Property

    ''' <summary>
    ''' A stored "1" means True and anything else False. When the parameter is absent, the default
    ''' "0" gives False.
    ''' </summary>
    Public Shared ReadOnly Property DoVykazuCenyvKc2010() As Boolean
      Get
        If _DoVykazuCenyvKc = Nothing Then _DoVykazuCenyvKc = DejParamGlobal("DoVykazuCenyvKc", "0")
        DoVykazuCenyvKc2010 = IIf(_DoVykazuCenyvKc = "1", True, False)
      End Get
    End Property
    Public Shared ReadOnly Property DoVykazuCenyvTis2011() As Boolean
      Get
        If _DoVykazuCenyvTis2011 = Nothing Then _DoVykazuCenyvTis2011 = DejParamGlobal("DoVykazuCenyvTis2011", "0")
        DoVykazuCenyvTis2011 = IIf(_DoVykazuCenyvTis2011 = "1", True, False)
      End Get
    End Property
    ''' <summary>
    ''' Chooses the flag by year. For Rok 2012 with DoVykazuCenyvTis2011 stored as "0", the result
    ''' is Not False = True; for Rok 2010 the Kc2010 flag is returned unchanged.
    ''' </summary>
    Public Shared ReadOnly Property CenyDoVykazuvKc(ByVal Rok As Short) As Boolean
      Get
        If Rok > 2010 Then
          Return Not DoVykazuCenyvTis2011
        Else
          Return DoVykazuCenyvKc2010
        End If
      End Get
    End Property
    ''' <summary>
    ''' For years after 2010 this is the opposite of CenyDoVykazuvKc; for 2010 and earlier both
    ''' return the same Kc2010 flag.
    ''' </summary>
    Public Shared ReadOnly Property JeNestandardniRadCastek(ByVal Rok As Short) As Boolean
      Get
        If Rok > 2010 Then
          Return DoVykazuCenyvTis2011
        Else
          Return DoVykazuCenyvKc2010
        End If
      End Get
    End Property
    Public Shared ReadOnly Property VykazyDoGXML() As Boolean
      Get
        If _VykazyDoGXML = Nothing Then _VykazyDoGXML = DejParamGlobal("VykazyDoGXML", "0")
        VykazyDoGXML = IIf(_VykazyDoGXML = "1", True, False)
      End Get
    End Property
    Public Shared ReadOnly Property TimeoutCSUIS() As Short
      Get
        ' The cached string returned by DejParamGlobal is converted implicitly to Short here. A
        ' stored value that is not a number in Short range raises a conversion error on read.
        If _TimeoutCSUIS = Nothing Then _TimeoutCSUIS = DejParamGlobal("TimeoutCSUIS", "100")
        Return _TimeoutCSUIS
      End Get
    End Property
    Public Shared ReadOnly Property WsSleep() As Short
      Get
        If _WsSleep = Nothing Then _WsSleep = DejParamGlobal("WsSleep", "0")
        Return _WsSleep
      End Get
    End Property

    ''' <summary>
    ''' The setter updates the cache to "1" or "0" before saving, so the getter reflects the new
    ''' value at once without ResetCache. VystupR67doXML below works the same way.
    ''' </summary>
    Public Shared Property ImportSuzDoAktObdobi() As Boolean
      Get
        If _ImportSuzDoAktObdobi = Nothing Then _ImportSuzDoAktObdobi = DejParamGlobal("ImportSuzDoAktObdobi", "0")
        ImportSuzDoAktObdobi = IIf(_ImportSuzDoAktObdobi = "1", True, False)
      End Get
      Set(ByVal Value As Boolean)
        _ImportSuzDoAktObdobi = IIf(Value, "1", "0")
        UlozGlobalni("ImportSuzDoAktObdobi", _ImportSuzDoAktObdobi)
      End Set
    End Property

    Public Shared Property VystupR67doXML() As Boolean
      Get
        If _VystupR67doXML = Nothing Then _VystupR67doXML = DejParamGlobal("VystupR67doXML", "0")
        VystupR67doXML = IIf(_VystupR67doXML = "1", True, False)
      End Get
      Set(ByVal Value As Boolean)
        _VystupR67doXML = IIf(Value, "1", "0")
        UlozGlobalni("VystupR67doXML", _VystupR67doXML)
      End Set
    End Property


    ''' <summary>
    ''' Proxy settings read through the same parameter table under the keys PouzitProxy,
    ''' ProxyAdresa, ProxyLogin, ProxyPwd and ProxyNTLM. Their caches are cleared only by
    ''' ResetProxy, which Globalni.ResetCache calls.
    ''' </summary>
    Public Class Proxy

      Private Shared _Proxy As Proxy
      Private Shared _UseProxy As String = Nothing
      Private Shared _Adresa As String = Nothing
      Private Shared _Login As String = Nothing
      Private Shared _Password As String = Nothing
      Private Shared _NtlmOvereni As String = Nothing

      Private Sub New()
      End Sub

      Friend Shared Sub ResetProxy()
        _UseProxy = Nothing
        _Adresa = Nothing
        _Login = Nothing
        _Password = Nothing
        _NtlmOvereni = Nothing
      End Sub

      Public Shared ReadOnly Property UseProxy() As Boolean
        Get
          If _UseProxy Is Nothing Then _UseProxy = DejParamGlobal("PouzitProxy", "0")
          UseProxy = IIf(_UseProxy = "1", True, False)
        End Get
      End Property
      Public Shared ReadOnly Property Adresa() As String
        Get
          If _Adresa Is Nothing Then _Adresa = DejParamGlobal("ProxyAdresa", "")
          Return _Adresa
        End Get
      End Property
      Public Shared ReadOnly Property Login() As String
        Get
          If _Login Is Nothing Then _Login = DejParamGlobal("ProxyLogin", "")
          Return _Login
        End Get
      End Property
      ''' <summary>
      ''' The stored password is passed through Sifrator.DecryptData only when it is non-empty. A
      ''' Nothing result is turned into an empty string, which keeps the cache filled and the return
      ''' value non-null.
      ''' </summary>
      Public Shared ReadOnly Property Password() As String
        Get
          If _Password Is Nothing Then
            _Password = DejParamGlobal("ProxyPwd", "")
            If _Password.Length > 0 Then _Password = Sifrator.DecryptData(_Password)
            If _Password Is Nothing Then _Password = ""
          End If
          Return _Password
        End Get
      End Property

      Public Shared ReadOnly Property NtlmOvereni() As Boolean
        Get
          If _NtlmOvereni Is Nothing Then _NtlmOvereni = DejParamGlobal("ProxyNTLM", "0")
          NtlmOvereni = IIf(_NtlmOvereni = "1", True, False)
        End Get
      End Property
    End Class

  End Class

  ''' <summary>
  ''' Settings kept in the registry through Registr under the assembly name. Nothing here is cached,
  ''' so each property read goes to the registry and a write is visible at once.
  ''' </summary>
  Public Class Lokalni

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Registr.CtiReg receives the default, which is returned when the value is absent. The last
    ''' argument is passed as an empty string in every call in this class.
    ''' </summary>
    Private Shared Function DejParamLokal(ByVal Klic As String, Optional ByVal DefValue As String = "") As String
      Return Registr.CtiReg(My.Application.Info.AssemblyName, Klic, DefValue, "")
    End Function

    Enum EZipUtil
      WinZip
      SevenZip
    End Enum
    ''' <summary>
    ''' The numeric value plus one picks the character position used by the positional flags below:
    ''' Vykaz is position 1, PRI is 2 and JASU is 3. The name given by ToString becomes part of the
    ''' key for GetFileNameFilesToZip.
    ''' </summary>
    Enum TypVystupuSouboru
      Vykaz
      PRI
      JASU
        ' The same values under the names the main program (058) uses.
        Xml = Vykaz
    End Enum
    Public Shared Sub UlozLokalni(ByVal Klic As String, ByVal Hodnota As String)
      Registr.PisReg(My.Application.Info.AssemblyName, Klic, Hodnota, Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    Public Shared ReadOnly Property EmailProOdesilaniVykazu() As String
      Get
        Return DejParamLokal("EmailVykazTo")
      End Get
    End Property
    Public Shared ReadOnly Property EmailJASU() As String
      Get
        Return DejParamLokal("EmailJasuTo")
      End Get
    End Property
    Public Shared ReadOnly Property EmailVykazuOtevritPredOdeslanim() As Boolean
      Get
        Return DejParamLokal("EmailVykazOtevrit", "1") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property UkazatDavkuSestaveni() As Boolean
      Get
        Return DejParamLokal("UkazatDavkuSestaveni", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property UkazatDavkuZpracovani() As Boolean
      Get
        Return DejParamLokal("UkazatDavkuZpracovani", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property InboxPresLoginAHeslo() As Boolean
      Get
        Return DejParamLokal("InboxPresLoginAHeslo", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property IgnorovatOutlook() As Boolean
      Get
        Return DejParamLokal("IgnoreOutlook", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property PreferovatThunderbird() As Boolean
      Get
        Return DejParamLokal("PreferThunderbird", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property PodepisovatXml() As Boolean
      Get
        Return DejParamLokal("PodepisovatXml", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property ZipUtil() As EZipUtil
      Get
        ' Only the stored value "1" selects SevenZip; anything else, including a missing value,
        ' gives WinZip.
        Return IIf(DejParamLokal("ZipUtil", "0") = "1", EZipUtil.SevenZip, EZipUtil.WinZip)
      End Get
    End Property
    Public Shared ReadOnly Property ZipPath() As String
      Get
        Return DejParamLokal("ZipPath")
      End Get
    End Property
    Public Shared ReadOnly Property MaxOpenWindow() As Boolean
      Get
        Return DejParamLokal("MaxOpenWindow", "0") = "1"
      End Get
    End Property
    Public Shared ReadOnly Property GridBackColor() As Integer
      Get
        ' The registry string is converted implicitly to Integer, and -1 is returned when nothing
        ' is stored.
        Return DejParamLokal("GridBackColor", "-1")
      End Get
    End Property
    Public Shared Property SaveSoapMessage() As Boolean
      Get
        Return DejParamLokal("SaveSoapMessage", "0") = "1"
      End Get
      Set(ByVal value As Boolean)
        Registr.PisReg(My.Application.Info.AssemblyName, "SaveSoapMessage", IIf(value, "1", "0"), Microsoft.Win32.RegistryValueKind.String, "")
      End Set
    End Property
    ''' <summary>
    ''' The default is the user's Documents folder. If that lookup throws, the default becomes an
    ''' empty string rather than failing the read.
    ''' </summary>
    Public Shared ReadOnly Property SoapMessagePath() As String
      Get
        Dim DefaultPath As String = String.Empty
        Try
          DefaultPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch err As Exception
          DefaultPath = String.Empty
        End Try
        Return DejParamLokal("SoapMessagePath", DefaultPath)
      End Get
    End Property
    ''' <summary>
    ''' Reads one character from a string holding one flag per output type. With "EmailFilesToZip" =
    ''' "1 0", Vykaz gives True, while PRI gives False because Val(" ") is 0, and JASU gives False
    ''' from "0".
    ''' </summary>
    Public Shared Property EmailFilesToZip(ByVal typVystupu As TypVystupuSouboru) As Boolean
      Get
        Return Val(DejLokalniNastaveniPodlePozice("EmailFilesToZip", typVystupu + 1)) <> 0
      End Get
      Set(ByVal value As Boolean)
        UlozLokalniNastaveniPodlePozice("EmailFilesToZip", typVystupu + 1, IIf(value, "1", "0"))
      End Set
    End Property
    Public Shared Property SaveFilesToZip(ByVal typVystupu As TypVystupuSouboru) As Boolean
      Get
        Return Val(DejLokalniNastaveniPodlePozice("SaveFilesToZip", typVystupu + 1)) <> 0
      End Get
      Set(ByVal value As Boolean)
        UlozLokalniNastaveniPodlePozice("SaveFilesToZip", typVystupu + 1, IIf(value, "1", "0"))
      End Set
    End Property
    Public Shared Property FilesToZipTogether(ByVal typVystupu As TypVystupuSouboru) As Boolean
      Get
        Return Val(DejLokalniNastaveniPodlePozice("FilesToZipTogether", typVystupu + 1)) <> 0
      End Get
      Set(ByVal value As Boolean)
        UlozLokalniNastaveniPodlePozice("FilesToZipTogether", typVystupu + 1, IIf(value, "1", "0"))
      End Set
    End Property

    ''' <summary>
    ''' The key includes the enum name, for example "FilesToZipFileNamePRI", so each output type
    ''' keeps its own file name.
    ''' </summary>
    Public Shared Function GetFileNameFilesToZip(ByVal typVystupu As TypVystupuSouboru, ByVal DefValue As String) As String
      Return DejParamLokal("FilesToZipFileName" & typVystupu.ToString, DefValue)
    End Function

    Public Shared Sub SetFileNameFilesToZip(ByVal typVystupu As TypVystupuSouboru, ByVal value As String)
      Registr.PisReg(My.Application.Info.AssemblyName, "FilesToZipFileName" & typVystupu.ToString, value, Microsoft.Win32.RegistryValueKind.String, "")
    End Sub
    Public Shared ReadOnly Property MailSubjectMaxObdobiProSUZ() As Boolean
      Get
        Return DejParamLokal("MailSubjectMaxObdobiProSUZ", "0") = "1"
      End Get
    End Property

    ''' <summary>
    ''' Returns a space when the stored string is shorter than the position, so a missing or short
    ''' value reads as False in the callers through Val.
    ''' </summary>
    Private Shared Function DejLokalniNastaveniPodlePozice(ByVal Klic As String, ByVal pozice As Integer) As Char
      Dim hodnota As String = DejParamLokal(Klic)
      If Len(hodnota) < pozice Then Return " "
      Return Mid(hodnota, pozice, 1)
    End Function

    ''' <summary>
    ''' Pads the stored string with spaces up to the position and then replaces just that character,
    ''' keeping the flags of the other output types. Setting JASU to True on an empty value first
    ''' gives three spaces, then stores "  1".
    ''' </summary>
    Private Shared Sub UlozLokalniNastaveniPodlePozice(ByVal Klic As String, ByVal pozice As Integer, ByVal hodnota As Char)
      Dim novaHodnota As String = DejParamLokal(Klic)
      Do While Len(novaHodnota) < pozice
        novaHodnota &= " "
      Loop
      Mid(novaHodnota, pozice, 1) = hodnota
      Registr.PisReg(My.Application.Info.AssemblyName, Klic, novaHodnota, Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

  End Class

  ''' <summary>
  ''' Shared parameters whose keys get the suffix "Risre_" before the global "USP_" prefix, so
  ''' "UrlBase" is stored as "USP_UrlBaseRisre_". The cache is cleared by ResetCache, which
  ''' Globalni.ResetCache also calls.
  ''' </summary>
  Public Class Risre
    Private Shared _UrlBase As String = Nothing
    Private Shared _UrlRop As String = Nothing
    Private Shared _UrlRopInfo As String = Nothing
    Private Shared _UrlRezer As String = Nothing
    Private Shared _UrlRezerAkt As String = Nothing
    ''' <summary>
    ''' Uses -1 rather than Nothing as the "not loaded" marker because the field is a Short.
    ''' </summary>
    Private Shared _UrlSet As Short = -1
    Private Shared _CertJeVDb As String = Nothing
    ''' <summary>
    ''' The getter treats Nepodepisovat as "not loaded yet", and ResetCache restores it.
    ''' </summary>
    Private Shared _SignCert As ESignAlgor = ESignAlgor.Nepodepisovat
    ''' <summary>
    ''' Reset to False by ResetCache; nothing shown in this class reads it.
    ''' </summary>
    Private Shared _KopirovatRop As Boolean = False

    Private Sub New()

    End Sub
    Friend Shared Function DejParamRisre(ByVal Klic As String, Optional ByVal DefValue As String = "") As String
      Return Nastaveni.Globalni.DejParamGlobal(Klic & "Risre_", DefValue)
    End Function

    Public Enum ESignAlgor
      Nepodepisovat
      RSA_SHA1
      RSA_SHA256
    End Enum

    Public Shared Sub ResetCache()
      _UrlBase = Nothing
      _UrlRop = Nothing
      _UrlRopInfo = Nothing
      _UrlRezer = Nothing
      _UrlRezerAkt = Nothing
      _UrlSet = -1
      _CertJeVDb = Nothing
      _SignCert = ESignAlgor.Nepodepisovat
      _KopirovatRop = False
    End Sub

    Public Shared Sub UlozRisre(ByVal Klic As String, ByVal Hodnota As String)
      Nastaveni.Globalni.UlozGlobalni(Klic & "Risre_", Hodnota)
    End Sub

    Public Shared ReadOnly Property UrlBase() As String
      Get
        If _UrlBase Is Nothing Then _UrlBase = DejParamRisre("UrlBase", "https://portal3.statnipokladna.gov.cz/risre/ws/")
        Return _UrlBase
      End Get
    End Property
    Public Shared ReadOnly Property UrlRop() As String
      Get
        If _UrlRop Is Nothing Then _UrlRop = DejParamRisre("UrlRop", "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_ROP")
        Return _UrlRop
      End Get
    End Property
    Public Shared ReadOnly Property UrlRopInfo() As String
      Get
        If _UrlRopInfo Is Nothing Then _UrlRopInfo = DejParamRisre("UrlRopInfo", "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_ROP")
        Return _UrlRopInfo
      End Get
    End Property
    Public Shared ReadOnly Property UrlRezer() As String
      Get
        If _UrlRezer Is Nothing Then _UrlRezer = DejParamRisre("UrlRezer", "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ")
        Return _UrlRezer
      End Get
    End Property
    Public Shared ReadOnly Property UrlRezerAkt() As String
      Get
        If _UrlRezerAkt Is Nothing Then _UrlRezerAkt = DejParamRisre("UrlRezerAkt", "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ_AKT")
        Return _UrlRezerAkt
      End Get
    End Property
    Public Shared ReadOnly Property UrlSet() As Short
      Get
        ' The string parameter is converted implicitly to Short; the default "0" gives 0.
        If _UrlSet = -1 Then _UrlSet = DejParamRisre("UrlSet", "0")
        Return _UrlSet
      End Get
    End Property
    Public Shared ReadOnly Property CertJeVDb() As Boolean
      Get
        If _CertJeVDb Is Nothing Then _CertJeVDb = DejParamRisre("CertJeVDb", "0")
        Return IIf(_CertJeVDb = "1", True, False)
      End Get
    End Property
    Public Shared ReadOnly Property SignCert As ESignAlgor
      Get
        ' The parameter string is converted implicitly to the enum by its numeric value. The
        ' default "2" gives RSA_SHA256, because the members count from 0 in declaration order.
        If _SignCert = ESignAlgor.Nepodepisovat Then _SignCert = DejParamRisre("SignCert", "2")
        Return _SignCert
      End Get
    End Property
  End Class

  Public Class SAU
    ''' <summary>
    ''' Counts the links from the user's login through the user's groups to functions with the given
    ''' code, limited to groups assigned to the application with prefix 'USP'. Any count above zero
    ''' means the function is enabled; for example, two matching groups give 2 and return True.
    ''' </summary>
    Public Shared Function JeAktivovanaFunkceProUzivatele(ByVal FxUzivatel As String, ByVal KodFunkce As Integer) As Boolean
      Dim SqlText As String
      SqlText = "SELECT COUNT(*) FROM skupfun" _
              & " INNER JOIN uzivsk ON(skupfun.id_skup = uzivsk.id_skup)" _
              & " INNER JOIN aplskup ON(aplskup.id_skup = uzivsk.id_skup)" _
              & " INNER JOIN aplikace ON (aplikace.id_apl = aplskup.id_apl)" _
              & "INNER JOIN uzivatel ON (uzivatel.id_uziv = uzivsk.id_uziv)" _
              & " INNER JOIN aplfun ON (aplfun.id_fun = skupfun.id_fun)" _
              & " WHERE aplikace.prefix_apl = 'USP'" _
              & " AND uzivatel.login_uziv = ?" _
              & " AND aplfun.kod_fun = ?"

      Dim JeAktivovano As Boolean = False
      Using Conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd As New OleDb.OleDbCommand(SqlText, Conn)
          Cmd.Parameters.Add(New OleDb.OleDbParameter("login_uziv", OleDb.OleDbType.VarChar)).Value = FxUzivatel
          ' Parameters bind in placeholder order: first the login, then the function code.
          Cmd.Parameters.Add(New OleDb.OleDbParameter("kod_fun", OleDb.OleDbType.SmallInt)).Value = KodFunkce
          JeAktivovano = Cmd.ExecuteScalar > 0
        End Using
        Conn.Close()
      End Using
      Return JeAktivovano
    End Function
  End Class

End Class
