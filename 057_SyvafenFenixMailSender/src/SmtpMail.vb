' Keeps one row of the sau_mail table in memory as SMTP settings plus a recipient list, loads,
' saves and deletes that row, and sends plain-text UTF-8 mail with those settings; the class is
' exposed to COM. ConnectToDbFenix has to run first, because it builds the OLE DB connection
' string in _ConStrFenix that every database method opens, and it writes a row to the sau_logfenix
' log. Naplnit fills the properties from a row, Ulozit writes them back through the shared
' parameter builder cmdMail, and OdesliMail configures an SmtpClient from the same properties. The
' password property holds encrypted text, which the Dej/Zapis pairs decrypt and encrypt through
' Crypto. Recipients sit in a private list and are stored as one "#"-joined string.
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb
Imports System.Data.OleDb
Imports System.Net
Imports System.Text

''' <summary>
''' The three identifiers in this attribute repeat ClassId, InterfaceId and EventsId below, so a
''' change to one must be made in both places.
''' </summary>
<Microsoft.VisualBasic.ComClass("6198050E-56EC-4B25-BD36-9DB697613A4D", "0C2EF7A7-1B75-4482-A469-513B2D53A296", "85435975-3B1E-4A16-A4FC-9D58EB870468")>
Public NotInheritable Class SmtpMail
    ''' <summary>
    ''' Unikátní identifikátor této třídy.
    ''' Vhodné jen pro Vaše členy třídy.
    ''' </summary>
    Public Const ClassId As String = "6198050E-56EC-4B25-BD36-9DB697613A4D"

    ''' <summary>
    ''' Unikátní identifikátor pro COM interface
    ''' </summary>
    Public Const InterfaceId As String = "0C2EF7A7-1B75-4482-A469-513B2D53A296"

    ''' <summary>
    ''' Unikátní identifikátor události třídy
    ''' </summary>
    Public Const EventsId As String = "85435975-3B1E-4A16-A4FC-9D58EB870468"

    ''' <summary>
    ''' Joins the recipient list into the adresati column and splits it back, so an address that
    ''' contains "#" comes back from Naplnit as two entries.
    ''' </summary>
    Private Const JOIN_SEPARATOR As String = "#"

    ''' <summary>
    ''' Written into the vazba_typ column of every log row that LogFenixEvent inserts.
    ''' </summary>
    Private Const SUB_KEY As String = "MailSender"

    ''' <summary>
    ''' Identifikátor e-mailu.
    ''' </summary>
    Public Property idMail As Integer

    ''' <summary>
    ''' E-mail odesilatele.
    ''' </summary>
    Public Property Odesilatel As String

    ''' <summary>
    ''' Seznam adresátů na které má být mail odeslán.
    ''' </summary>
    Public ReadOnly Property Adresati As String()
        Get
            ' ToArray returns a new array, so changing it leaves the list untouched; callers have
            ' to use PridejAdresata, OdeberAdresata or VymazAdresaty.
            Return _Adresati.ToArray()
        End Get
    End Property
    ''' <summary>
    ''' Created by Inicializace in each constructor and replaced in Naplnit, so it is never Nothing
    ''' once an instance exists.
    ''' </summary>
    Private _Adresati As List(Of String)

    ''' <summary>
    ''' Přidá nového adresáta do seznamu.
    ''' </summary>
    Public Sub PridejAdresata(adresat As String)
        ' Duplicates and empty strings go in unchecked; an empty entry survives until a save and
        ' reload, because the split in Naplnit drops empty entries.
        _Adresati.Add(adresat)
    End Sub

    ''' <summary>
    ''' Vymaže seznam adresátů.
    ''' </summary>
    Public Sub VymazAdresaty()
        _Adresati.Clear()
    End Sub

    ''' <summary>
    ''' Odebere adresáta ze seznamu pokud se na něm nachází.
    ''' </summary>
    Public Sub OdeberAdresata(adresat As String)
        ' List.Remove drops only the first exact, case-sensitive match and does nothing when the
        ' address is absent.
        _Adresati.Remove(adresat)
    End Sub

    ''' <summary>
    ''' Adresa SMTP serveru.
    ''' </summary>
    Public Property SmtpServer As String

    ''' <summary>
    ''' Výchozí port protokolu SMTP je 25.
    ''' </summary>
    Public Property SmtpPort As Short

    ''' <summary>
    ''' Pokud je nastavena hodnota TRUE, použije se současný windows autentizační účet.
    ''' </summary>
    Public Property SmtpSitovePovereni As Boolean

    ''' <summary>
    ''' Pokud se použije připojení k SMTP server šifrované pomocí SSL/TLS.
    ''' </summary>
    Public Property SmtpSsl As Boolean

    ''' <summary>
    ''' Uživatelské jméno.
    ''' </summary>
    Public Property PrihlasovaciJmeno As String

    ''' <summary>
    ''' Holds the encrypted text, not the plain password; an empty value makes DejPrihlasovaciHeslo
    ''' return Nothing.
    ''' </summary>
    Private _prihlasovaciHeslo As String = String.Empty

    ''' <summary>
    ''' Zašifrované heslo k odesílání e-mailů na SMTP serveru.
    ''' Nastavuje se jen pomocí funkce <br>ZapisPrihlasovaciHeslo</br>.
    ''' </summary>
    Public Property PrihlasovaciHeslo As String
        Get
            Return _prihlasovaciHeslo
        End Get
        Set(value As String)
            _prihlasovaciHeslo = value
        End Set
    End Property

    ''' <summary>
    ''' Loaded from and saved to the s_key column, where cmdMail sends it as a 15-character VarChar;
    ''' the decrypt helpers take their key from the Crypto constructor instead.
    ''' </summary>
    Private _SKey As String = String.Empty

    ''' <summary>
    ''' Klíč pro dešifrování hesla, kterým se mail odesílá.
    ''' </summary>
    Public Property SKey As String
        Get
            Return _SKey
        End Get
        Set(value As String)
            _SKey = value
        End Set
    End Property

    Private _ConStrFenix As String = ""
    ''' <summary>
    ''' Set only by ConnectToDbFenix; Naplnit, Ulozit, Smazat and LogFenixEvent do not check it
    ''' before they open _ConStrFenix.
    ''' </summary>
    Public ReadOnly Property ConnectedToDbFenix As Boolean
        Get
            Return _ConnectedToDbFenix
        End Get
    End Property
    Private _ConnectedToDbFenix As Boolean = False

    Private _AppName As String = ""
    Public ReadOnly Property AppName As String
        Get
            Return _AppName
        End Get
    End Property

    Private _UserName As String = ""
    Public ReadOnly Property UserName As String
        Get
            Return _UserName
        End Get
    End Property

    ''' <summary>
    ''' Stores the application and user names that LogFenixEvent writes, converts gConnect into an
    ''' OLE DB string and verifies it. On success it logs the machine name and returns True. On
    ''' failure it throws, so False is never returned.
    ''' </summary>
    Public Function ConnectToDbFenix(gConnect As String, vAppName As String, vUserName As String) As Boolean
        _AppName = vAppName
        _UserName = vUserName

        _ConStrFenix = SpolecneKlient.SpojeniDb.GetNetConstrFromDsnConnect(gConnect)
        Dim ex As String = ""
        _ConnectedToDbFenix = SpolecneKlient.SpojeniDb.VerifyConnString(_ConStrFenix, ex, False)
        If _ConnectedToDbFenix Then
            LogFenixEvent("Připojena knihovna <MailSender> z počítače " & Environment.MachineName)
        Else
            ' Shows the connection string only up to and including the ";" before Password; for
            ' "Provider=P;Password=x" InStr gives 11 and Left keeps "Provider=P;". Without
            ' ";Password=" InStr gives 0, and no part of the string is shown.
            Throw New Exception("Nastala chyba při připojování knihovny:" & ex & vbCrLf & vbCrLf & "připojovaný constring:" & vbCrLf & Left(_ConStrFenix, InStr(_ConStrFenix, ";Password=")) & " (heslo skryté)")
        End If
        Return ConnectedToDbFenix
    End Function
    ''' <summary>
    ''' Inserts one informational row ("I") in its own ReadCommitted transaction. Any failure is
    ''' rolled back and rethrown wrapped, with the original error as the inner exception.
    ''' </summary>
    Friend Sub LogFenixEvent(Description As String)
        Dim objTransaction As System.Data.OleDb.OleDbTransaction = Nothing
        Using objConn As OleDbConnection = New OleDbConnection(_ConStrFenix)
            Try
                objConn.Open()
                objTransaction = objConn.BeginTransaction(IsolationLevel.ReadCommitted)
                'Získání příštího (dalšího) ID záznamu earu
                Dim idLogEvent As Integer
                ' The next key is read inside the same transaction that then inserts it.
                idLogEvent = CInt(GetNextID("sau_logfenix", "klic", objConn, objTransaction))

                Using objCommand As OleDbCommand = New OleDbCommand("INSERT INTO sau_logfenix (" & _
                "klic ,popis ,uloha ,login_uziv ,info ,datum ,cas, vazba_typ" & _
                ")VALUES (?,?,?, ?,?,?, ?, ?)", objConn, objTransaction)
                    ' OLE DB binds "?" markers by position, not by name, so these Add calls must
                    ' follow the order of the column list exactly.
                    objCommand.Parameters.Add(New OleDbParameter("@klic", OleDbType.Integer)).Value = idLogEvent
                    objCommand.Parameters.Add(New OleDbParameter("@popis", OleDbType.VarChar)).Value = Left(Description, 250)
                    objCommand.Parameters.Add(New OleDbParameter("@uloha", OleDbType.Char)).Value = Left(AppName, 8)
                    ' A space is appended before the cut, so an empty user name is stored as " "
                    ' and a 25-character name keeps its first 20 characters.
                    objCommand.Parameters.Add(New OleDbParameter("@login_uziv", OleDbType.VarChar)).Value = Left(UserName & " ", 20)
                    objCommand.Parameters.Add(New OleDbParameter("@info", OleDbType.Char)).Value = "I"
                    objCommand.Parameters.Add(New OleDbParameter("@datum", OleDbType.Date)).Value = Now
                    ' datum receives the full current date and time, and cas the same moment as
                    ' HH:mm:ss text.
                    objCommand.Parameters.Add(New OleDbParameter("@cas", OleDbType.Char)).Value = Now.ToString("HH:mm:ss")
                    objCommand.Parameters.Add(New OleDbParameter("@vazba_typ", OleDbType.VarChar)).Value = SUB_KEY

                    'spuštění insertu
                    objCommand.ExecuteNonQuery()
                    objTransaction.Commit()
                End Using
                objConn.Close()

            Catch ex As Exception
                Try
                    ' Rollback errors are swallowed so that the exception rethrown below is the
                    ' one that caused the failure.
                    If Not objTransaction Is Nothing Then objTransaction.Rollback()
                Catch
                End Try

                Throw New Exception("Nastala chyba zaznamenávání události" & vbNewLine & ex.Message, ex)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Naplní property této třídy údaji z DB pro daný idMail. 
    ''' Pokud daný záznam neexistuje, pak se property nastaví na svou výchozí hodnotu.
    ''' </summary>
    Public Sub Naplnit(id_mail As Integer)
        'naplnění atributů třídy
        Using objConn As OleDbConnection = New OleDbConnection(_ConStrFenix)
            ' Reads without a transaction. It first counts the matching rows and then either
            ' resets every property or copies the row into them.
            objConn.Open()

            ' Check if the record exists
            Dim recordMissing As Boolean
            Using cmd As OleDbCommand = New OleDbCommand("SELECT COUNT(*) AS found FROM sau_mail WHERE id_mail = ?", objConn)
                cmd.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = id_mail
                recordMissing = CInt(cmd.ExecuteScalar) = 0
            End Using

            If (recordMissing) Then
                'Pokud není záznam v DB
                idMail = id_mail
                Odesilatel = String.Empty
                _Adresati = New List(Of String)
                _Adresati.Clear() 'seznam musí být empty, pokud neexistuje příjemce
                SmtpServer = String.Empty
                ' A missing row leaves the port at 0, not at the 25 set by Inicializace.
                SmtpPort = 0
                SmtpSitovePovereni = False
                SmtpSsl = False
                PrihlasovaciJmeno = String.Empty
                PrihlasovaciHeslo = String.Empty
                SKey = String.Empty
                'není třeba řešit, poněvadž tu DB nemá smysl měnit
            Else
                ' Proceed with data retrieval if the record exists
                Using cmd As OleDbCommand = New OleDbCommand("SELECT id_mail, odesilatel, adresati, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, prihlasovaci_heslo, s_key FROM sau_mail WHERE id_mail = ?", objConn)
                    cmd.Parameters.Add("@idMail", System.Data.OleDb.OleDbType.Integer).Value = id_mail

                    Using datar As OleDbDataReader = cmd.ExecuteReader()
                        'naplnění v cyklu - možná není nutné
                        While datar.Read()
                            idMail = DAKonverze.ToInt32(datar.Item(0))
                            Odesilatel = DAKonverze.ToString(datar.Item(1))

                            _Adresati = New List(Of String)()
                            _Adresati.Clear() ' seznam musí být empty, pokud neexistuje příjemce
                            'vytvoření pole z jednoho stingu
                            Dim arrayAdresati As String() = DAKonverze.ToString(datar.Item(2)).Split(JOIN_SEPARATOR.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                            For Each element As String In arrayAdresati
                                _Adresati.Add(element)
                            Next

                            SmtpServer = DAKonverze.ToString(datar.Item(3))
                            ' CShort throws OverflowException for stored ports above 32767.
                            SmtpPort = CShort(DAKonverze.ToInt32(datar.Item(4)))
                            SmtpSitovePovereni = DAKonverze.ToBoolean(datar.Item(5))
                            SmtpSsl = DAKonverze.ToBoolean(datar.Item(6))
                            PrihlasovaciJmeno = DAKonverze.ToString(datar.Item(7))
                            PrihlasovaciHeslo = DAKonverze.ToString(datar.Item(8))
                            SKey = DAKonverze.ToString(datar.Item(9))
                        End While
                    End Using
                End Using
            End If

            objConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Decrypts with a Crypto built without a key; the overload below lets the caller supply one.
    ''' </summary>
    Public Function DejPrihlasovaciHeslo() As String
        Dim objCrypt As New Crypto()
        Return DejPrihlasovaciHeslo(objCrypt)
    End Function

    Public Function DejPrihlasovaciHeslo(key As Byte()) As String
        Dim objCrypt As New Crypto(key)
        Return DejPrihlasovaciHeslo(objCrypt)
    End Function

    ''' <summary>
    ''' Returns Nothing rather than an empty string when no password is stored; OdesliMail passes
    ''' that result straight to NetworkCredential.
    ''' </summary>
    Private Function DejPrihlasovaciHeslo(objCrypt As Crypto) As String
        If _prihlasovaciHeslo = String.Empty Then
            Return Nothing
        Else
            Return objCrypt.Decrypt(DAKonverze.ToString(_prihlasovaciHeslo))
        End If
    End Function

    Public Sub ZapisPrihlasovaciHeslo(heslo As String)
        Dim objCrypt As New Crypto()
        ZapisPrihlasovaciHeslo(heslo, objCrypt)
    End Sub

    Public Sub ZapisPrihlasovaciHeslo(heslo As String, key As Byte())
        Dim objCrypt As New Crypto(key)
        ZapisPrihlasovaciHeslo(heslo, objCrypt)
    End Sub

    Private Sub ZapisPrihlasovaciHeslo(heslo As String, objCrypt As Crypto)
        ' Changes only the in-memory value; Ulozit must run to store the encrypted text in
        ' prihlasovaci_heslo.
        _prihlasovaciHeslo = objCrypt.Crypt(heslo)
    End Sub

    ''' <summary>
    ''' Runs in one ReadCommitted transaction. idMail 0 takes a fresh id from GetNextID, and the row
    ''' count then picks UPDATE or INSERT on the same command object. cmdMail adds id_mail last,
    ''' which is why both statements put id_mail at the end.
    ''' </summary>
    Public Sub Ulozit()
        Dim objTransaction As System.Data.OleDb.OleDbTransaction = Nothing
        Try
            Using objConn As New System.Data.OleDb.OleDbConnection(_ConStrFenix)
                objConn.Open()
                objTransaction = objConn.BeginTransaction(IsolationLevel.ReadCommitted)

                If idMail = 0 Then
                    idMail = CInt(GetNextID("sau_mail", "id_mail", objConn, objTransaction))
                End If

                ' Check if the record exists
                Using cmd As OleDbCommand = New OleDbCommand("SELECT COUNT(*) AS found FROM sau_mail WHERE id_mail = ?", objConn, objTransaction)
                    cmd.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail
                    'nalezení zda daný záznam existuje
                    If CInt(cmd.ExecuteScalar) > 0 Then
                        'Pokud je existujicí mail
                        cmd.CommandText = "UPDATE sau_mail SET odesilatel = ?, adresati = ?, smtp_server = ?, smtp_port = ?, smtp_sitove_povereni = ?, smtp_ssl = ?, prihlasovaci_jmeno = ?, prihlasovaci_heslo = ?, s_key = ? WHERE id_mail = ?"
                        cmdMail(cmd)
                    Else
                        'Pokud je nově vytvořený mail
                        cmd.CommandText = "INSERT INTO sau_mail(odesilatel, adresati, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, prihlasovaci_heslo, s_key, id_mail) VALUES(?,?,?,?,?,?,?,?,?,?)"
                        cmdMail(cmd)
                    End If

                    'Provedení INSERTu nebo UPDATEu
                    cmd.ExecuteNonQuery()
                    objTransaction.Commit()
                End Using
                objConn.Close()
            End Using
        Catch ex As Exception
            ' Every failure, including from Open or Commit, is rethrown with a Czech message and
            ' the original as the inner exception.
            Throw New Exception("Nastala chyba při pokusu o uložení zázmanu e-mailu" & vbNewLine & ex.Message, ex)
        End Try
    End Sub


    Private Sub cmdMail(ByRef objCmd As OleDbCommand)
        ' Clears the parameters of the count query, so only the positional values for the UPDATE
        ' or INSERT remain.
        objCmd.Parameters.Clear()
        objCmd.Parameters.Add("@odesilatel", OleDbType.VarChar, 50).Value = Odesilatel

        ' Join the emails in _Adresati with the separator
        Dim seznamAdresatu As New List(Of String)
        For Each adr As String In _Adresati
            seznamAdresatu.Add(adr)
        Next
        objCmd.Parameters.Add("@Adresati", OleDbType.VarChar, 250).Value = String.Join(JOIN_SEPARATOR, seznamAdresatu)

        objCmd.Parameters.Add("@smtpServer", OleDbType.VarChar, 50).Value = SmtpServer
        objCmd.Parameters.Add("@smtpPort", OleDbType.SmallInt).Value = SmtpPort
        objCmd.Parameters.Add("@smtpPouzitSitovePovereni", OleDbType.Boolean).Value = SmtpSitovePovereni
        objCmd.Parameters.Add("@smtpSsl", OleDbType.Boolean).Value = SmtpSsl
        objCmd.Parameters.Add("@prihlasovaciJmeno", OleDbType.VarChar, 50).Value = PrihlasovaciJmeno
        objCmd.Parameters.Add("@prihlasovaciHeslo", OleDbType.VarChar, 50).Value = PrihlasovaciHeslo
        objCmd.Parameters.Add("@sKey", OleDbType.VarChar, 15).Value = SKey
        ' Must stay last, to match the final "?" of both the UPDATE WHERE clause and the INSERT
        ' column list.
        objCmd.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail
    End Sub

    ''' <summary>
    ''' Smaže tento záznam z tabulky sau_mail.
    ''' </summary>
    Public Sub Smazat()
        ' Uses the current idMail; the properties keep their values, so a following Ulozit finds
        ' no row and inserts it again under the same id.
        Smazat(idMail)
    End Sub

    ''' <summary>
    ''' Smaže záznam z tabulky sau_mail.
    ''' </summary>
    Public Sub Smazat(idMail As Integer)
        ' Runs without a transaction; deleting an id that has no row affects nothing and raises no
        ' error.
        Try
            Using objConn As New System.Data.OleDb.OleDbConnection(_ConStrFenix)
                objConn.Open()
                Using cmd As New OleDbCommand("DELETE FROM sau_mail WHERE id_mail = ?", objConn)
                    cmd.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail
                    cmd.ExecuteNonQuery()
                End Using

                objConn.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("Nastala chyba při pokusu o vymazání záznamu e-mailu z tabulky sau_mail pro idMail = " & idMail.ToString, ex)
        End Try
    End Sub

    Public Sub OdesliMail(Zprava As String, PredmetZpravy As String)
        ' Runs before the client is created, so whatever it sets is in place before the connection
        ' is made.
        SystemTools.SetSecurityProtocols()
        Try
            Using obj As New System.Net.Mail.SmtpClient
                obj.Host = SmtpServer
                ' The Short is widened to Integer; SmtpClient.Port throws
                ' ArgumentOutOfRangeException for 0, the value Naplnit leaves for a missing row.
                obj.Port = SmtpPort
                obj.EnableSsl = SmtpSsl

                ' Autentization method
                If SmtpSitovePovereni Then
                    ' Sends with the Windows account of the running process, and the stored name
                    ' and password are ignored.
                    obj.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
                Else
                    ' Always uses the keyless DejPrihlasovaciHeslo, never the key overload.
                    obj.Credentials = New NetworkCredential(PrihlasovaciJmeno, DejPrihlasovaciHeslo())
                End If

                'Vlastní napsání a odeslání e-mailu
                Using message As New MailMessage
                    message.IsBodyHtml = False

                    'Odesilatel
                    message.From = New MailAddress(Odesilatel, Odesilatel, Encoding.UTF8)

                    'Příjemce
                    For Each Adresat As String In _Adresati
                        ' If the list is empty, no recipient is added, and SmtpClient.Send throws
                        ' InvalidOperationException because the message has no recipient.
                        message.To.Add(New MailAddress(Adresat, Adresat, Encoding.UTF8))
                    Next

                    message.Body = Zprava 'tělo zprávy
                    message.BodyEncoding = Encoding.UTF8
                    message.Subject = PredmetZpravy 'nadpis, předmět zprávy
                    message.SubjectEncoding = Encoding.UTF8

                    obj.Send(message) 'odeslání zprávy
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both constructors: an empty recipient list, id 0 so Ulozit assigns a new id, and
    ''' the standard SMTP port 25.
    ''' </summary>
    Private Sub Inicializace()
        _Adresati = New List(Of String)
        idMail = 0
        SmtpPort = 25
    End Sub

    ''' <summary>
    ''' COM creates instances through this public parameterless constructor, and the database calls
    ''' that follow still need ConnectToDbFenix.
    ''' </summary>
    Sub New()
        Inicializace()
    End Sub

    ''' <summary>
    ''' Konstruktor třídy
    ''' </summary>
    ''' <param name="id_mail">Proměnná typu <c>[String]</c>.
    ''' Jedná se o Unikátní identifikátor tabulky.</param>
    Private Sub New(id_mail As String)
        Inicializace()
        Dim idMailInt As Integer
        ' "12" loads row 12 through Naplnit, while "abc" or an empty string leaves the defaults
        ' from Inicializace.
        If Integer.TryParse(id_mail, idMailInt) Then
            'naplnění atributů třídy
            Naplnit(idMailInt)
        End If
    End Sub
End Class
