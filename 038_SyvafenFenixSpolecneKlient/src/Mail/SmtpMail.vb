' Keeps one SMTP configuration row of the sau_mail table in memory. Naplnit loads it, Ulozit
' writes it back and Smazat removes it; OdesliMail sends plain-text mail through System.Net.Mail
' using those settings. Recipients live in a List(Of String) and are stored in one column joined
' by the # separator, then split again on load. The login password is held only as ciphertext: the
' Dej/Zapis pairs decrypt or encrypt it through Crypto, and OdesliMail decrypts it to build
' credentials. The constructor gives an empty list and port 25, so the recipient methods work
' before any load.
Imports System.Data.OleDb
Imports System.Data
Imports Syvafen.Fenix.SpolecneKlient.Data
Imports System.Net.Mail

Namespace Mail
    Public NotInheritable Class SmtpMail
        ''' <summary>
        ''' Separator between recipients in the adresati column; an address that itself contains
        ''' this character would come back as two recipients after a reload.
        ''' </summary>
        Const JOIN_SEPARATOR As String = "#"
        Dim _idMail As Integer
        Dim _Odesilatel As String
        ''' <summary>
        ''' Created in Inicializace and replaced by Naplnit. Adresati hands out a copy, so callers
        ''' can change the list only through the three recipient methods.
        ''' </summary>
        Dim _Adresati As Generic.List(Of String)
        Dim _SmtpServer As String
        Dim _SmtpPort As Int16
        Dim _SmtpSitovePovereni As Boolean
        Dim _SmtpSsl As Boolean
        Dim _PrihlasovaciJmeno As String
        ''' <summary>
        ''' Holds the password as ciphertext produced by Crypto, exactly as it is read from or
        ''' written to the prihlasovaci_heslo column.
        ''' </summary>
        Dim _prihlasovaciHeslo As String = String.Empty

#Region "Parameters"
        Public Property idMail() As Integer
            Get
                Return _idMail
            End Get
            Set(ByVal Value As Integer)
                _idMail = Value
            End Set
        End Property
        Public Property Odesilatel() As String
            Get
                Return _Odesilatel
            End Get
            Set(ByVal value As String)
                _Odesilatel = value
            End Set
        End Property
        ''' <summary>
        ''' ToArray builds a new array on each call, so changing the returned array leaves the
        ''' stored list untouched.
        ''' </summary>
        Public ReadOnly Property Adresati() As String()
            Get
                Return _Adresati.ToArray
            End Get
        End Property
        Public Sub PridejAdresata(adresat As String)
            _Adresati.Add(adresat)
        End Sub
        Public Sub VymazAdresaty()
            _Adresati.Clear()
        End Sub
        ''' <summary>
        ''' Removes only the first entry equal to the argument, using case-sensitive comparison, and
        ''' does nothing when the address is absent.
        ''' </summary>
        Public Sub OdeberAdresata(adresat As String)
            _Adresati.Remove(adresat)
        End Sub
        Public Property SmtpServer() As String
            Get
                Return _SmtpServer
            End Get
            Set(ByVal value As String)
                _SmtpServer = value
            End Set
        End Property
        Public Property SmtpPort() As Int16
            Get
                Return _SmtpPort
            End Get
            Set(ByVal value As Int16)
                _SmtpPort = value
            End Set
        End Property
        Public Property SmtpSitovePovereni() As Boolean
            Get
                Return _SmtpSitovePovereni
            End Get
            Set(ByVal Value As Boolean)
                _SmtpSitovePovereni = Value
            End Set
        End Property
        Public Property SmtpSsl() As Boolean
            Get
                Return _SmtpSsl
            End Get
            Set(ByVal Value As Boolean)
                _SmtpSsl = Value
            End Set
        End Property
        Public Property PrihlasovaciJmeno() As String
            Get
                Return _PrihlasovaciJmeno
            End Get
            Set(ByVal Value As String)
                _PrihlasovaciJmeno = Value
            End Set
        End Property
        ''' <summary>
        ''' Declared Friend, so code outside the assembly cannot read or set the raw ciphertext;
        ''' such callers go through DejPrihlasovaciHeslo and ZapisPrihlasovaciHeslo.
        ''' </summary>
        Friend Property PrihlasovaciHeslo() As String
            Get
                Return _prihlasovaciHeslo
            End Get
            Set(ByVal Value As String)
                _prihlasovaciHeslo = Value
            End Set
        End Property
