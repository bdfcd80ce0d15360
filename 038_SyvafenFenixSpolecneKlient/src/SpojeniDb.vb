Imports System.Data.OleDb
Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient.Routines

''' <summary>
''' Connects the client to its SQL Server or Oracle database over OLE DB and authenticates the
''' application user. The Pripojit overloads and TryPripojit run the logon. They open a connection,
''' authenticate through Fenix.Security, show messages and offer a password change, then store the
''' last values in the shared registry section under SUBKEY. The class also holds a logpwd
''' credential table packed into 16-bit columns and XOR-encoded with Sifruj, readers for registry
''' and ini settings, SQL Server client alias lookups, and shared helpers that probe tables and
''' convert data reader values.
''' </summary>
Public Class SpojeniDb

    'Konstanty klice pro registr
    Friend Shared ReadOnly SUBKEY As String = "\Login"

    ''' <summary>
    ''' Each SpojeniDb has its own instance. TryPripojit, ShowAuthenticationErrorWhenNecessary and
    ''' inputAndChangePwdUserFenix read its attempt counter, remaining days and temp-password
    ''' settings after AuthenticateUser has run, so those reads belong to the last
    ''' OveritUzivateleFenix call on this instance.
    ''' </summary>
    Dim _userPasswordRoutines As New Fenix.Security.UserPasswordRoutines
    Friend ReadOnly Property FxUserPasswordRoutines() As Fenix.Security.UserPasswordRoutines
        Get
            Return _userPasswordRoutines
        End Get
    End Property

    'Konstanty polozek pro registr
    Friend Shared ReadOnly UZIV_LOGIN As String = "User"
    ''' <summary>
    ''' Value names read and written under SUBKEY by SaveValuesOnConnect, GetConnString and
    ''' NaplnOleDbProviders; a renamed constant no longer finds values written under the old name.
    ''' </summary>
    Friend Shared ReadOnly SERVER As String = "DbServer"
    Friend Shared ReadOnly DATABASE As String = "DbDatabase"
    Friend Shared ReadOnly DB_LOGIN As String = "DbLogin"
    ''' <summary>
    ''' This value holds the database password in the form produced by EncryptPwd (XOR, then hex),
    ''' so it is written through SetDbHesloReg and read through GetDbHesloReg.
    ''' </summary>
    Friend Shared ReadOnly DB_PWD As String = "pwl"
    Friend Shared ReadOnly INTEGRATED As String = "IntegSecur"
    Friend Shared ReadOnly PROVIDER As String = "Provider"
    Friend Shared ReadOnly PROFIL As String = "Profil"
    Friend Shared ReadOnly WIN_UCET As String = "WinUcet"
    ''' <summary>
    ''' SaveValuesOnConnect writes the provider prefix here, and GetConnString compares it with the
    ''' SQL Server prefix to decide whether to add Initial Catalog.
    ''' </summary>
    Friend Shared ReadOnly PROVIDER_STRING As String = "ProviderString"

    ''' <summary>
    ''' The ini file lies beside the executable and is named after the assembly: assembly Foo in
    ''' C:\App gives C:\App\Foo.ini. GetLogonProfileFromIni reads it, and GetAutoConnString prefers
    ''' it over the registry.
    ''' </summary>
    Public Shared ReadOnly IniFileName As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".ini"

    ''' <summary>
    ''' Both timeouts appear only in the warning text TryPripojit shows on the third and sixth
    ''' failed attempt; nothing here enforces a block.
    ''' </summary>
    Const temporarilyDbBlockTimeout_1 As Integer = 5   'Temporarily blocked timeout 5 minutes
    Const temporarilyDbBlockTimeout_2 As Integer = 15  'Temporarily blocked timeout 15 minutes

    ''' <summary>
    ''' The numeric values matter. SaveValuesOnConnect stores CStr of the enum, which is 0, 1 or 2,
    ''' and NaplnOleDbProviders uses that number directly as the combo box index; this lines up
    ''' because the items are added in the same order.
    ''' </summary>
    Public Enum ESupportedProviders
        ''' <summary>
        ''' Unknown becomes combo index -1, which means no selection, and BuildConnectionString and
        ''' the GetConnString overloads throw for it.
        ''' </summary>
        Unknown = -1
        MSSQL_OLEDB      'Microsoft OLEDB Provider for SQL Server
        ''' <summary>
        ''' BuildConnectionString, GetAutoConnString and the five-argument GetConnString have no
        ''' branch for this member and throw. OveritUzivateleFenix maps it to "ORA", and
        ''' SaveValuesOnConnect stores an empty provider string for it.
        ''' </summary>
        Oracle_MS_OLEDB  'Microsoft OLEDB Provider for Oracle (Legacy support)
        Oracle_Ora_OLEDB 'OLEDB Provider for Oracle
    End Enum

    Public Enum ETypUzivatele
        Standard
        Admin
        DBO
    End Enum

    ''' <summary>
    ''' TryPripojit accepts only OK for non-domain accounts, except that JednorazoveHeslo also
    ''' passes once a forced password change succeeds. ShowAuthenticationErrorWhenNecessary maps the
    ''' other members to messages.
    ''' </summary>
    Public Enum EUzivatelOveren
        OK
        Neexistuje = 1
        ChybneHeslo = 2
        ''' <summary>
        ''' Neoveren is the default for a new ConnectionInfo. TryPripojit also sets it when the
        ''' connection does not end up in the Open state, and ShowAuthenticationErrorWhenNecessary
        ''' shows nothing for it.
        ''' </summary>
        Neoveren = 3
        ResetovaneHeslo = 4
        JednorazoveHeslo = 5
        ExpirovaneHeslo = 6
        ExpirovaneHesloJednorazove = 7
        DocasneZablokovano = 8
        ChybaPrihlasovani = 9
    End Enum

    ''' <summary>
    ''' Carries one logon attempt: the input (provider, server, credentials, WithDialog) and the
    ''' results written back by TryPripojit and OveritUzivateleFenix (JeSpojeniOK, UzivatelOveren,
    ''' IdUziv, user type, organisation, ConnString). All fields are public and mutable, so the same
    ''' instance is filled in place as it passes through the logon chain.
    ''' </summary>
    Public Class ConnectionInfo
        Implements ICloneable

        Public Provider As ESupportedProviders
        Public DSN As String
        Public Server As String
        Public Database As String
        Public FxUzivatel As String
        Public FxUzivPWD As String
        Public DbLogin As String
        Public DbLoginPWD As String
        Public TypUzivatele As ETypUzivatele
        Public IdUziv As Long
        Public OsobaOrganizaceUid As String
        Public OsobaOrganizaceNazev As String
        Public ConnString As String
        ''' <summary>
        ''' Set True by TryPripojit only after the OleDbConnection reached the Open state; it says
        ''' nothing about whether the user was authenticated.
        ''' </summary>
        Public JeSpojeniOK As Boolean = False
        Public UzivatelOveren As EUzivatelOveren = EUzivatelOveren.Neoveren
        ''' <summary>
        ''' Decides whether TryPripojit may continue with a non-OK state through prompts and
        ''' password change. It also selects the short or the detailed wording in
        ''' ShowAuthenticationErrorWhenNecessary.
        ''' </summary>
        Public WithDialog As Boolean = False

        ''' <summary>
        ''' SQL Server gets Server as Data Source and Database as Initial Catalog; Oracle uses only
        ''' Server, login and password and ignores Database. With Server "srv", Database "db",
        ''' DbLogin "u" and DbLoginPWD "p" the result is "Provider=SQLOLEDB.1;Persist Security
        ''' Info=True;Data Source=srv;Initial Catalog=db;User ID=u;Password=p". Values are joined as
        ''' they are, so a value containing ";" splits into extra keys.
        ''' </summary>
        Public Function BuildConnectionString() As String

            Select Case Provider
                Case ESupportedProviders.MSSQL_OLEDB
                    Return "Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=" + Server + ";Initial Catalog=" + Database + ";User ID=" + DbLogin + ";Password=" + DbLoginPWD
                Case ESupportedProviders.Oracle_Ora_OLEDB
                    Return "Provider=OraOLEDB.Oracle;Data Source=" + Server + ";User ID=" + DbLogin + ";Password=" + DbLoginPWD
                ' Unknown and Oracle_MS_OLEDB both land here and throw.
                Case Else
                    Throw New Exception("Neočekávaný typ OLE DB Providera: " & Provider.ToString)
            End Select

        End Function

        ''' <summary>
        ''' Both conditions must hold: the connection opened and the state is OK. JednorazoveHeslo
        ''' or any other state gives False.
        ''' </summary>
        Friend Function IsAuthenticated() As Boolean
            Return JeSpojeniOK And UzivatelOveren = EUzivatelOveren.OK
        End Function

        ''' <summary>
        ''' Builds a one-line summary for error dialogs. Each pair is written as "key = value",
        ''' pairs are joined by "; ", empty values become "&lt;Prázdné&gt;", and both passwords
        ''' appear as "******" unless blank. Server "srv" with an empty Database starts "Server =
        ''' srv; Database = &lt;Prázdné&gt;; ...". showConnectionError embeds this text.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim res As New System.Text.StringBuilder()

            appendToStringPairWithReplacedEmptyValue(res, NameOf(Server), Server)
            appendToStringPairWithReplacedEmptyValue(res, NameOf(Database), Database)
            appendToStringPairWithReplacedEmptyValue(res, NameOf(DbLogin), DbLogin)
            appendMaskedIfValueIsNotEmpty(res, NameOf(DbLoginPWD), DbLoginPWD)
            appendToStringPairWithReplacedEmptyValue(res, "uživatel", FxUzivatel)
            appendMaskedIfValueIsNotEmpty(res, "heslo", FxUzivPWD)
            appendToStringPairWithReplacedEmptyValue(res, "ODBC DSN", DSN)
            appendToStringPairWithReplacedEmptyValue(res, NameOf(Provider), Provider.ToString())

            Return res.ToString()

        End Function

        ''' <summary>
        ''' Null and "" both print as the placeholder, so the output never shows a bare empty value.
        ''' </summary>
        Private Sub appendToStringPairWithReplacedEmptyValue(builder As System.Text.StringBuilder, key As String, value As String)
            If String.IsNullOrEmpty(value) Then
                appendToStringPairWithEmptyValue(builder, key)
                Return
            End If

            appendToStringPair(builder, key, value)
        End Sub

        Private Shared Sub appendToStringPairWithEmptyValue(builder As System.Text.StringBuilder, key As String)
            appendToStringPair(builder, key, "<Prázdné>")
        End Sub

        ''' <summary>
        ''' The separator is added only when the builder already has text, so the first pair has no
        ''' leading "; ".
        ''' </summary>
        Private Shared Sub appendToStringPair(builder As System.Text.StringBuilder, key As String, value As String)
            With builder
                If .Length > 0 Then
                    .Append("; ")
                End If

                .Append(key)
                .Append(" = ")
                .Append(value)
            End With
        End Sub

        ''' <summary>
        ''' A non-blank password always becomes six asterisks, so the text shows only whether a
        ''' password exists, not its length.
        ''' </summary>
        Private Sub appendMaskedIfValueIsNotEmpty(result As System.Text.StringBuilder, key As String, value As String)

            If StringRoutines.IsBlank(value) Then
                appendToStringPairWithEmptyValue(result, key)
                Return
            End If

            appendToStringPair(result, key, "******")

        End Sub

        ''' <summary>
        ''' MemberwiseClone makes a shallow copy. All fields are strings, enums or value types, so
        ''' assigning a field on the copy leaves the source instance unchanged.
        ''' </summary>
        Public Function Clone() As ConnectionInfo
            Return CType(ICloneable_Clone(), ConnectionInfo)
        End Function

        Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

    End Class

    ''' <summary>
    ''' zmenitHesloUzivatele uses this value, 32767 (the largest signed 16-bit number), as the upper
    ''' bound for a packed pair of characters headed for the SmallInt columns of logpwd.
    ''' </summary>
    Public Const PWD_REMAINING_DAYS_NOT_SET As Integer = Short.MaxValue

    ''' <summary>
    ''' Fills the organisation fields from the table uzivatel_osoba_ors when that table exists. Both
    ''' fields are cleared first, so an absent table or no row leaves empty strings; with several
    ''' rows, the last row read wins.
    ''' </summary>
    Private Sub nastavOsobuOrganizace(ByRef ci As ConnectionInfo, conn As OleDbConnection)
        ci.OsobaOrganizaceNazev = ""
        ci.OsobaOrganizaceUid = ""
        If ExistujeTabulka("uzivatel_osoba_ors", conn) Then
            Dim commandText As String = "Select uid_osoba_org, nazev_osoba_org FROM uzivatel_osoba_ors WHERE id_uziv=" & Val(ci.IdUziv)
            Using cmd As New OleDbCommand(commandText, conn)
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    While reader.Read
                        ci.OsobaOrganizaceUid = reader.Item(0)
                        ci.OsobaOrganizaceNazev = reader.Item(1)
                    End While
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reads the domain stored in sau_uziv_nast (row id_login 0, item DomainName). With no row,
    ''' ExecuteScalar returns Nothing, and VB's Trim turns that into "", so the result is never
    ''' Nothing.
    ''' </summary>
    Private Function dejSauDomena(conn As OleDbConnection) As String
        Dim result As String = ""
        Dim commandText As String = "Select hodnota_polozky FROM sau_uziv_nast WHERE id_login=0  And nazev_polozky='DomainName'"
        Using cmd As New OleDbCommand(commandText, conn)
            result = Trim(CType(cmd.ExecuteScalar, String))
        End Using
        Return result
    End Function

    ''' <summary>
    ''' On failure, the provider's exception becomes the inner exception of a general connection
    ''' error. TryPripojit catches that error and shows it through showConnectionError.
    ''' </summary>
    Private Shared Function openDbConnection(ByRef ci As ConnectionInfo) As OleDbConnection

        Dim oneTimeUseConnection As New OleDbConnection(ci.BuildConnectionString())
        Dim thrown As Exception = Nothing
        Dim conn As OleDbConnection = tryOpenDbConnection(ci, thrown)
        If conn Is Nothing AndAlso thrown IsNot Nothing Then
            Throw New Exception("Chyba při pokusu o připojení k databázi!", thrown)
        End If
        Return conn
    End Function

    ''' <summary>
    ''' A failed Open does not throw here: the method returns Nothing and passes the exception back
    ''' through Ex. BuildConnectionString can still throw first, for Unknown or Oracle_MS_OLEDB.
    ''' </summary>
    Private Shared Function tryOpenDbConnection(ByRef ci As ConnectionInfo, ByRef Ex As Exception) As OleDbConnection

        Dim res As New OleDbConnection(ci.BuildConnectionString())
        Try
            res.Open()
        Catch thrown As Exception
            Ex = thrown
            res = Nothing
        End Try
        Return res

    End Function

    ''' <summary>
    ''' Authenticates the application user through Fenix.Security. The provider is mapped to "SQL"
    ''' or "ORA", and the database parameters are passed to a Fenix.Security.Connection. Then
    ''' FxUserPasswordRoutines.AuthenticateUser runs with the entered name, password and WithDialog
    ''' flag, and user id, name, type and organisation are copied back into ci from the shared
    ''' Connection properties. operationToken is passed ByRef to AuthenticateUser; TryPripojit later
    ''' hands the same object to SendTempPwd and SendNewTempPwd.
    ''' </summary>
    Friend Function OveritUzivateleFenix(ci As ConnectionInfo, conn As OleDbConnection, Optional ByRef operationToken As Object = Nothing) As EUzivatelOveren

        Dim client As New Fenix.Security.Connection()
        Dim dbProviderType As String

        Select Case ci.Provider
            Case ESupportedProviders.MSSQL_OLEDB
                dbProviderType = "SQL"
            Case ESupportedProviders.Oracle_MS_OLEDB, ESupportedProviders.Oracle_Ora_OLEDB
                dbProviderType = "ORA"
        End Select

        client.SetDbConnection(dbProviderType, ci.Server, ci.Database, ci.DbLogin, ci.DbLoginPWD, SystemTools.GetCurrentAppShortCut)

        Dim state = Fenix.Security.UserPasswordSecurity.UserAuthenticationStateEnum.DatabaseAccountUnusable

        state = FxUserPasswordRoutines.AuthenticateUser(ci.FxUzivatel, ci.FxUzivPWD, ci.WithDialog, operationToken)

        ' ci.FxUzivatel is replaced with the name from Fenix.Security.Connection, so later steps
        ' such as the password change and SaveValuesOnConnect use that value instead of the typed
        ' one.
        ci.IdUziv = Fenix.Security.Connection.IdUziv
        ci.FxUzivatel = Fenix.Security.Connection.FxUzivatel
        ci.TypUzivatele = Fenix.Security.Connection.TypUzivatele
        ci.OsobaOrganizaceUid = Fenix.Security.Connection.OsobaOrganizaceUid
        ci.OsobaOrganizaceNazev = Fenix.Security.Connection.OsobaOrganizaceNazev

        ' The state is stored in ci and also returned; TryPripojit assigns the return value to the
        ' same field again.
        ci.UzivatelOveren = state
        Return ci.UzivatelOveren

    End Function

    ''' <summary>
    ''' Compares the domain part of a Windows user name with the domain read by dejSauDomena,
    ''' ignoring case under the current culture. No return type is declared, so the Boolean comes
    ''' back typed as Object.
    ''' </summary>
    Private Function isDomainCorrect(domainUserName As String, conn As OleDbConnection)

        Dim userDomainName As String = Routines.WindowsIdentityRoutines.ExtractDomainName(domainUserName)
        Dim sauDomainName As String = dejSauDomena(conn)

        Return userDomainName.Equals(sauDomainName, StringComparison.CurrentCultureIgnoreCase)

    End Function

    ''' <summary>
    ''' Checks a name and password against logpwd by scanning every row. A row stores the
    ''' XOR-encoded login in up to ten SmallInt words, two characters per word, with its length, and
    ''' the encoded password in up to eight words with its length. The login is unpacked, decoded
    ''' with Sifruj and compared after trimming; only on a match is the password unpacked and
    ''' compared. The first full match returns OK.
    ''' </summary>
    Friend Shared Function overitHesloUzivatele(ByRef ci As ConnectionInfo, conn As OleDbConnection) As EUzivatelOveren
        Dim iLogLen As Integer, sLogStr As String, k As Integer
        Dim iLogIn(19) As Integer
        Dim bExtendPwd As Boolean = True
        ' The return variable starts as ChybneHeslo, so ending the loop without a full match gives
        ' that value, including for an empty table or an unknown login.
        overitHesloUzivatele = EUzivatelOveren.ChybneHeslo
        Dim commandText As String = "SELECT loglen,log12,log34,log56,log78"
        ' bExtendPwd is fixed True above, so the 20-column layout is always used: index 0 is
        ' loglen, 1 to 10 the login words, 11 pwdlen, and 12 to 19 the password words. The short
        ' layout would be 0 loglen, 1 to 4 login, 5 pwdlen, 6 to 13 password.
        If bExtendPwd Then commandText += ",log9a,logbc,logde,logfg,loghi,logjk"
        commandText += ",pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg"
        commandText += " FROM logpwd"
        Using cmd As New OleDbCommand(commandText, conn)
            Using reader As OleDbDataReader = cmd.ExecuteReader
                While reader.Read()
                    iLogLen = reader.Item(0)
                    ' IIf returns Object, so the bound 19 is converted at run time. iLogIn(0) is
                    ' never filled, because loglen is kept in iLogLen.
                    For k = 1 To IIf(bExtendPwd, 19, 13)
                        iLogIn(k) = reader.Item(k)
                    Next
                    k = 1 : sLogStr = ""
                    ' Unpacks two characters per word, high byte first, until loglen characters
                    ' are produced. With loglen 3, word 1 = 16706 (65*256+66) and word 2 = 17152
                    ' (67*256): the first pass adds "A" and "B", the second adds "C", and the
                    ' count reaches 0. An odd length stops after the high byte of the last word.
                    Do While iLogLen > 0
                        sLogStr = sLogStr & Chr(CType((iLogIn(k) And 65280) / 256, Integer))
                        iLogLen = iLogLen - 1 : If iLogLen <= 0 Then Exit Do
                        sLogStr = sLogStr & Chr(iLogIn(k) And 255)
                        iLogLen = iLogLen - 1 : k = k + 1
                    Loop
                    ' Sifruj XORs in place, so the same call encodes and decodes.
                    Sifruj(sLogStr, "heslo")
                    ' Rows whose login does not match are skipped, and scanning goes on, so a
                    ' later row with the same login can still match.
                    If Trim(sLogStr) = Trim(ci.FxUzivatel) Then
                        sLogStr = "" 'Poznamka: rozbaleni hesla zvlast zde neni razeno jako chyba
                        ' Switches to the password part: length from pwdlen (index 11) and words
                        ' starting at index 12, or 5 and 6 in the short layout.
                        iLogLen = IIf(bExtendPwd, iLogIn(11), iLogIn(5)) : k = IIf(bExtendPwd, 12, 6)
                        Do While iLogLen > 0
                            sLogStr = sLogStr & Chr(CType((iLogIn(k) And 65280) / 256, Integer))
                            iLogLen = iLogLen - 1 : If iLogLen <= 0 Then Exit Do
                            sLogStr = sLogStr & Chr(iLogIn(k) And 255)
                            iLogLen = iLogLen - 1 : k = k + 1
                        Loop
                        Sifruj(sLogStr, "heslo")
                        If Trim(sLogStr) = Trim(ci.FxUzivPWD) Then Return EUzivatelOveren.OK
                    End If
                End While
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores a new password for ci.FxUzivatel in logpwd. It looks for the row whose decoded login
    ''' matches and prepares an UPDATE of the password columns, keyed on that row's login words. If
    ''' no row matches, it calls itself with nove True, which packs the encoded login and password
    ''' into an INSERT. The statement runs in a ReadCommitted transaction. On success, ci.FxUzivPWD
    ''' gets the new plain password and the result is True. Any exception shows a message box, rolls
    ''' back and returns False.
    ''' </summary>
    Friend Shared Function zmenitHesloUzivatele(ByRef ci As ConnectionInfo, conn As OleDbConnection, ByVal heslo As String, ByVal nove As Boolean, Optional ByVal generated As Boolean = False) As Boolean
        Dim iLogLen As Integer, sLogStr As String, k As Integer, iPwdLen As Integer
        Dim iLogIn(19) As Integer
        Dim bExtendPwd As Boolean = True
        Dim sSqlType As String = ""
        Dim sSqlCmd As String = ""
        ' The plain text is kept here because Sifruj later encodes the local heslo in place, and
        ' ci.FxUzivPWD must receive the unencoded password.
        Dim sHeslo = heslo
        ' A copy of the user name, which the nove branch encodes in place without touching
        ' ci.FxUzivatel.
        Dim sSqlCheck = ci.FxUzivatel
        Dim bExists = False
        Dim oTransaction As OleDbTransaction = Nothing
        Try
            sLogStr = "SELECT loglen,log12,log34,log56,log78"
            If bExtendPwd Then sLogStr = sLogStr + ",log9a,logbc,logde,logfg,loghi,logjk"
            sLogStr = sLogStr + ",pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg"
            sLogStr = sLogStr + " FROM logpwd"
            Using cmd As New OleDbCommand(sLogStr, conn)
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    ' With nove True the body runs even when Read finds no row. That branch always
                    ' leaves through Exit While or Return False, so it never runs twice.
                    While reader.Read() OrElse nove
                        ' In nove mode with an empty table no row is loaded; the words stay zero,
                        ' and the unpacked login is an empty string.
                        If reader.HasRows Then
                            iLogLen = reader.Item(0) : iPwdLen = iLogLen
                            For k = 1 To IIf(bExtendPwd, 19, 13) : iLogIn(k) = reader.Item(k) : Next
                        End If
                        k = 1 : sLogStr = ""
                        Do While iLogLen > 0
                            sLogStr = sLogStr & Chr(CType((iLogIn(k) And 65280) / 256, Integer))
                            iLogLen = iLogLen - 1 : If iLogLen <= 0 Then Exit Do
                            sLogStr = sLogStr & Chr(iLogIn(k) And 255)
                            iLogLen = iLogLen - 1 : k = k + 1
                        Loop
                        Sifruj(sLogStr, "heslo")
                        ' In nove mode the condition is always true, so the first pass builds the
                        ' INSERT whatever row was read.
                        If Trim(sLogStr) = Trim(sSqlCheck) Or nove Then
                            If nove Then
                                ' Clears the ten login words, so a shorter name leaves zeros
                                ' behind it instead of data from the row just read.
                                For k = 1 To IIf(bExtendPwd, 10, 4) : iLogIn(k) = 0 : Next
                                ' The length comes from the trimmed plain name; characters are
                                ' then taken from the encoded copy at positions 1, 2, 3…, because
                                ' Len - iLogLen + 1 counts up while iLogLen counts down.
                                iPwdLen = Len(Trim(sSqlCheck)) : iLogLen = iPwdLen : k = 1
                                Sifruj(sSqlCheck, "heslo")
                                Do While iLogLen > 0
                                    ' The first character of each pair goes into the high byte:
                                    ' code 65 gives 16640. The next one is added as the low byte,
                                    ' so "AB" becomes 16706, the reverse of the unpacking loop. A
                                    ' high byte of 128 or more, such as 200*256 = 51200, exceeds
                                    ' 32767.
                                    iLogIn(k) = (Asc(Mid$(sSqlCheck, Len(Trim(sSqlCheck)) - iLogLen + 1, 1)) And 255) * 256
                                    ' With generated True, a word above 32767 ends the method with
                                    ' False before any statement runs.
                                    If iLogIn(k) > PWD_REMAINING_DAYS_NOT_SET And generated Then Return False
                                    iLogLen = iLogLen - 1 : If iLogLen <= 0 Then Exit Do
                                    iLogIn(k) = iLogIn(k) + (Asc(Mid$(sSqlCheck, Len(Trim(sSqlCheck)) - iLogLen + 1, 1)) And 255)
                                    If iLogIn(k) > PWD_REMAINING_DAYS_NOT_SET And generated Then Return False
                                    iLogLen = iLogLen - 1 : k = k + 1
                                Loop
                            End If
                            ' Clears the eight password words, so a shorter new password leaves
                            ' zeros after its last character.
                            sLogStr = "" : For k = IIf(bExtendPwd, 12, 6) To IIf(bExtendPwd, 19, 13) : iLogIn(k) = 0 : Next
                            k = IIf(bExtendPwd, 12, 6)
                            Sifruj(heslo, "heslo")
                            ' XOR maps one character to one character, so the encoded length
                            ' equals the plain length written to pwdlen.
                            iLogLen = Len(heslo)
                            Do While iLogLen > 0
                                iLogIn(k) = (Asc(Mid$(heslo, Len(heslo) - iLogLen + 1, 1)) And 255) * 256
                                If iLogIn(k) > PWD_REMAINING_DAYS_NOT_SET And generated Then Return False
                                iLogLen = iLogLen - 1 : If iLogLen <= 0 Then Exit Do
                                iLogIn(k) += (Asc(Mid$(heslo, Len(heslo) - iLogLen + 1, 1)) And 255)
                                If iLogIn(k) > PWD_REMAINING_DAYS_NOT_SET And generated Then Return False
                                iLogLen = iLogLen - 1 : k = k + 1
                            Loop
                            If nove Then
                                ' VALUES has no column list, so the row depends on the table's
                                ' column order. The values go in this order: loglen, log12 to
                                ' log78, pwdlen, pwd12 to pwdfg, then log9a to logjk, which places
                                ' login words 5 to 10 last.
                                sSqlType = "INSERT INTO logpwd VALUES (" & iPwdLen : sSqlType = sSqlType & "," & iLogIn(1)
                                sSqlType = sSqlType & "," & iLogIn(2) : sSqlType = sSqlType & "," & iLogIn(3)
                                sSqlType = sSqlType & "," & iLogIn(4)
                                If bExtendPwd Then
                                    sSqlType = sSqlType & "," & Len(heslo) : sSqlType = sSqlType & "," & iLogIn(12)
                                    sSqlType = sSqlType & "," & iLogIn(13) : sSqlType = sSqlType & "," & iLogIn(14)
                                    sSqlType = sSqlType & "," & iLogIn(15) : sSqlType = sSqlType & "," & iLogIn(16)
                                    sSqlType = sSqlType & "," & iLogIn(17) : sSqlType = sSqlType & "," & iLogIn(18)
                                    sSqlType = sSqlType & "," & iLogIn(19) : sSqlType = sSqlType & "," & iLogIn(5)
                                    sSqlType = sSqlType & "," & iLogIn(6) : sSqlType = sSqlType & "," & iLogIn(7)
                                    sSqlType = sSqlType & "," & iLogIn(8) : sSqlType = sSqlType & "," & iLogIn(9)
                                    sSqlType = sSqlType & "," & iLogIn(10) & ")"
                                Else
                                    sSqlType = sSqlType & "," & Len(heslo) : sSqlType = sSqlType & "," & iLogIn(6)
                                    sSqlType = sSqlType & "," & iLogIn(7) : sSqlType = sSqlType & "," & iLogIn(8)
                                    sSqlType = sSqlType & "," & iLogIn(9) : sSqlType = sSqlType & "," & iLogIn(10)
                                    sSqlType = sSqlType & "," & iLogIn(11) : sSqlType = sSqlType & "," & iLogIn(12)
                                    sSqlType = sSqlType & "," & iLogIn(13) & ")"
                                End If
                                sSqlCmd = "INSERT" : bExists = True
                                Exit While
                            Else
                                ' The UPDATE changes only pwdlen and the eight password words; its
                                ' WHERE clause is appended later from the matched row's login
                                ' words.
                                sSqlType = "UPDATE logpwd SET pwdlen=" & Len(heslo)
                                sSqlType = sSqlType & ",pwd12=" & iLogIn(IIf(bExtendPwd, 12, 6))
                                sSqlType = sSqlType & ",pwd34=" & iLogIn(IIf(bExtendPwd, 13, 7))
                                sSqlType = sSqlType & ",pwd56=" & iLogIn(IIf(bExtendPwd, 14, 8))
                                sSqlType = sSqlType & ",pwd78=" & iLogIn(IIf(bExtendPwd, 15, 9))
                                sSqlType = sSqlType & ",pwd9a=" & iLogIn(IIf(bExtendPwd, 16, 10))
                                sSqlType = sSqlType & ",pwdbc=" & iLogIn(IIf(bExtendPwd, 17, 11))
                                sSqlType = sSqlType & ",pwdde=" & iLogIn(IIf(bExtendPwd, 18, 12))
                                sSqlType = sSqlType & ",pwdfg=" & iLogIn(IIf(bExtendPwd, 19, 13))
                                sSqlCmd = "UPDATE" : bExists = True
                                Exit While
                            End If
                        End If
                    End While 'reader.Read
                End Using 'reader
            End Using 'cmd
            ' A user without a row gets one: the call repeats in nove mode, which inserts instead
            ' of updating.
            If Not bExists And Not nove Then Return zmenitHesloUzivatele(ci, conn, heslo, True, generated)
            If sSqlCmd = "" Then Return False
            ' The transaction covers only the single INSERT or UPDATE; the read above runs outside
            ' it.
            oTransaction = conn.BeginTransaction(IsolationLevel.ReadCommitted)
            If sSqlCmd = "INSERT" Then
                Using cmdSql As New OleDbCommand(sSqlType, conn, oTransaction)
                    cmdSql.ExecuteNonQuery()
                    oTransaction.Commit()
                End Using
            Else
                ' OLE DB parameters are positional, so the ? markers must be added below in the
                ' same order as log12 to logjk.
                sSqlType = sSqlType & " WHERE log12 = ? AND log34 = ? AND log56 = ? AND log78 = ?"
                If bExtendPwd Then sSqlType = sSqlType & " AND log9a = ? AND logbc = ? AND logde = ? AND logfg = ? AND loghi = ? AND logjk = ?"

                Using cmdSql As New OleDbCommand(sSqlType, conn, oTransaction)
                    cmdSql.Parameters.Add(New OleDbParameter("log12", OleDbType.SmallInt)).Value = iLogIn(1)
                    cmdSql.Parameters.Add(New OleDbParameter("log34", OleDbType.SmallInt)).Value = iLogIn(2)
                    cmdSql.Parameters.Add(New OleDbParameter("log56", OleDbType.SmallInt)).Value = iLogIn(3)
                    cmdSql.Parameters.Add(New OleDbParameter("log78", OleDbType.SmallInt)).Value = iLogIn(4)

                    If bExtendPwd Then
                        cmdSql.Parameters.Add(New OleDbParameter("log9a", OleDbType.SmallInt)).Value = iLogIn(5)
                        cmdSql.Parameters.Add(New OleDbParameter("logbc", OleDbType.SmallInt)).Value = iLogIn(6)
                        cmdSql.Parameters.Add(New OleDbParameter("logde", OleDbType.SmallInt)).Value = iLogIn(7)
                        cmdSql.Parameters.Add(New OleDbParameter("logfg", OleDbType.SmallInt)).Value = iLogIn(8)
                        cmdSql.Parameters.Add(New OleDbParameter("loghi", OleDbType.SmallInt)).Value = iLogIn(9)
                        cmdSql.Parameters.Add(New OleDbParameter("logjk", OleDbType.SmallInt)).Value = iLogIn(10)
                    End If

                    cmdSql.ExecuteNonQuery()
                    oTransaction.Commit()
                End Using
            End If
            ' Assigned only after the commit, so a failed write leaves the old password in ci.
            ci.FxUzivPWD = sHeslo : Return True

        Catch ex As Exception
            MsgBox(String.Format("Chyba při zápisu hesla:{0}{1}", Environment.NewLine, ex.Message), vbExclamation, "Připojování k databázi")
            ' Rollback errors are swallowed, so the message already shown stays the only one, and
            ' the method still returns False.
            Try
                If Not oTransaction Is Nothing Then oTransaction.Rollback()
            Catch

            End Try
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the logpwd row of ci.FxUzivatel. The row is found by decoding each row's login as in
    ''' overitHesloUzivatele, and the DELETE is keyed on its ten login words. Only the first
    ''' matching row is handled. The result is True once the scan ends, also when no row matched;
    ''' errors are rethrown wrapped in a deletion error.
    ''' </summary>
    Friend Shared Function vymazatHesloUzivatele(ByRef ci As ConnectionInfo, conn As OleDbConnection) As Boolean
        vymazatHesloUzivatele = False
        Dim iPwd(19) As Integer
        Try
            Dim iLogLen As Integer, sLogStr As String, k As Integer
            Dim commandText As String = "SELECT loglen,log12,log34,log56,log78,log9a,logbc,logde,logfg,loghi,logjk,pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg FROM logpwd"
            Using cmd As New OleDbCommand(commandText, conn)
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    While reader.Read()
                        iLogLen = reader.Item(0)
                        ' Always reads the extended 20-column layout; unlike the two methods
                        ' above, no bExtendPwd flag is involved.
                        For k = 1 To 19 : iPwd(k) = reader.Item(k) : Next
                        k = 1 : sLogStr = ""
                        Do While iLogLen > 0
                            sLogStr = sLogStr & Chr(CType((iPwd(k) And 65280) / 256, Integer))
                            iLogLen = iLogLen - 1 : If iLogLen <= 0 Then Exit Do
                            sLogStr = sLogStr & Chr(iPwd(k) And 255)
                            iLogLen = iLogLen - 1 : k = k + 1
                        Loop
                        Sifruj(sLogStr, "heslo")
                        If Trim(sLogStr) = Trim(ci.FxUzivatel) Then
                            Dim commandTextUserData As String = "DELETE FROM logpwd WHERE log12=? AND log34=? AND log56=? AND log78=? AND log9a=? AND logbc=? AND logde=? AND logfg=? AND loghi=? AND logjk=?"
                            Using cmdUserData As New OleDbCommand(commandTextUserData, conn)
                                cmdUserData.Parameters.Add(New OleDbParameter("log12", OleDbType.SmallInt)).Value = iPwd(1)
                                cmdUserData.Parameters.Add(New OleDbParameter("log34", OleDbType.SmallInt)).Value = iPwd(2)
                                cmdUserData.Parameters.Add(New OleDbParameter("log56", OleDbType.SmallInt)).Value = iPwd(3)
                                cmdUserData.Parameters.Add(New OleDbParameter("log78", OleDbType.SmallInt)).Value = iPwd(4)
                                cmdUserData.Parameters.Add(New OleDbParameter("log9a", OleDbType.SmallInt)).Value = iPwd(5)
                                cmdUserData.Parameters.Add(New OleDbParameter("logbc", OleDbType.SmallInt)).Value = iPwd(6)
                                cmdUserData.Parameters.Add(New OleDbParameter("logde", OleDbType.SmallInt)).Value = iPwd(7)
                                cmdUserData.Parameters.Add(New OleDbParameter("logfg", OleDbType.SmallInt)).Value = iPwd(8)
                                cmdUserData.Parameters.Add(New OleDbParameter("loghi", OleDbType.SmallInt)).Value = iPwd(9)
                                cmdUserData.Parameters.Add(New OleDbParameter("logjk", OleDbType.SmallInt)).Value = iPwd(10)
                                cmdUserData.ExecuteNonQuery()
                            End Using
                            Exit While
                        End If
                    End While 'reader.Read
                End Using 'reader
            End Using 'cmd
            vymazatHesloUzivatele = True
        Catch ex As Exception
            Throw New Exception("Chyba při pokusu o vymazání hesla" & Chr(160) & "!", ex)
        End Try
    End Function

    ''' <summary>
    ''' XORs each character of vstup in place with the key, repeated cyclically; applying it twice
    ''' with the same key restores the input. The index maps k to 1..z: k Mod z covers 1 to z-1, and
    ''' when it is 0, CInt(True) = -1 turns 0 - z*(-1) into z. With key "heslo" (z = 5), k = 4 uses
    ''' "l", k = 5 uses "o", and k = 6 wraps to "h". An empty key makes z 0, and Mod then throws
    ''' DivideByZeroException.
    ''' </summary>
    Friend Shared Sub Sifruj(ByRef vstup As String, ByVal klic As String)
        Dim k As Integer, i As Integer, z As Integer
        z = Len(klic)
        For k = 1 To Len(vstup)
            i = Asc(Mid(klic, (k Mod z) - (z * CInt(k Mod z = 0)), 1)) 'modul se zavorkami je raz.ostatek pres samo k%kl$ !!!
            Mid(vstup, k, 1) = Chr(Asc(Mid(vstup, k, 1)) Xor i)
        Next
    End Sub

    ''' <summary>
    ''' Reverses EncryptPwd on the stored registry value; if the registry returns the default "",
    ''' the decoded result is "" as well.
    ''' </summary>
    Friend Shared Function GetDbHesloReg() As String
        Return DecryptPwd(Registr.CtiSpolReg(DB_PWD, "", SUBKEY))
    End Function

    ''' <summary>
    ''' Returns True whenever the registry write call returns; exceptions from it are not caught
    ''' here.
    ''' </summary>
    Friend Shared Function SetDbHesloReg(ByVal pwd As String) As Boolean
        pwd = EncryptPwd(pwd)
        Registr.PisSpolReg(DB_PWD, pwd, Microsoft.Win32.RegistryValueKind.String, SUBKEY)
        Return True
    End Function

    ''' <summary>
    ''' XOR comes first and hex second; DecryptPwd undoes the two steps in reverse order.
    ''' </summary>
    Friend Shared Function EncryptPwd(ByVal pwd As String) As String
        Sifruj(pwd, "heslo")
        Return CtiPisHeslo(pwd, True)
    End Function

    Friend Shared Function DecryptPwd(ByVal pwdEncrypted As String) As String
        Dim result = CtiPisHeslo(pwdEncrypted, False)
        Sifruj(result, "heslo")
        Return result
    End Function

    ''' <summary>
    ''' co selects the direction: non-zero encodes (True converts to -1). Encoding writes each
    ''' character code as two hex digits, padding single digits with "0", and prefixes the number of
    ''' hex digits as two decimals. "ab" gives "6162" and then "046162". Decoding reads the count,
    ''' takes that many digits after it and turns each pair back into a character, so "046162" gives
    ''' "ab".
    ''' </summary>
    Friend Shared Function CtiPisHeslo(ByVal Strg As String, ByVal co As Integer) As String
        Dim S As String
        CtiPisHeslo = ""
        Dim i As Integer
        Dim sst As String
        If co Then
            Dim k As Integer
            k = Len(Strg)
            For i = 1 To k
                sst = Hex(Asc(Mid(Strg, i, 1)))
                If Len(sst) = 1 Then sst = "0" & sst
                S = S & sst
            Next
            S = Format(Len(S), "00") & S
            CtiPisHeslo = S
        Else
            ' Val of the first two characters sets how many hex digits are read; anything after
            ' them is ignored.
            Strg = Mid(Strg, 3, Val(Left(Strg, 2)))
            S = ""
            For i = 1 To Len(Strg) Step 2
                sst = Mid(Strg, i, 2)
                S = S & Chr(Val("&H" & sst))
            Next
            CtiPisHeslo = S
        End If
    End Function

    ''' <summary>
    ''' Builds a connection string from the last values saved under SUBKEY, with the password from
    ''' GetDbHesloReg. ProviderString defaults to the SQL Server prefix, and Initial Catalog is
    ''' added only when the stored prefix equals that default exactly. The Oracle prefix saved by
    ''' SaveValuesOnConnect therefore gives "Provider=OraOLEDB.Oracle;Data Source=srv;User
    ''' ID=...;Password=...".
    ''' </summary>
    Friend Shared Function GetConnString() As String
        Dim sDefStr = "Provider=SQLOLEDB.1;Persist Security Info=True;"
        Dim sProviderStr As String = Registr.CtiSpolReg(PROVIDER_STRING, sDefStr, SUBKEY)
        Dim result As String = sProviderStr + "Data Source=" + Registr.CtiSpolReg(SERVER, "", SUBKEY)
        If sDefStr = sProviderStr Then
            result += ";Initial Catalog=" + Registr.CtiSpolReg(DATABASE, "", SUBKEY)
        End If
        result += ";User ID=" + Registr.CtiSpolReg(DB_LOGIN, "", SUBKEY) + ";Password=" + GetDbHesloReg()
        Return result
    End Function

    ''' <summary>
    ''' Opens and closes one connection with ConnectionKeeper.ConnString before releasing the pool.
    ''' Every exception is ignored, so when the open fails the pool is not released.
    ''' </summary>
    Friend Shared Sub ReleaseObjectPool()
        Try
            Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
                Conn.Open()
                Conn.Close()
                OleDbConnection.ReleaseObjectPool() 'Uvolneni pripojovych ODBC-objektu
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub SaveValuesOnConnect(ci As ConnectionInfo)
        With ci
            Registr.PisSpolReg(PROVIDER, CStr(.Provider), Microsoft.Win32.RegistryValueKind.String, SUBKEY)
            Registr.PisSpolReg(SERVER, .Server, Microsoft.Win32.RegistryValueKind.String, SUBKEY)
            Registr.PisSpolReg(DATABASE, .Database, Microsoft.Win32.RegistryValueKind.String, SUBKEY)
            Registr.PisSpolReg(DB_LOGIN, .DbLogin, Microsoft.Win32.RegistryValueKind.String, SUBKEY)
            ' IsValidCurrentWindowsIdentityName is stored as "True" or "False" under WinUcet.
            If InStr(.FxUzivatel, "\") = 0 Then Registr.PisSpolReg(UZIV_LOGIN, .FxUzivatel, Microsoft.Win32.RegistryValueKind.String, SUBKEY)
            SetDbHesloReg(ci.DbLoginPWD)
            Registr.PisSpolReg(WIN_UCET, CStr(WindowsIdentityRoutines.IsValidCurrentWindowsIdentityName(ci.FxUzivatel)), Microsoft.Win32.RegistryValueKind.String, SUBKEY)

            Dim sDefStr As String = ""
            Select Case .Provider
                Case ESupportedProviders.MSSQL_OLEDB
                    sDefStr = "Provider=SQLOLEDB.1;Persist Security Info=True;"
                Case ESupportedProviders.Oracle_Ora_OLEDB
                    sDefStr = "Provider=OraOLEDB.Oracle;"
            End Select
            Registr.PisSpolReg(PROVIDER_STRING, sDefStr, Microsoft.Win32.RegistryValueKind.String, SUBKEY)
        End With
    End Sub

    ''' <summary>
    ''' Finds the TCP port set for serverName in the SQL Server client aliases under HKLM. Each
    ''' value under ConnectTo is a comma list; a match needs the protocol "DBMSSOCN" first, the
    ''' server second (trimmed, case-insensitive) and a number third. "DBMSSOCN,srv,1433" with
    ''' serverName "SRV" returns "1433". No key, no values or no match return String.Empty; any
    ''' exception is rethrown with a message naming the server and this method.
    ''' </summary>
    Private Shared Function getPortNumberFromClientConfig(serverName As String) As String

        'Získání čísla portu(TCP/IP) z RegEdit pro účely spolupráce s EXECUTOREM
        Dim ClientConfigKey = If(Starter.ApplicationParams.Instance.SpolecnySpoustec = True,
                    If(Environment.Is64BitOperatingSystem = True,
                    "Software\WOW6432Node\Microsoft\MSSQLServer\Client\ConnectTo\",
                    "Software\Microsoft\MSSQLServer\Client\ConnectTo\"),
                    "Software\Microsoft\MSSQLServer\Client\ConnectTo\")

        Dim retPort As Integer = 0

        Try

            ' With the shared launcher on 64-bit Windows, the key path above goes through
            ' WOW6432Node, the 32-bit registry view; otherwise the plain path is read.
            Dim regKeyLocalMachine = Microsoft.Win32.Registry.LocalMachine
            Dim tcpIpClientConfigKey = regKeyLocalMachine.OpenSubKey(ClientConfigKey)
            If tcpIpClientConfigKey Is Nothing Then
                'Klíč nenalezen
                Return String.Empty
            End If
            Dim tcpIpClientConfigAliasNames = tcpIpClientConfigKey.GetValueNames
            If tcpIpClientConfigAliasNames Is Nothing Then
                'Nejsou definovány žádné DB.Serverů typu TCP/IP
                Return String.Empty
            End If
            If tcpIpClientConfigAliasNames.Length = 0 Then
                'Nejsou definovány žádné DB.Serverů typu TCP/IP
                Return String.Empty
            End If
            For Each tcpIpClientConfigAliasName In tcpIpClientConfigAliasNames
                Dim tcpIpClientConfigValue = tcpIpClientConfigKey.GetValue(tcpIpClientConfigAliasName)
                If tcpIpClientConfigValue Is Nothing Then
                    Continue For
                End If
                Dim serverNameParams = tcpIpClientConfigValue.ToString().Split(","c)
                ' AndAlso evaluates left to right, so a value without a comma fails on
                ' serverNameParams(1) before the Length test; that exception reaches the Catch
                ' below and is rethrown.
                If Equals(serverNameParams(0).ToUpper().Trim(), "DBMSSOCN") AndAlso
                    Equals(serverNameParams(1).ToLower().Trim(), serverName.ToLower.Trim) AndAlso
                   serverNameParams.Length > 2 AndAlso
                   Not String.IsNullOrWhiteSpace(serverNameParams(2)) AndAlso
                   Integer.TryParse(serverNameParams(2), retPort) Then
                    Return retPort.ToString()
                End If
            Next

            'Nenalezená shoda pro předané jméno serveru
            Return String.Empty

        Catch ex As Exception
            Dim strExcp As New System.Text.StringBuilder
            strExcp.AppendLine($"Chyba při zjišťování čísla portu konfigurace klienta TCP/IP připojení k DB pro připojení k serveru ""{serverName}""!")
            strExcp.AppendLine(vbTab & "Metoda: ""SpojeniDb.getPortNumberFromClientConfig""")
            strExcp.AppendLine($"{vbTab}Text chyby: {ex.Message}")
            Throw New Exception(strExcp.ToString())
        End Try

    End Function

    ''' <summary>
    ''' Resolves an alias name to its server target; only the value whose name equals aliasName,
    ''' trimmed and case-insensitive, is considered. For TCP ("DBMSSOCN") the result is
    ''' "server,port" when the third part is a number, otherwise just the server. For named pipes
    ''' ("DBNMPNTW") it is every part after the protocol, rejoined with commas. An unknown alias or
    ''' protocol gives String.Empty, and exceptions return whatever was found so far. Alias "FX"
    ''' with "DBMSSOCN,srv,1433" gives "srv,1433".
    ''' </summary>
    Public Shared Function GetServerValueByAliasFromClientConfig(aliasName As String) As String

        Dim ClientConfigKey = If(Starter.ApplicationParams.Instance.SpolecnySpoustec = True,
                    If(Environment.Is64BitOperatingSystem = True,
                    "Software\WOW6432Node\Microsoft\MSSQLServer\Client\ConnectTo\",
                    "Software\Microsoft\MSSQLServer\Client\ConnectTo\"),
                    "Software\Microsoft\MSSQLServer\Client\ConnectTo\")

        Dim strRetVal As String = String.Empty

        Try

            Dim regKeyLocalMachine = Microsoft.Win32.Registry.LocalMachine
            Using tcpIpClientConfigKey = regKeyLocalMachine.OpenSubKey(ClientConfigKey)
            If tcpIpClientConfigKey IsNot Nothing Then
                Dim tcpIpClientConfigAliasNames = tcpIpClientConfigKey.GetValueNames
                If tcpIpClientConfigAliasNames IsNot Nothing Then
                    For Each tcpIpClientConfigAliasName In tcpIpClientConfigAliasNames
                        Dim tcpIpClientConfigValue = tcpIpClientConfigKey.GetValue(tcpIpClientConfigAliasName)
                        If tcpIpClientConfigValue Is Nothing Then
                            Continue For
                        End If
                        Dim serverNameParams = tcpIpClientConfigValue.ToString().Split(","c)

                        If Equals(tcpIpClientConfigAliasName.ToLower().Trim(), aliasName.ToLower.Trim) Then
                            If Equals(serverNameParams(0).ToUpper().Trim(), "DBMSSOCN") Then
                                strRetVal = serverNameParams(1)
                                'pokud neobsahuje Server port vůbec, tak ho už nedodáváme do vrácené hodnoty
                                If Not serverNameParams.Length > 2 Then
                                    ' With no port part, the server name is already kept in
                                    ' strRetVal and the scan continues with the next value.
                                    Continue For
                                End If
                                Dim retPort As Integer
                                'pokud serverová položka je definovaná, ale port není, tak pro jistotu vrátím jen název servreu (serverNameParams(1))
                                If String.IsNullOrWhiteSpace(serverNameParams(2)) OrElse
                                    Not Integer.TryParse(serverNameParams(2), retPort) Then
                                    Exit For
                                End If
                                strRetVal &= "," & retPort.ToString()
                                Exit For
                            ElseIf Equals(serverNameParams(0).ToUpper().Trim(), "DBNMPNTW") Then
                                Dim strGroupVal = String.Empty
                                For i = 1 To serverNameParams.Length - 1
                                    ' Rejoins the split parts, so a pipe path containing commas
                                    ' comes back unchanged: "DBNMPNTW,\\srv\pipe\sql\query" gives
                                    ' "\\srv\pipe\sql\query".
                                    strGroupVal &= serverNameParams(i) & If(i < serverNameParams.Length - 1, ",", "")
                                Next
                                strRetVal = strGroupVal
                            End If
                        End If
                    Next

                    Return strRetVal

                End If
            End If
            End Using

        Catch ex As Exception
            Return strRetVal
        End Try

        Return strRetVal
    End Function

    ''' <summary>
    ''' Keeps a named-pipes alias in the native 64-bit ConnectTo key equal to aliasParams; this runs
    ''' only when the shared launcher is on 64-bit Windows. The stored value is compared part by
    ''' part with aliasParams, protocol included, trimmed and case-insensitive. A differing or
    ''' shorter stored value is deleted and rewritten, and a missing alias is written as aliasParams
    ''' joined with commas. Stored parts beyond the length of aliasParams are not compared, and
    ''' every exception is swallowed.
    ''' </summary>
    Private Shared Sub ensureIdentical64BitTo32BitNamedPipesClientAlias(aliasName As String, aliasParams() As String)
        If Not (Starter.ApplicationParams.Instance.SpolecnySpoustec = True AndAlso
           Environment.Is64BitOperatingSystem = True) Then
            Exit Sub
        End If

        'Ověření shody 64bit a 32bit registru alias DB.Name Pipes v Sprinteru
        Try
            Dim ClientConfigKey = "Software\Microsoft\MSSQLServer\Client\ConnectTo\"
            Dim regKeyLocalMachine = Microsoft.Win32.Registry.LocalMachine
            ' Opened writable, because the alias may be deleted or set below.
            Dim namedPipesClientConfigKey = regKeyLocalMachine.OpenSubKey(ClientConfigKey, True)
            If namedPipesClientConfigKey Is Nothing Then
                Exit Sub
            End If
            Dim namedPipesClientConfigAliasNames = namedPipesClientConfigKey.GetValueNames
            If namedPipesClientConfigAliasNames Is Nothing Then
                Exit Sub
            End If
            Dim isAliasFound As Boolean = False
            Dim mustDeleteAlias As Boolean = False
            For Each namedPipesClientConfigAliasName In namedPipesClientConfigAliasNames
                Dim namedPipesClientConfigValue = namedPipesClientConfigKey.GetValue(namedPipesClientConfigAliasName)
                If namedPipesClientConfigValue Is Nothing Then
                    Continue For
                End If
                Dim serverNameParams = namedPipesClientConfigValue.ToString().Split(","c)

                If Equals(serverNameParams(0).ToUpper().Trim(), "DBNMPNTW") AndAlso
                    Equals(namedPipesClientConfigAliasName.ToLower().Trim(), aliasName.ToLower().Trim()) Then
                    For i = 0 To aliasParams.Length - 1
                        If serverNameParams.Length - 1 >= i AndAlso Not Equals(aliasParams(i).ToLower().Trim(), serverNameParams(i).ToLower().Trim()) Then
                            mustDeleteAlias = True
                        ElseIf serverNameParams.Length - 1 < i Then
                            mustDeleteAlias = True
                        End If
                    Next

                    ' After a delete, isAliasFound stays False, so the block below writes the new
                    ' value under the same name.
                    If mustDeleteAlias Then
                        namedPipesClientConfigKey.DeleteValue(aliasName)
                        Exit For
                    Else
                        isAliasFound = True
                        Exit For
                    End If
                End If
            Next

            If Not isAliasFound Then
                Dim sbAliasValue As String = String.Empty
                For i = 0 To aliasParams.Length - 1
                    sbAliasValue &= aliasParams(i) & If(i < aliasParams.Length - 1, ",", "")
                Next
                namedPipesClientConfigKey.SetValue(aliasName, sbAliasValue, Microsoft.Win32.RegistryValueKind.String)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns a DSN-style string into an OLE DB string. It reads DSN and asks OdbcSettingsReader for
    ''' that data source. If no server comes back, it falls back to the Server and Driver values
    ''' under the HKLM ODBC key; a driver containing "sqlsrv" means SQL Server, anything else
    ''' Oracle. DATABASE, UID and PWD come from the input through GetParsedValue.
    ''' "DSN=fx;DATABASE=db;UID=u;PWD=p" for a SQL Server DSN on srv gives "Provider=SQLOLEDB;Data
    ''' Source=srv;Initial Catalog=db;User Id=u;Password=p;".
    ''' </summary>
    Public Shared Function GetNetConstrFromDsnConnect(ByVal FxConnect As String) As String
        Dim resStr As String = ""

        Dim dsnName As String = GetParsedValue(FxConnect, "DSN")
        Dim dsnParamsFromRegistry As Starter.OdbcSettingsReader = New Starter.OdbcSettingsReader()

        dsnParamsFromRegistry.ReadSettings(dsnName)
        Dim server_name As String = ""

        If dsnParamsFromRegistry.Server.Length = 0 Then
            server_name = Registr.CtiObecnyReg("HKEY_LOCAL_MACHINE\" + Starter.ApplicationParams.Instance.RegistryLocalMachineOdbcSubkey + "\" + dsnName, "Server", "")
            ' Contains is case-sensitive, so only the lowercase text "sqlsrv" in the driver
            ' selects SQL Server.
            If Registr.CtiObecnyReg("HKEY_LOCAL_MACHINE\" + Starter.ApplicationParams.Instance.RegistryLocalMachineOdbcSubkey + "\" + dsnName, "Driver", "").Contains("sqlsrv") Then
                resStr = "Provider=SQLOLEDB;Data Source=" & server_name & ";Initial Catalog=" &
                              GetParsedValue(FxConnect, "DATABASE") & ";User Id=" & GetParsedValue(FxConnect, "UID") &
                              ";Password=" & GetParsedValue(FxConnect, "PWD") & ";"
            Else
                resStr = "Provider=OraOLEDB.Oracle;Data Source=" & server_name & ";User ID=" &
                              GetParsedValue(FxConnect, "UID") & ";Password=" & GetParsedValue(FxConnect, "PWD") & ";"
            End If
        Else
            If dsnParamsFromRegistry.Provider = ESupportedProviders.MSSQL_OLEDB Then
                resStr = "Provider=SQLOLEDB;Data Source=" & dsnParamsFromRegistry.Server & ";Initial Catalog=" &
                              GetParsedValue(FxConnect, "DATABASE") & ";User Id=" & GetParsedValue(FxConnect, "UID") &
                              ";Password=" & GetParsedValue(FxConnect, "PWD") & ";"
            Else
                resStr = "Provider=OraOLEDB.Oracle;Data Source=" & dsnParamsFromRegistry.Server & ";User ID=" &
                              GetParsedValue(FxConnect, "UID") & ";Password=" & GetParsedValue(FxConnect, "PWD") & ";"
            End If
        End If

        Return resStr
    End Function

    ''' <summary>
    ''' Returns the text after the first "=" that follows the first case-insensitive occurrence of
    ''' Key, up to the next ";" or the end. For "DSN=fx;UID=u;PWD=p", Key "uid" gives "u" and Key
    ''' "PWD" gives "p". The search is plain text, so Key is also found inside an earlier name or
    ''' value that contains it. An absent Key, or "=" as the last character, gives "".
    ''' </summary>
    Public Shared Function GetParsedValue(ByVal ParsedString As String, ByVal Key As String) As String
        Dim position As Integer

        GetParsedValue = ""
        position = InStr(ParsedString, Key, CompareMethod.Text)
        If position > 0 Then
            ParsedString = Mid(ParsedString, position)
            position = InStr(ParsedString, "=") + 1
            If position <= Len(ParsedString) Then
                ParsedString = Mid(ParsedString, position)
                If Len(ParsedString) > 0 Then

                    If InStr(ParsedString, ";") Then
                        GetParsedValue = Mid(ParsedString, 1, InStr(ParsedString, ";") - 1)
                    Else
                        GetParsedValue = ParsedString
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Provede připojení k databázi bez zobrazení dialogu, pokud je předána platná tichá konfigurace.
    ''' Jinak dojde k zobrazení přihlašovacího dialogu
    ''' </summary>
    Public Function PripojitQuietlyOrWithDialog() As ConnectionInfo

        Dim result = New ConnectionInfo
        Dim connectionCommandArguments = Starter.QuietConnectionArguments.ReadCurrentSessionData()
        ' The vault session is closed right after reading, whether or not arguments were found.
        Starter.QuietConnectionArguments.CloseVaultClientSession()
        If Not String.IsNullOrEmpty(connectionCommandArguments) Then
            result = Pripojit(connectionCommandArguments)
            If result IsNot Nothing Then
                ' Pripojit(String) already falls back to the dialog when TryPripojit fails. This
                ' check runs TryPripojit once more on whatever ConnectionInfo came back, and
                ' another failure opens the dialog again.
                If Not result.JeSpojeniOK OrElse result.UzivatelOveren <> EUzivatelOveren.OK Then
                    result = Pripojit(result)
                End If
            End If
        Else
            'Pokud nejsou definovány parametry spu, zobraz dialog, které nabídne standardní windows účet k přihlášení
            result = Pripojit()
        End If

        Return result

    End Function

    ''' <summary>
    ''' Shows frmLogin941 under the shared launcher, otherwise frmLogin, and returns whatever
    ''' ConnectionInfo the form holds after it closes.
    ''' </summary>
    Public Function Pripojit() As ConnectionInfo
        If Starter.ApplicationParams.Instance.SpolecnySpoustec Then
            Dim dlg As New frmLogin941
            dlg.ShowDialog()
            Return dlg.ConnectionInfo
        Else
            Dim dlg As New frmLogin
            dlg.ShowDialog()
            Return dlg.ConnectionInfo
        End If
    End Function

    ''' <summary>
    ''' Provede konverzi zadaného parametricého textu do struktury ConnectionInfo a tu předá do metody Pripojit
    ''' </summary>
    ''' <param name="commandLineArguments">Parametrický text pro připojení</param> 
    Public Function Pripojit(commandLineArguments As String) As ConnectionInfo

        If StringRoutines.IsBlank(commandLineArguments) Then
            Throw New ArgumentNullException(NameOf(commandLineArguments))
        End If

        Dim conversion = New Starter.OdbcConnectionConvertor()
        ' The converter turns the argument text into a ConnectionInfo, which then goes through
        ' TryPripojit with the dialog as fallback.
        Return Pripojit(conversion.ConverArguments(commandLineArguments))

    End Function


    ''' <summary>
    ''' Does not loop: one failed TryPripojit leads to one dialog, and the dialog's result is
    ''' returned without a further check here.
    ''' </summary>
    Public Function Pripojit(ByVal target As ConnectionInfo) As ConnectionInfo
        If TryPripojit(target) Then
            Return target
        Else
            Return Pripojit()
        End If
    End Function

    ''' <summary>
    ''' target is passed ByVal to the ByRef overload, so a Nothing assigned there after a failed
    ''' temp-password request does not reach this method's caller.
    ''' </summary>
    Public Function TryPripojit(target As ConnectionInfo) As Boolean
        Return TryPripojit(target, False)
    End Function

    ''' <summary>
    ''' Opens the database, authenticates the user and applies the logon rules. The result is True
    ''' for a domain account once authentication has run, and otherwise only for OK or a changed
    ''' one-time password. Failed paths return False; some also set target to Nothing, which the
    ''' ByRef parameter passes back to the caller. Any exception is shown through
    ''' showConnectionError and yields False.
    ''' </summary>
    Public Function TryPripojit(ByRef target As ConnectionInfo, ByVal changePwdUserFenix As Boolean) As Boolean
        'Ověřování hesla

        If target Is Nothing Then
            Throw New ArgumentNullException("target")
        End If

        Dim reason As String = String.Empty

        TryPripojit = False

        Dim logonState As Object = Nothing

        Try
            ' With evaluates target once, so the dotted members keep referring to the same object
            ' even after target is set to Nothing below.
            With target
                Using conn As OleDbConnection = openDbConnection(target)
                    If conn.State = ConnectionState.Open Then
                        .JeSpojeniOK = True
                        .UzivatelOveren = OveritUzivateleFenix(target, conn, logonState)
                        ' The state message is shown before any decision, so the failing paths
                        ' below add messages only for attempt counts and one-time passwords.
                        ShowAuthenticationErrorWhenNecessary(target)
                        ' A domain account is accepted as soon as the connection opened, whatever
                        ' UzivatelOveren holds.
                        If FxUserPasswordRoutines.JeDomenovyUcet Then
                            target.ConnString = target.BuildConnectionString
                            TryPripojit = True
                        Else
                            ' Without the dialog only OK continues; with the dialog each state is
                            ' handled below.
                            If Not (target.WithDialog OrElse .UzivatelOveren = EUzivatelOveren.OK) Then
                                Return False
                            End If
                            Select Case .UzivatelOveren

                                Case EUzivatelOveren.OK, EUzivatelOveren.JednorazoveHeslo

                                    If .UzivatelOveren = EUzivatelOveren.JednorazoveHeslo Then
                                        changePwdUserFenix = True
                                    End If

                                    If Not changePwdUserFenix Then

                                        With FxUserPasswordRoutines

                                            ' 4 to 7 remaining days (for example 5) asks with an
                                            ' information icon and No as default; below 4 (for
                                            ' example 2) asks with a warning icon and Yes as
                                            ' default. An empty ExpirationDay suppresses both
                                            ' prompts.
                                            If .RemainingDays < 8 And .RemainingDays >= 4 And .ExpirationDay <> "" Then
                                                If MsgBox("Platnost vašeho hesla vyprší " & .ExpirationDay & "." & vbCrLf & vbCrLf & "Chcete nastavit nové heslo" & Chr(160) & "?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "") = MsgBoxResult.Yes Then
                                                    changePwdUserFenix = True
                                                End If
                                            ElseIf .RemainingDays < 4 And .ExpirationDay <> "" Then
                                                If MsgBox("Platnost vašeho hesla vyprší " & .ExpirationDay & "." & vbCrLf & vbCrLf & "Chcete nastavit nové heslo" & Chr(160) & "?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), "") = MsgBoxResult.Yes Then
                                                    changePwdUserFenix = True
                                                End If
                                            End If

                                        End With

                                    End If

                                    If changePwdUserFenix Then
                                        ' After a successful change ci.FxUzivPWD holds the new
                                        ' password, so the recursive call logs on again with it.
                                        ' It opens a second connection while this one is still
                                        ' open, until the Using ends.
                                        If inputAndChangePwdUserFenix(target, conn) Then
                                            Return TryPripojit(target)
                                        End If
                                        ' A one-time password that was not changed ends the
                                        ' attempt. The user may request a new one, which is sent
                                        ' using the logonState of this attempt.
                                        If .UzivatelOveren = EUzivatelOveren.JednorazoveHeslo Then
                                            If FxUserPasswordRoutines.UseTempPwdSetting _
                                                AndAlso
                                                MsgBox("Jednorázové heslo nebylo změněno" & Chr(160) & "!" & vbCrLf & vbCrLf & "Chcete nyní vygenerovat nové jednorázové heslo" & Chr(160) & "?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), "Jednorázové heslo") = MsgBoxResult.Yes Then

                                                Try
                                                    Dim resultTempPwd = FxUserPasswordRoutines.SendNewTempPwd(logonState, target.FxUzivatel)
                                                    If Not resultTempPwd Then
                                                        ' Setting target to Nothing reports the failed
                                                        ' sending to callers of this ByRef overload.
                                                        target = Nothing
                                                    End If
                                                Catch ex As Exception
                                                    MsgBox("Opakované zaslání jednorázového hesla se nezdařilo: " & vbCrLf & vbCrLf & ex.Message, vbExclamation, "Jednorázové heslo")
                                                    target = Nothing
                                                End Try
                                            End If
                                            Return False
                                        End If
                                    End If
                                    target.ConnString = target.BuildConnectionString
                                    TryPripojit = True

                                Case EUzivatelOveren.ResetovaneHeslo  'Reset uživatelského hesla
                                    Return False

                                Case EUzivatelOveren.ExpirovaneHeslo  'Expirované uživatelské heslo
                                    Return False

                                Case EUzivatelOveren.ExpirovaneHesloJednorazove

                                    ' An admin skips this block and leaves the Select without a
                                    ' Return, so SaveValuesOnConnect runs and the method returns
                                    ' False.
                                    If target.TypUzivatele <> ETypUzivatele.Admin Then
                                        If FxUserPasswordRoutines.LoginAttemptCounter > 2 Then
                                            MsgBox("Byl překročen povolený počet pokusů o" & Chr(160) & "přihlášení jednorázovým heslem" & Chr(160) & "!" & vbCrLf & "Přístup do databáze byl pro aktuálního uživatele zablokován, kontaktujte administrátora" & Chr(160) & "!", vbCritical, "Chyba ověření uživatele")
                                        End If
                                        Return False
                                    End If
                                Case EUzivatelOveren.Neexistuje,
                                    EUzivatelOveren.Neoveren,
                                    EUzivatelOveren.DocasneZablokovano,
                                    EUzivatelOveren.ChybaPrihlasovani
                                    Return False
                                Case EUzivatelOveren.ChybneHeslo

                                    ' Admins after more than 2 failed attempts may request a
                                    ' one-time password by e-mail when UseTempPwdSetting is on;
                                    ' accepting ends the attempt. Past 5 attempts target becomes
                                    ' Nothing. Admins always return here, before the attempt
                                    ' messages below.
                                    If target.TypUzivatele = ETypUzivatele.Admin Then
                                        If FxUserPasswordRoutines.LoginAttemptCounter > 2 Then
                                            If FxUserPasswordRoutines.UseTempPwdSetting Then

                                                If MsgBox("Chcete poslat na svůj e-mail nově vygenerované jednorázové heslo" & Chr(160) & "?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), "Zapomenuté heslo ?") = MsgBoxResult.Yes Then
                                                    Try
                                                        Dim resultTempPwd = FxUserPasswordRoutines.SendTempPwd(logonState, target.FxUzivatel)
                                                        If Not resultTempPwd Then
                                                            target = Nothing
                                                        End If
                                                    Catch ex As Exception
                                                        MsgBox("Zaslání jednorázového hesla se nezdařilo: " & vbCrLf & vbCrLf & ex.Message, vbExclamation, "Jednorázové heslo")
                                                        target = Nothing

                                                    End Try
                                                    Return False
                                                End If

                                                If FxUserPasswordRoutines.LoginAttemptCounter > 5 Then
                                                    target = Nothing
                                                End If

                                            Else
                                                If FxUserPasswordRoutines.LoginAttemptCounter > 5 Then
                                                    target = Nothing
                                                End If
                                            End If
                                        End If
                                        Return False
                                    End If

                                    ' The message for other users depends on the attempt counter.
                                    ' At 3 it announces a 5-minute block, at 6 a 15-minute block,
                                    ' and at 9 a permanent block. Counts 0 to 2, 4, 5, 7 and 8
                                    ' show nothing, and any other value, such as 10, shows the
                                    ' general error. The path then reaches SaveValuesOnConnect and
                                    ' returns False.
                                    Select Case FxUserPasswordRoutines.LoginAttemptCounter
                                        Case 0, 1, 2, 4, 5, 7, 8
                                            'nic
                                        Case 3, 6
                                            Dim minutes As Integer
                                            If FxUserPasswordRoutines.LoginAttemptCounter = 3 Then
                                                minutes = temporarilyDbBlockTimeout_1
                                            Else
                                                minutes = temporarilyDbBlockTimeout_2
                                            End If
                                            MsgBox($"Byl překročen povolený počet pokusů o{ChrW(160)}přihlášení{ChrW(160)}!{vbCrLf}Přístup do databáze bude nyní na {minutes} minut zablokován{ChrW(160)}!", vbExclamation, "Chyba ověření uživatele")
                                        Case 9
                                            MsgBox("Byl překročen maximální povolený počet pokusů o" & Chr(160) & "přihlášení" & Chr(160) & "!" & vbCrLf & "Přístup do databáze byl pro aktuálního uživatele zablokován. Kontaktujte administrátora" & Chr(160) & "!", vbExclamation, "Chyba ověření uživatele")
                                        Case Else 'Vseobecne chybove hlaseni
                                            MsgBox("Přihlašování bylo zablokováno z důvodu chyby nebo nejsou k" & Chr(160) & "dispozici potřebné údaje pro dokončení procesu přihlašování" & Chr(160) & "!", vbExclamation, "Chyba ověření uživatele")
                                    End Select
                                Case Else

                            End Select
                        End If
                    Else
                        ' Open returned without an exception but the state is not Open; the
                        ' attempt is recorded as neither connected nor authenticated.
                        .JeSpojeniOK = False
                        .UzivatelOveren = EUzivatelOveren.Neoveren
                    End If
                End Using
                ' Runs after the connection has been disposed, both on success and on failure
                ' paths that did not return early.
                SaveValuesOnConnect(target)

            End With

        Catch ex As Exception
            ' Exceptions land here, including the wrapped open failure from openDbConnection; the
            ' dialog shows details and the result stays False.
            showConnectionError(ex, target)
        End Try

    End Function

    ''' <summary>
    ''' Shows frmZmenPwd, then calls FxUserPasswordRoutines.ChangePassword and blocks until its task
    ''' completes; the returned tuple gives success and a message. On success ci.FxUzivPWD takes the
    ''' new password, and on failure a message box explains why. Cancel or an empty new password
    ''' returns False without any message.
    ''' </summary>
    Private Function inputAndChangePwdUserFenix(ByRef ci As ConnectionInfo, conn As OleDbConnection) As Boolean
        Dim dlg As New frmZmenPwd()
        With dlg
            .ConnectionInfo = ci
            .DbConnection = conn
            .FxUzivatel = ci.FxUzivatel
            .UseTimeLimitedPwdSetting = FxUserPasswordRoutines.UseTimeLimitedPwdSetting

        End With
        dlg.ShowDialog()
        If dlg.DialogResult = DialogResult.OK Then
            If dlg.NewPwd <> "" Then
                Dim cngPwdState As Boolean = False
                Dim message As String = String.Empty

                Try
                    ' The old password passed here is the one ci still holds from this logon
                    ' attempt.
                    Dim resultChangePassword = FxUserPasswordRoutines.ChangePassword(ci.FxUzivatel, ci.FxUzivPWD, dlg.NewPwd).GetAwaiter().GetResult()
                    cngPwdState = resultChangePassword.Item1
                    message = resultChangePassword.Item2
                Catch ex As Exception
                    message = ex.Message
                End Try

                If Not cngPwdState Then
                    ' An empty message becomes a generic text, and a message during a normal logon
                    ' (state OK) gets an explanatory prefix; for one-time passwords the message is
                    ' shown unchanged.
                    If message = String.Empty Then
                        message = "Změna hesla se nezdařila" & Chr(160) & "!"
                    ElseIf ci.UzivatelOveren = EUzivatelOveren.OK Then
                        message = "Neúspěšný pokus o změnu uživatelského hesla." & vbCrLf & vbCrLf & message
                    End If

                    MsgBox(message, vbExclamation + vbOKOnly, "Změna hesla uživatele")

                Else
                    ci.FxUzivPWD = dlg.NewPwd
                End If
                inputAndChangePwdUserFenix = cngPwdState
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Shows one message box for the authentication state. OK and Neoveren show nothing, and an
    ''' unknown value throws UnexpectedValueException. Without the dialog the texts are short. With
    ''' the dialog they give the cause and, based on UseTempPwdSetting and
    ''' PasswordEmailParamsConfigured, say whether a one-time password will be emailed. Only
    ''' non-empty details are shown, always with the error icon.
    ''' </summary>
    Public Sub ShowAuthenticationErrorWhenNecessary(connection As ConnectionInfo)

        If connection Is Nothing Then
            Throw New ArgumentNullException("connection")
        End If

        Dim details As String = String.Empty
        Dim title As String = String.Empty
        ' once stays empty except in the ExpirovaneHesloJednorazove branch, so the other expiry
        ' texts read "vašeho uživatelského hesla".
        Dim once As String = String.Empty
        Dim icon As MessageBoxIcon = MessageBoxIcon.Error

        Select Case connection.UzivatelOveren

            Case EUzivatelOveren.JednorazoveHeslo
                ' With the dialog a one-time password needs no message here, because TryPripojit
                ' forces the password change.
                If connection.WithDialog Then

                Else
                    details = "Pro přihlášení jednorázovým heslem je nutno použít přihlašovací dialog" & Chr(160) & "!"
                End If

            Case EUzivatelOveren.ChybneHeslo, EUzivatelOveren.Neexistuje
                details = String.Format("Byla zadána neplatná kombinace uživatelského jména a hesla.", connection.FxUzivatel)
                title = Constants.AuthenticationErrorCaption

            Case EUzivatelOveren.ResetovaneHeslo
                If Not connection.WithDialog Then
                    details = "Platnost uživatelského hesla byla ukončena" & Chr(160) & "!"
                Else
                    title = Constants.PasswordResetCaption
                    If FxUserPasswordRoutines.UseTempPwdSetting Then
                        If FxUserPasswordRoutines.PasswordEmailParamsConfigured Then
                            details = "Platnost vašeho uživatelského hesla byla ukončena" & Chr(160) & "!" & vbCrLf & "Na e-mailovou adresu dle vašeho nastavení bude zasláno jednorázové heslo s časově omezenou platností. Po přihlášení musíte heslo změnit" & Chr(160) & "!"
                        Else
                            details = "Platnost vašeho uživatelského hesla byla ukončena" & Chr(160) & "!" & vbCrLf & "Nejsou k" & Chr(160) & "dispozici parametry pro e-mail, nelze poslat jednorázové heslo pro přihlášení. Kontaktujte administrátora" & Chr(160) & "!"
                        End If
                    Else
                        details = "Platnost vašeho uživatelského hesla byla ukončena" & Chr(160) & "!" & vbCrLf & "Kontaktujte administrátora" & Chr(160) & "!"
                    End If
                End If

            Case EUzivatelOveren.ExpirovaneHeslo
                If Not connection.WithDialog Then
                    details = "Platnost uživatelského hesla vypršela" & Chr(160) & "!"
                Else
                    title = Constants.PasswordExpiredCaption
                    If FxUserPasswordRoutines.UseTempPwdSetting Then
                        If FxUserPasswordRoutines.PasswordEmailParamsConfigured Then
                            details = "Platnost vašeho " & once & "uživatelského hesla již vypršela" & Chr(160) & "!" & vbCrLf & "Na e-mailovou adresu dle vašeho nastavení bude zasláno jednorázové heslo s časově omezenou platností. Po přihlášení musíte heslo změnit" & Chr(160) & "!"
                        Else
                            details = "Platnost vašeho " & once & "uživatelského hesla již vypršela" & Chr(160) & "!" & vbCrLf & "Nejsou k" & Chr(160) & "dispozici parametry pro e-mail, nelze poslat jednorázové heslo pro přihlášení. Kontaktujte administrátora" & Chr(160) & "!"
                        End If
                    Else
                        details = "Platnost vašeho " & once & "uživatelského hesla již vypršela" & Chr(160) & "!" & vbCrLf & "Kontaktujte administrátora" & Chr(160) & "!"
                    End If
                End If

            Case EUzivatelOveren.ExpirovaneHesloJednorazove
                ' Non-admins get no message here after more than one attempt; TryPripojit shows
                ' its own once the counter passes 2.
                If FxUserPasswordRoutines.LoginAttemptCounter > 1 And connection.TypUzivatele <> ETypUzivatele.Admin Then
                    details = String.Empty
                Else
                    If Not connection.WithDialog Then
                        details = "Platnost uživatelského hesla vypršela" & Chr(160) & "!"
                    Else
                        once = "jednorázového "
                        title = Constants.PasswordExpiredCaption
                        If FxUserPasswordRoutines.UseTempPwdSetting Then
                            If FxUserPasswordRoutines.PasswordEmailParamsConfigured Then
                                details = "Platnost vašeho " & once & "uživatelského hesla již vypršela" & Chr(160) & "!" & vbCrLf & "Na e-mailovou adresu dle vašeho nastavení bude zasláno jednorázové heslo s časově omezenou platností. Po přihlášení musíte heslo změnit" & Chr(160) & "!"
                            Else
                                details = "Platnost vašeho " & once & "uživatelského hesla již vypršela" & Chr(160) & "!" & vbCrLf & "Nejsou k" & Chr(160) & "dispozici parametry pro e-mail, nelze poslat jednorázové heslo pro přihlášení. Kontaktujte administrátora" & Chr(160) & "!"
                            End If
                        Else
                            details = "Platnost vašeho " & once & "uživatelského hesla již vypršela" & Chr(160) & "!" & vbCrLf & "Kontaktujte administrátora" & Chr(160) & "!"
                        End If
                    End If
                End If

            Case EUzivatelOveren.DocasneZablokovano
                If Not connection.WithDialog Then
                    details = "Připojení je dočasně nepřístupné" & Chr(160) & "!"
                Else
                    title = Constants.AuthenticationErrorCaption
                    ' PwdIsLockedTo is shown as day.month.year with 24-hour time.
                    details = $"Přístup k databázi je dočasně zablokován z důvodu překročení povoleného počtu neplatných pokusů o{ChrW(160)}přihlášení. Přístup bude uvolněn v: {Format(FxUserPasswordRoutines.PwdIsLockedTo, "dd.MM.yyyy HH:mm:ss")}"
                End If

            Case EUzivatelOveren.ChybaPrihlasovani
                If Not connection.WithDialog Then
                    details = "Chyba připojení. Kontaktujte administrátora" & Chr(160) & "!"
                Else
                    If FxUserPasswordRoutines.PwdIsExpired And FxUserPasswordRoutines.OneShotPwd Then
                        details = "Byl překročen povolený počet pokusů o" & Chr(160) & "přihlášení jednorázovým heslem" & Chr(160) & "!" & vbCrLf & "Přístup do databáze byl pro aktuálního uživatele zablokován. Kontaktujte administrátora" & Chr(160) & "!"
                    Else
                        details = "Přihlašování bylo zablokováno z důvodu chyby nebo nejsou k" & Chr(160) & "dispozici potřebné údaje pro dokončení procesu přihlašování" & Chr(160) & "!"
                    End If
                End If

            Case EUzivatelOveren.OK, EUzivatelOveren.Neoveren
                Return

            Case Else
                Throw New UnexpectedValueException("connection.UzivatelOveren", connection.UzivatelOveren)

        End Select

        If details <> String.Empty Then
            MessageBox.Show(details, title, MessageBoxButtons.OK, icon)
        End If

    End Sub

    ''' <summary>
    ''' Builds the error dialog from Constants.SpojeniDbTryPripojitErrorDialogMessage, filled with
    ''' the exception text and connection.ToString, which masks passwords. The detail area adds the
    ''' full exception with its stack trace.
    ''' </summary>
    Private Sub showConnectionError(ex As Exception, connection As ConnectionInfo)
        Dim msgDialog As New MessageBoxWithDetail With {
            .Message = String.Format(Constants.SpojeniDbTryPripojitErrorDialogMessage, ex.Message, connection.ToString())
        }
        msgDialog.Detailtext = msgDialog.Message + vbCrLf + vbCrLf + ex.ToString()
        msgDialog.IconType = MessageBoxIcon.Error
        msgDialog.Title = My.Application.Info.ProductName

        msgDialog.ShowDialog(MessageBoxWithDetailButtons.OK)
    End Sub

    ''' <summary>
    ''' Probes a table with a query that returns no rows, and any error counts as "no such table",
    ''' including connection or permission errors. The connection is opened only if it is not open
    ''' and closed only if this method opened it, so a caller's open connection stays open. The
    ''' table name is inserted into the SQL text unchanged.
    ''' </summary>
    Public Shared Function ExistujeTabulka(ByVal JmenoTabulky As String, ByVal Conn As OleDbConnection) As Boolean
        Dim JePripojena As Boolean = False
        Dim CmdExist As OleDbCommand

        ExistujeTabulka = False
        If Conn.State <> ConnectionState.Open Then
            JePripojena = True
            Conn.Open()
        End If
        CmdExist = New OleDbCommand("SELECT * FROM " & JmenoTabulky & " WHERE 0=1", Conn)
        Try
            CmdExist.ExecuteReader().Close()
            ExistujeTabulka = True
        Catch
            ExistujeTabulka = False
        Finally
            If JePripojena Then Conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Counts rows whose column equals Hodnota on a new connection from
    ''' ConnectionKeeper.ConnString. The value is sent as a parameter, while the table and column
    ''' names are inserted into the SQL text. Any count above 0 gives True.
    ''' </summary>
    Public Shared Function ExistujeVTabulceHodnota(ByVal JmenoTabulky As String, ByVal Sloupec As String, ByVal Hodnota As String) As Boolean
        Dim Sql As String
        Dim Pocet As Integer

        Sql = "SELECT COUNT(*) FROM " & JmenoTabulky & " WHERE " & Sloupec & "=?"
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using CmdExist As New OleDbCommand(Sql, Conn)
                CmdExist.Parameters.Add(New OleDbParameter(Sloupec, OleDbType.VarChar)).Value = Hodnota
                Pocet = CmdExist.ExecuteScalar()
            End Using
            Conn.Close()
        End Using
        ExistujeVTabulceHodnota = (Pocet > 0)
    End Function

    ''' <summary>
    ''' Same probe as the overload above, but on its own connection from
    ''' ConnectionKeeper.ConnString. A failed open is outside the Try and propagates; only a failing
    ''' query gives False.
    ''' </summary>
    Public Shared Function ExistujeTabulka(ByVal Tabulka As String) As Boolean
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using CmdExist As New OleDbCommand("SELECT * FROM " & Tabulka & " WHERE 0=1", Conn)
                Try
                    CmdExist.ExecuteReader()
                    Return True
                Catch
                    Return False
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The probe query fails, and False is returned, when either the column or the table does not
    ''' exist.
    ''' </summary>
    Public Shared Function ExistujeSloupecVTabulce(ByVal Tabulka As String, ByVal Sloupec As String) As Boolean
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using CmdExist As New OleDbCommand("SELECT " & Sloupec & " FROM " & Tabulka & " WHERE 0=1", Conn)
                Try
                    CmdExist.ExecuteReader()
                    Return True
                Catch
                    Return False
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Podminka is appended after WHERE as raw SQL: Tabulka "t" with Podminka "a=1" gives "SELECT
    ''' COUNT(*) FROM t WHERE a=1", and an empty Podminka counts all rows.
    ''' </summary>
    Public Shared Function DejPocetVetVTabulce(ByVal Tabulka As String, Optional Podminka As String = "") As Integer
        Dim PocetVet As Integer = 0

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using cmd As New OleDbCommand("SELECT COUNT(*) FROM " & Tabulka & IIf(Podminka.Length > 0, " WHERE " & Podminka, "").ToString, Conn)
                PocetVet = cmd.ExecuteScalar()
            End Using
        End Using
        Return PocetVet
    End Function

    ''' <summary>
    ''' On SQL Server, sp_spaceused without arguments returns the database name, its size and the
    ''' unallocated space in its first result set; column 1 is the size text. For Oracle the result
    ''' stays "(nezjištěno)".
    ''' </summary>
    Public Shared Function DejVelikostDatabaze() As String
        Dim sVysledek As String = "(nezjištěno)"

        If ConnectionKeeper.JeOracle Then
            'Funguje jen pro SQL Server
        Else
            Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
                Conn.Open()
                Using cmd As New OleDbCommand("sp_spaceused", Conn)
                    cmd.CommandType = CommandType.StoredProcedure
                    Using dr As OleDbDataReader = cmd.ExecuteReader
                        While dr.Read()
                            sVysledek = DbVal.ToStr(dr.Item(1))
                        End While
                    End Using
                End Using
            End Using
        End If
        Return sVysledek
    End Function

    ''' <summary>
    ''' Returns MAX(column) + 1, or 1 for an empty table, where MAX yields NULL; a maximum of 41
    ''' gives 42. The number is only computed and nothing reserves it. The connection is opened only
    ''' if needed and closed again, and errors are rethrown naming the column and table.
    ''' </summary>
    Public Shared Function GetNextID(ByVal JmenoTabulky As String, ByVal JmenoSloupce As String, ByVal Conn As OleDbConnection, Optional Transaction As OleDbTransaction = Nothing) As Long
        Dim MaxID As Long = -1
        Dim conVal As Object
        Dim JePripojena As Boolean = False

        If Conn.State <> ConnectionState.Open Then
            JePripojena = True
            Conn.Open()
        End If
        Using CmdGet As New OleDbCommand("SELECT MAX(" & JmenoSloupce & ") FROM " & JmenoTabulky, Conn)
            Try
                If Transaction IsNot Nothing Then CmdGet.Transaction = Transaction
                conVal = CmdGet.ExecuteScalar()
                If IsDBNull(conVal) Then
                    MaxID = 1
                Else
                    MaxID = CType(conVal, Long) + 1
                End If
            Catch ex As Exception
                Throw New Exception("Chyba zjištění <" & JmenoSloupce & "> v tabulce <" & JmenoTabulky & ">", ex)
            Finally
                If JePripojena Then Conn.Close()
            End Try
        End Using
        Return MaxID
    End Function

    Public Shared Function GetStringFromReader(ByVal readerItem As Object) As String
        ' IIf evaluates both arguments, so ToString runs even for DBNull; DBNull then becomes "".
        Return CStr(IIf(readerItem Is DBNull.Value, "", readerItem.ToString))
    End Function

    Public Shared Function GetIntFromReader(ByVal readerItem As Object) As Integer
        ' DBNull becomes 0, so a stored 0 and NULL give the same result.
        If readerItem Is DBNull.Value Then
            Return 0
        Else
            Return CInt(readerItem)
        End If
    End Function

    Public Shared Function GetDateFromReader(ByVal readerItem As Object) As Date
        If readerItem Is DBNull.Value Then
            ' DBNull becomes 1 January 1753, the earliest date SQL Server's datetime type accepts.
            Return New Date(1753, 1, 1)
        Else
            Return CDate(readerItem)
        End If
    End Function

    ''' <summary>
    ''' Test-opens ConStr. On success, unless DoNotReset is set, ConnectionKeeper is reset and given
    ''' this string, with the provider guessed from whether the text contains "Oracle"
    ''' (case-sensitive). An error sets ErrMessage and returns False; on success ErrMessage is left
    ''' unchanged.
    ''' </summary>
    Public Shared Function VerifyConnString(ByVal ConStr As String, ByRef ErrMessage As String, Optional DoNotReset As Boolean = False) As Boolean
        Dim bRes As Boolean = False

        Using Conn As New OleDbConnection(ConStr)
            Try
                Conn.Open()
                If Conn.State = ConnectionState.Open Then
                    bRes = True
                    Conn.Close()
                    If DoNotReset = False Then
                        ConnectionKeeper.Reset()
                        ConnectionKeeper.SetConnStringIfEmpty(ConStr, IIf(ConStr.Contains("Oracle"), ESupportedProviders.Oracle_Ora_OLEDB, ESupportedProviders.MSSQL_OLEDB))
                    End If
                    OleDbConnection.ReleaseObjectPool()
                End If
            Catch E As Exception
                ErrMessage = E.Message
                Return False
            End Try
        End Using
        Return bRes
    End Function

    ''' <summary>
    ''' Prefers the profile from the ini file. Otherwise it reads Server, Database, Login, Pwd and
    ''' Provider for appName from the Executor registry section; Provider defaults to "0", which is
    ''' MSSQL_OLEDB. Oracle_MS_OLEDB or Unknown throws.
    ''' </summary>
    Public Shared Function GetAutoConnString(ByVal appName As String) As String
        Dim result As String
        result = ""
        Dim profile As LogonProfile = GetLogonProfileFromIni()
        If profile Is Nothing Then
            profile = New LogonProfile
            profile.Nazev = "Auto"
            profile.Server = Registr.CtiReg(appName, "Server", "", "Executor")
            profile.Databaze = Registr.CtiReg(appName, "Database", "", "Executor")
            profile.Login = Registr.CtiReg(appName, "Login", "", "Executor")
            ' Pwd is stored as Base64 of UTF-16 text; an empty value decodes to an empty password.
            profile.Pwd = System.Text.Encoding.Unicode.GetString(Convert.FromBase64String(Registr.CtiReg(appName, "Pwd", "", "Executor")))
            profile.Provider = CType(Registr.CtiReg(appName, "Provider", "0", "Executor"), ESupportedProviders)
            profile.Integrated = False
        End If
        If Not profile Is Nothing Then
            With profile
                Select Case .Provider
                    Case ESupportedProviders.MSSQL_OLEDB
                        result = "Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=" & .Server & ";Initial Catalog=" & .Databaze & ";User ID=" & .Login & ";Password=" & .Pwd
                    Case ESupportedProviders.Oracle_Ora_OLEDB
                        result = "Provider=OraOLEDB.Oracle;Data Source=" & .Server & ";User ID=" & .Login & ";Password=" & .Pwd
                    Case Else
                        Throw New Exception("Neočekávaný typ OLE DB Providera: " & profile.Provider.ToString)
                End Select
            End With
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reads IniFileName line by line into a profile. A file of 20 bytes or fewer, the length of
    ''' "Server= " plus CRLF plus "Database= ", gives Nothing. Lines are matched by prefix and take
    ''' everything after the first "=", and later lines overwrite earlier ones; "Server2=..." would
    ''' also set Server. Provider must be numeric, and PWD is decrypted with Sifrator.DecryptData.
    ''' </summary>
    Public Shared Function GetLogonProfileFromIni() As LogonProfile
        Dim profile As LogonProfile = Nothing
        Dim out As String
        out = ""

        Dim s As String
        s = "Server= " & vbCrLf & "Database= "
        Dim fin As New FileInfo(IniFileName)
        If fin.Exists AndAlso fin.Length > s.Length Then
            profile = New LogonProfile
            Using reader As StreamReader = New StreamReader(IniFileName)
                While reader.Peek >= 0
                    out = reader.ReadLine
                    If out.StartsWith("Provider") Then profile.Provider = CType(CInt(Mid(out, InStr(out, "=", CompareMethod.Binary) + 1)), ESupportedProviders)
                    If out.StartsWith("Server") Then profile.Server = Mid(out, InStr(out, "=", CompareMethod.Binary) + 1)
                    If out.StartsWith("Database") Then profile.Databaze = Mid(out, InStr(out, "=", CompareMethod.Binary) + 1)
                    If out.StartsWith("Login") Then profile.Login = Mid(out, InStr(out, "=", CompareMethod.Binary) + 1)
                    If out.StartsWith("PWD") Then profile.Pwd = Sifrator.DecryptData(Mid(out, InStr(out, "=", CompareMethod.Binary) + 1))
                End While
            End Using
        End If
        Return profile
    End Function

    Public Shared Sub NaplnOleDbProviders(ByVal cbo As ComboBox)
        With cbo
            .Items.Clear()
            .Items.Add(ESupportedProviders.MSSQL_OLEDB)
            .Items.Add(ESupportedProviders.Oracle_MS_OLEDB)
            .Items.Add(ESupportedProviders.Oracle_Ora_OLEDB)
            ' Val of the stored provider number becomes the combo index; the default "0" selects
            ' MSSQL_OLEDB.
            .SelectedIndex = Val(Registr.CtiSpolReg(PROVIDER, "0", SUBKEY))
        End With
    End Sub

    ''' <summary>
    ''' Login "#Win" with an empty password switches to integrated security under the current
    ''' Windows account name. Otherwise the strings match BuildConnectionString, and other providers
    ''' throw.
    ''' </summary>
    Public Shared Function GetConnString(ByVal Provider As ESupportedProviders, ByVal Server As String, ByVal Database As String, ByVal Login As String, ByVal Pwd As String) As String
        Dim result As String
        If Login = "#Win" And Pwd = "" Then
            result = GetConnStringIntegrated(Provider, Server, Database, System.Security.Principal.WindowsIdentity.GetCurrent().Name)
        Else
            Select Case Provider
                Case ESupportedProviders.MSSQL_OLEDB
                    result = "Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=" & Server & ";Initial Catalog=" & Database & ";User ID=" & Login & ";Password=" & Pwd
                Case ESupportedProviders.Oracle_Ora_OLEDB
                    result = "Provider=OraOLEDB.Oracle;Data Source=" & Server & ";User ID=" & Login & ";Password=" & Pwd
                Case Else
                    Throw New Exception("Neočekávaný typ OLE DB Providera: " & Provider.ToString)
            End Select
        End If

        Return result
    End Function

    ''' <summary>
    ''' SQL Server gets Integrated Security=SSPI without a user, while Oracle also passes Login as
    ''' User ID.
    ''' </summary>
    Private Shared Function GetConnStringIntegrated(ByVal Provider As ESupportedProviders, ByVal Server As String, ByVal Database As String, ByVal Login As String) As String
        Dim result As String
        Select Case Provider
            Case ESupportedProviders.MSSQL_OLEDB
                result = "Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=" & Server & ";Initial Catalog=" & Database &
                          ";Integrated Security=SSPI"
            Case ESupportedProviders.Oracle_Ora_OLEDB
                result = "Provider=OraOLEDB.Oracle;Data Source=" & Server & ";User ID=" & Login & ";Integrated Security=SSPI"
            Case Else
                Throw New Exception("Neočekávaný typ OLE DB Providera: " & Provider.ToString)
        End Select
        Return result
    End Function

    Public Shared Sub SaveLastOdbcConnect(profileName As String)
    End Sub

    Public Shared Function GetProfileIndexFromLastOdbcConnect() As Integer

        ' Exit Function leaves the Integer result at its default, so the method always returns 0.
        Exit Function

    End Function

    Public Shared Sub CleanLastOdbcConnects()
    End Sub


    ''' <summary>
    ''' Builds the server list from Server, Server1, Server2 and ServerX under SUBKEY. Without
    ''' ServerX, the highest filled of Server2, Server1 and Server decides how many entries are
    ''' added, empty ones included: only Server2 "C" gives "", "", "C". With ServerX, each filled
    ''' name is prefixed with "||", and the text is split with empty parts dropped. Server "A",
    ''' Server1 "", Server2 "C" and ServerX "D||E" give A, C, D, E.
    ''' </summary>
    Public Shared Function GetOdbcConnectList() As List(Of String)

        ' Je pozadovano nove rozhrani, protoze uz existuje vlastni spravce. A v tom figuruje 
        ' i pozadavek posilani adres serveru v konfiguracnich parametrech. Pokud jde jen o adresy oslovenych serveru,
        ' tak se nabizi rozhrani vytvorene pro Proxy (viz ApplicationParams, servery)
        ' Pokud se pozaduje predavani i serverovych aliasu, nabizi se ODBC/SQL rozhrani. Pise se vsak vylucne pro jediny server.
        ' Proto budu pokracovat s rozhranim pro proxy, ale promene servery vymezene pro Proxi v ApplicationParams nemuzou nahrazovat
        ' serverove profily azvedene vyhradne pro ODBC. Proto vymezuji specificky protokol

        Dim res As New List(Of String)

        Dim sServer As String = Registr.CtiSpolReg("Server", "", SUBKEY).Trim
        Dim sServer1 As String = Registr.CtiSpolReg("Server1", "", SUBKEY).Trim
        Dim sServer2 As String = Registr.CtiSpolReg("Server2", "", SUBKEY).Trim
        Dim sServerX As String = Registr.CtiSpolReg("ServerX", "", SUBKEY).Trim

        If sServerX = String.Empty Then

            If sServer2 = String.Empty Then
                If sServer1 = String.Empty Then
                    If sServer <> String.Empty Then
                        res.Add(sServer)
                    End If
                Else
                    res.Add(sServer)
                    res.Add(sServer1)
                End If

            Else
                res.Add(sServer)
                res.Add(sServer1)
                res.Add(sServer2)
            End If

        Else

            If sServer2 <> String.Empty Then
                sServerX = sServer2 + "||" + sServerX
            End If

            If sServer1 <> String.Empty Then
                sServerX = sServer1 + "||" + sServerX
            End If

            If sServer <> String.Empty Then
                sServerX = sServer + "||" + sServerX
            End If

            Dim conns As String() = sServerX.Split(New String() {"||"}, StringSplitOptions.RemoveEmptyEntries)
            res = New List(Of String)(conns)

        End If

        Return res

    End Function

End Class