#End Region ' Parameters

#Region "Record Management"
        ''' <summary>
        ''' Loads the row for id_mail on a new connection. A missing row is not an error: the object
        ''' is reset to empty values under that id, so a later Ulozit inserts it. This reset sets
        ''' the port to 0, unlike the constructor's 25.
        ''' </summary>
        Public Sub Naplnit(id_mail As Integer)
            Dim connDb As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            Using connDb
                connDb.Open()

                Dim isNew As Boolean
                Using cmdDb As OleDbCommand = New OleDbCommand("SELECT COUNT(*) AS found FROM sau_mail WHERE id_mail = ?", connDb)
                    cmdDb.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = id_mail
                    ' A COUNT of zero means no row exists for this id, which selects the reset
                    ' branch.
                    isNew = (CInt(cmdDb.ExecuteScalar) = 0)
                End Using

                If isNew = True Then
                    Me.idMail = id_mail
                    Odesilatel = String.Empty
                    _Adresati = New Generic.List(Of String)()
                    _Adresati.Clear()
                    SmtpServer = String.Empty
                    SmtpPort = 0
                    SmtpSitovePovereni = False
                    SmtpSsl = False
                    PrihlasovaciJmeno = String.Empty
                    _prihlasovaciHeslo = String.Empty
                    Return ' nejedna se o chybu
                End If

                ' Nacteni zaznamu
                Using cmdDb As OleDbCommand = New OleDbCommand("SELECT id_mail, odesilatel, " & _
                        "adresati, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, " & _
                        "prihlasovaci_jmeno, prihlasovaci_heslo FROM sau_mail WHERE id_mail = ?", connDb)
                    ' OLE DB binds ? placeholders by position, so the parameter name has no effect
                    ' on matching.
                    cmdDb.Parameters.Add("@idMail", OleDbType.Integer).Value = id_mail
                    Using drReader As OleDbDataReader = cmdDb.ExecuteReader()
                        ' id_mail is expected to match one row. If several rows matched, the
                        ' values of the last row read would remain.
                        Do While drReader.Read()
                            Me.idMail = DAKonverze.ToInt32(drReader(0))
                            Me.Odesilatel = DAKonverze.ToString(drReader(1))

                            _Adresati = New Generic.List(Of String)()
                            _Adresati.Clear()
                            ' RemoveEmptyEntries drops blank pieces, so a stored value such as
                            ' a#b## yields two recipients and an empty column yields an empty
                            ' list.
                            For Each adresat As String In DAKonverze.ToString(drReader(2)).Split(JOIN_SEPARATOR.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                                _Adresati.Add(adresat)
                            Next

                            Me.SmtpServer = DAKonverze.ToString(drReader(3))
                            ' The Int32 value is narrowed into the Int16 property, so a stored
                            ' port above 32767 would fail that conversion.
                            Me.SmtpPort = DAKonverze.ToInt32(drReader(4))
                            Me.SmtpSitovePovereni = DAKonverze.ToBoolean(drReader(5))
                            Me.SmtpSsl = DAKonverze.ToBoolean(drReader(6))

                            Me.PrihlasovaciJmeno = DAKonverze.ToString(drReader(7))
                            Me._prihlasovaciHeslo = DAKonverze.ToString(drReader(8))
                        Loop
                    End Using
                End Using
                connDb.Close()
            End Using
        End Sub
        ''' <summary>
        ''' Decrypts with a Crypto built by its parameterless constructor, while the overload below
        ''' uses an explicit key. The variant chosen must match the one ZapisPrihlasovaciHeslo used
        ''' to write the password.
        ''' </summary>
        Public Function DejPrihlasovaciHeslo() As String
            Dim objCrypt As New Crypto
            Return DejPrihlasovaciHeslo(objCrypt)
        End Function
        Public Function DejPrihlasovaciHeslo(ByVal key() As Byte) As String
            Dim objCrypt As New Crypto(key)
            Return DejPrihlasovaciHeslo(objCrypt)
        End Function
        Private Function DejPrihlasovaciHeslo(objCrypt As Crypto) As String
            ' An unset password yields Nothing without a decryption attempt. In that case
            ' OdesliMail passes Nothing as the credential password.
            If _prihlasovaciHeslo = String.Empty Then
                Return Nothing
            End If

            Return objCrypt.Decrypt(DAKonverze.ToString(_prihlasovaciHeslo))
        End Function
        ''' <summary>
        ''' Encrypts the value and keeps it only in memory; it reaches the database at the next
        ''' Ulozit.
        ''' </summary>
        Public Sub ZapisPrihlasovaciHeslo(heslo As String)
            Dim objCrypt As New Crypto
            ZapisPrihlasovaciHeslo(heslo, objCrypt)
        End Sub
        Public Sub ZapisPrihlasovaciHeslo(heslo As String, ByVal key() As Byte)
            Dim objCrypt As New Crypto(key)
            ZapisPrihlasovaciHeslo(heslo, objCrypt)
        End Sub
        Private Sub ZapisPrihlasovaciHeslo(heslo As String, objCrypt As Crypto)
            _prihlasovaciHeslo = objCrypt.Crypt(heslo)
        End Sub
        ''' <summary>
        ''' Inserts or updates the row inside one ReadCommitted transaction, so a newly allocated id
        ''' and the write that uses it are committed together. Any failure is rethrown wrapped in an
        ''' exception whose message appends the inner message.
        ''' </summary>
        Public Sub Ulozit()
            ' Transakcni zapisovani
            Dim tranDb As OleDbTransaction = Nothing
            Try
                ' Nove spojeni
                Using connDb As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                    connDb.Open()
                    tranDb = connDb.BeginTransaction(IsolationLevel.ReadCommitted)


                    ' Comparing an Integer with Nothing tests for 0. An id of 0 therefore receives
                    ' a fresh id from GetNextID within the same transaction.
                    If Me.idMail = Nothing Then
                        Me.idMail = SpojeniDb.GetNextID("sau_mail", "id_mail", connDb, tranDb)
                    End If

                    ' Update existujiciho zaznamu
                    Using cmdDb As OleDbCommand = New OleDbCommand("SELECT COUNT(*) AS found FROM sau_mail WHERE id_mail = ?", connDb, tranDb)
                        cmdDb.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = Me.idMail

                        ' The same command object is reused. After the existence check its text is
                        ' swapped, and cmdMail clears and rebinds all parameters, including the id
                        ' parameter added above.
                        If CInt(cmdDb.ExecuteScalar) > 0 Then
                            cmdDb.CommandText = "UPDATE sau_mail SET odesilatel = ?, " &
                                "adresati = ?, smtp_server = ?, smtp_port = ?, " &
                                "smtp_sitove_povereni = ?, smtp_ssl = ?, prihlasovaci_jmeno = ?, " &
                                "prihlasovaci_heslo = ? WHERE id_mail = ?"
                            cmdMail(cmdDb)
                        Else
                            ' Insert noveho zaznamu
                            cmdDb.CommandText = "INSERT INTO sau_mail(odesilatel, " &
                                "adresati, smtp_server, smtp_port, " &
                                "smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, " &
                                "prihlasovaci_heslo, id_mail) VALUES(?,?,?,?,?,?,?,?,?)"
                            cmdMail(cmdDb)
                        End If

                        ' Runs whichever statement was chosen, UPDATE or INSERT; Commit is reached
                        ' only if it succeeds.
                        cmdDb.ExecuteNonQuery()
                        tranDb.Commit()
                    End Using
                    connDb.Close()
                End Using
            Catch ex As Exception

                Throw New Exception("Nastala chyba při pokusu o uložení zázmanu e-mailu" & vbNewLine & ex.Message, ex)
            End Try
        End Sub
        ''' <summary>
        ''' Adds parameters in the exact positional order of the ? placeholders. Both statements
        ''' list the eight data columns in the same order and take id_mail last: in the WHERE clause
        ''' of UPDATE and as the last value of INSERT. That shared order lets one routine serve
        ''' both, and reordering any Add would break both.
        ''' </summary>
        Private Sub cmdMail(ByRef objCmd As OleDbCommand)
            ' Vymaz parametru
            objCmd.Parameters.Clear()

            ' Populace prekladacu
            objCmd.Parameters.Add("@odesilatel", OleDbType.VarChar, 50).Value = Odesilatel

            Dim cleanAdresati As Generic.List(Of String) = New Generic.List(Of String)()
            For Each adresat As String In _Adresati
                cleanAdresati.Add(adresat)
            Next
            ' Recipients are joined with the separator, so a and b become a#b; the parameter is
            ' sized for 250 characters.
            objCmd.Parameters.Add("@Adresati", OleDbType.VarChar, 250).Value = String.Join(JOIN_SEPARATOR, cleanAdresati)

            objCmd.Parameters.Add("@smtpServer", OleDbType.VarChar, 50).Value = SmtpServer
            ' SmallInt matches the Int16 type of SmtpPort.
            objCmd.Parameters.Add("@smtpPort", OleDbType.SmallInt).Value = SmtpPort
            objCmd.Parameters.Add("@smtpPouzitSitovePovereni", OleDbType.Boolean).Value = SmtpSitovePovereni
            objCmd.Parameters.Add("@smtpSsl", OleDbType.Boolean).Value = SmtpSsl
            objCmd.Parameters.Add("@prihlasovaciJmeno", OleDbType.VarChar, 50).Value = PrihlasovaciJmeno
            objCmd.Parameters.Add("@prihlasovaciHeslo", OleDbType.VarChar, 50).Value = _prihlasovaciHeslo

            objCmd.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = Me.idMail
        End Sub
        ''' <summary>
        ''' Deletes the row of the current idMail but leaves the object's fields as they are.
        ''' </summary>
        Public Sub Smazat()
            Smazat(idMail)
        End Sub
        Public Sub Smazat(ByVal idMail As Integer)
            Try
                ' Nove spojeni
                Using connDb As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                    connDb.Open()

                    ' Smazani zaznamu
                    Using cmdDb As OleDbCommand = New OleDbCommand("DELETE FROM sau_mail WHERE id_mail = ?", connDb)
                        ' Here idMail is the parameter, which shadows the property of the same
                        ' name. An id with no row deletes nothing and raises no error.
                        cmdDb.Parameters.Add(New OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail
                        cmdDb.ExecuteNonQuery()
                    End Using
                    connDb.Close()
                End Using


            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o vymazání záznamu e-mailu z tabulky sau_mail pro idMail = " & idMail.ToString(), ex)
            End Try
        End Sub

#End Region ' Record Management

#Region "Email Delivery"
        ''' <summary>
        ''' Sends one plain-text message from Odesilatel to every address in the recipient list,
        ''' with body and subject encoded as UTF-8. With SmtpSitovePovereni set, the Windows
        ''' credentials of the current process user are sent; otherwise the login name and the
        ''' decrypted password are used.
        ''' </summary>
        Public Sub OdesliMail(Zprava As String, predmetZpravy As String)
            SystemTools.SetSecurityProtocols()

            Try
                Using klient As SmtpClient = New SmtpClient()
                    klient.Host = SmtpServer
                    klient.Port = SmtpPort
                    klient.EnableSsl = SmtpSsl
                    If SmtpSitovePovereni Then
                        klient.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
                    Else
                        klient.Credentials = New System.Net.NetworkCredential(PrihlasovaciJmeno, DejPrihlasovaciHeslo())
                    End If
                    Using zpravaOut As MailMessage = New MailMessage()
                        zpravaOut.IsBodyHtml = False

                        ' MailAddress throws FormatException for a malformed sender or recipient,
                        ' before anything is sent. The display name is set to the address itself.
                        zpravaOut.From = New MailAddress(Odesilatel, Odesilatel, System.Text.Encoding.UTF8)

                        For Each adresat As String In Adresati
                            zpravaOut.To.Add(New MailAddress(adresat, adresat, System.Text.Encoding.UTF8))
                        Next

                        zpravaOut.Body = Zprava
                        zpravaOut.BodyEncoding = System.Text.Encoding.UTF8

                        zpravaOut.Subject = predmetZpravy
                        zpravaOut.SubjectEncoding = System.Text.Encoding.UTF8

                        ' Send connects and delivers synchronously, and any SMTP failure is passed
                        ' on to the caller.
                        klient.Send(zpravaOut)
                    End Using
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
#End Region ' Email Delivery


        ''' <summary>
        ''' Shared by both constructors. It sets an empty recipient list, id 0 so that Ulozit
        ''' allocates a new id, and port 25.
        ''' </summary>
        Private Sub Inicializace()
            _Adresati = New Generic.List(Of String)()
            Me.idMail = 0
            Me.SmtpPort = 25
        End Sub
        Public Sub New()
            Inicializace()
        End Sub
        ''' <summary>
        ''' Private, so only this class can create an instance loaded from an id given as text. CInt
        ''' throws if the text is not numeric.
        ''' </summary>
        Private Sub New(ByVal id_mail As String)
            Inicializace()
            Naplnit(CInt(id_mail))
        End Sub
    End Class
End Namespace
