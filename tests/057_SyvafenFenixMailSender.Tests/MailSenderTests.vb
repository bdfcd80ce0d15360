Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports netDumbster.smtp
Imports Syvafen.Fenix.MailSender
Imports Syvafen.Fenix.SpolecneKlient
Imports Xunit

' Sending by SMTP to a local receiver, or through Outlook (its stand-in), the compose, settings and
' address book jobs, and the SMTP profile kept in the Fenix database.
Public Class MailSenderTests

    <Fact>
    Public Sub SmtpSendDeliversTheMessageBuiltAndRemembersTheAddresses()
        Dim port As Integer = FreePort()
        StoreSmtpSettings(port, copyToSender:=True)
        RegisterOutlook(False)
        Registr.PisSpolReg("EmailList", "", Microsoft.Win32.RegistryValueKind.String, "Mail")
        Using server = SimpleSmtpServer.Start(port)
            Dim errMsg As String = ""
            Dim sender As Object = CreateObject("Syvafen.Fenix.MailSender.MailSender")

            Assert.True(sender.SendMailWithAttachments("urad@obec.cz;starosta@obec.cz", "kopie@obec.cz", "skryta@obec.cz", "Výkaz", "Dobrý den", Nothing, errMsg), errMsg)

            Assert.Equal(1, server.ReceivedEmailCount)
            Dim mail As SmtpMessage = server.ReceivedEmail(0)
            Assert.Equal("fenix@obec.cz", mail.FromAddress.Address)
            ' the ";" separated list becomes several recipients, the sender gets a copy, the blind copy stays out of the headers
            Assert.Equal("urad@obec.cz, starosta@obec.cz", mail.Headers("To"))
            Assert.Equal("kopie@obec.cz, fenix@obec.cz", mail.Headers("Cc"))
            Assert.Null(mail.Headers("Bcc"))
            Assert.Equal("Dobrý den", mail.MessageParts(0).BodyData)

            ' a copy recipient alone is enough
            Assert.True(sender.SendMail("", "kopie@obec.cz", "", "Výkaz", "Dobrý den", errMsg), errMsg)
            Assert.Equal(2, server.ReceivedEmailCount)
        End Using
        ' each address on its own in the history that the address book offers
        Assert.Equal(";urad@obec.cz;starosta@obec.cz;kopie@obec.cz;skryta@obec.cz", Registr.CtiSpolReg("EmailList", "", "Mail"))
    End Sub

    <Fact>
    Public Sub SendFailsOnAMissingAttachmentAndOnAnSmtpRefusal()
        Dim port As Integer = FreePort()
        StoreSmtpSettings(port)
        RegisterOutlook(False)
        Dim sender As New MailSender()
        Dim errMsg As String = ""

        Assert.False(sender.SendMailWithAttachments("urad@obec.cz", "", "", "Výkaz", "", {"/nonexistent/vykaz.xml"}, errMsg))
        Assert.Equal("Tyto přílohy nelze odeslat, protože neexistují:" & vbCrLf & "/nonexistent/vykaz.xml" & vbCrLf, errMsg)

        Dim refusing = StartRefusingSmtpServer(port)
        Try
            Assert.False(sender.SendMail("urad@obec.cz", "", "", "Výkaz", "Dobrý den", errMsg))
            Assert.Contains("Relaying denied", errMsg)
        Finally
            refusing.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub WithOutlookInstalledMailIsSentAndComposedThroughOutlook()
        Dim outlookDir As String = Path.Combine(Path.GetTempPath(), "outlook057-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("OUTLOOK_STUB_DIR", outlookDir)
        StoreSmtpSettings(FreePort(), useOutlook:=True)
        RegisterOutlook(True)
        Try
            Dim sender As New MailSender()
            Dim errMsg As String = ""
            Dim attachment As String = Path.Combine(outlookDir, "vykaz.xml")
            Directory.CreateDirectory(outlookDir)
            File.WriteAllText(attachment, "<vykaz/>")
            Assert.True(sender.SendMailWithAttachments("urad@obec.cz", "kopie@obec.cz", "", "Výkaz", "Dobrý den", {attachment}, errMsg), errMsg)
            sender.CreateMail("starosta@obec.cz", "", "", "Návrh", "Text návrhu")

            Dim sent As String = File.ReadAllText(Directory.GetFiles(Path.Combine(outlookDir, "Outbox")).Single())
            Assert.StartsWith(String.Join(Environment.NewLine, "To: urad@obec.cz", "Cc: kopie@obec.cz", "Bcc: ", "Subject: Výkaz", "Attachment: " & attachment), sent)
            Dim draft As String = File.ReadAllText(Directory.GetFiles(Path.Combine(outlookDir, "Drafts")).Single())
            Assert.StartsWith("To: starosta@obec.cz", draft)
            Assert.EndsWith("Text návrhu", draft)
        Finally
            RegisterOutlook(False)
            Environment.SetEnvironmentVariable("OUTLOOK_STUB_DIR", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub ComposeWindowSendsTheEditedMessage()
        Dim port As Integer = FreePort()
        StoreSmtpSettings(port)
        RegisterOutlook(False)
        Using server = SimpleSmtpServer.Start(port), timer As New Timer() With {.Interval = 200}
            ' the user completes the subject in the compose window and presses Send
            AddHandler timer.Tick, Sub()
                                       Dim compose = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "frmSendMail")
                                       If compose Is Nothing Then Return
                                       timer.Stop()
                                       compose.Controls.Find("txtSubject", True)(0).Text = "Výkaz za 3/2026"
                                       CType(compose.Controls.Find("btnSend", True)(0), Button).PerformClick()
                                   End Sub
            timer.Start()
            Dim sender As Object = CreateObject("Syvafen.Fenix.MailSender.MailSender")

            sender.CreateMail("urad@obec.cz", "", "", "", "Dobrý den")

            Assert.Equal(1, server.ReceivedEmailCount)
            Assert.Equal("urad@obec.cz", server.ReceivedEmail(0).Headers("To"))
            Assert.Equal("Dobrý den", server.ReceivedEmail(0).MessageParts(0).BodyData)
        End Using
    End Sub

    <Fact>
    Public Sub ComposeWindowStaysOpenWhenTheSendFails()
        Dim port As Integer = FreePort()
        StoreSmtpSettings(port)
        RegisterOutlook(False)
        Dim refusing = StartRefusingSmtpServer(port)
        Dim sentOnce As Boolean = False, openAfterFailure As Boolean = False
        Try
            Using timer As New Timer() With {.Interval = 200}
                ' the user presses Send, reads the error, and finds the message still there
                AddHandler timer.Tick, Sub()
                                           Dim compose = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "frmSendMail")
                                           If compose Is Nothing Then Return
                                           If Not sentOnce Then
                                               sentOnce = True
                                               CType(compose.Controls.Find("btnSend", True)(0), Button).PerformClick()
                                           ElseIf Not openAfterFailure Then
                                               openAfterFailure = compose.Visible
                                               compose.Close()
                                           End If
                                       End Sub
                timer.Start()
                Dim boxes = AnsweringMessageBoxes(Sub() CType(CreateObject("Syvafen.Fenix.MailSender.MailSender"), Object).CreateMail("urad@obec.cz", "", "", "Výkaz", "Dobrý den"))

                Assert.Equal({"OK Pozor"}, boxes) ' the box that reports the failed send
            End Using
            Assert.True(openAfterFailure)
        Finally
            refusing.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub OutlookAddressBookListsTheContactsWithAnAddress()
        Dim outlookDir As String = Path.Combine(Path.GetTempPath(), "outlook057-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(outlookDir)
        File.WriteAllLines(Path.Combine(outlookDir, "contacts.txt"), {"Jan Novák <jan.novak@obec.cz>", "Recepce"})
        Environment.SetEnvironmentVariable("OUTLOOK_STUB_DIR", outlookDir)
        Try
            Dim mailer As Type = GetType(MailSender).Assembly.GetType("Syvafen.Fenix.MailSender.Mailer")
            Dim lists = CType(mailer.GetMethod("dejSeznamAdresaruOutlook", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), List(Of String))
            Dim contacts = CType(mailer.GetMethod("dejSeznamKontaktuOutlook", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, {lists.Last()}), KontaktList)

            Assert.Equal("jan.novak@obec.cz", contacts.Single().Email)
            Assert.Equal("Jan Novák <jan.novak@obec.cz>", contacts.Single().Jmeno)
        Finally
            Environment.SetEnvironmentVariable("OUTLOOK_STUB_DIR", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub AddressBookOffersTheAddressesUsedBefore()
        Registr.PisSpolReg("EmailList", ";urad@obec.cz;kopie@obec.cz", Microsoft.Win32.RegistryValueKind.String, "Mail")
        Dim formType As Type = GetType(MailSender).Assembly.GetType("Syvafen.Fenix.MailSender.frmEmailAddressBook")
        Using book As Form = CType(Activator.CreateInstance(formType, True), Form)
            book.Show()
            Application.DoEvents()
            Dim texts = book.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)().Concat({c})).OfType(Of ListBox)().SelectMany(Function(l) l.Items.Cast(Of Object)().Select(Function(i) i.ToString())).ToList()
            Assert.Contains("urad@obec.cz", texts)
            Assert.Contains("kopie@obec.cz", texts)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsDialogSavesTheSettingsAndSendsATestMessage()
        Dim port As Integer = FreePort()
        StoreSmtpSettings(1)
        RegisterOutlook(False)
        Dim formType As Type = GetType(MailSender).Assembly.GetType("Syvafen.Fenix.MailSender.frmMailSettings")
        Using server = SimpleSmtpServer.Start(port), settings As Form = CType(Activator.CreateInstance(formType, True), Form)
            settings.Show()
            Application.DoEvents()
            settings.Controls.Find("txtSmtpPort", True)(0).Text = port.ToString()
            settings.Controls.Find("txtSenderEmail", True)(0).Text = "podatelna@obec.cz"
            formType.GetMethod("SaveSettings", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(settings, Nothing)

            Dim boxes = AnsweringMessageBoxes(Sub() CType(settings.Controls.Find("btnTest", True)(0), Button).PerformClick())

            Assert.Equal(port.ToString(), Registr.CtiSpolReg("Port", "", "Mail"))
            Assert.Equal(1, server.ReceivedEmailCount)
            Assert.Equal("podatelna@obec.cz", server.ReceivedEmail(0).ToAddresses.Single().Address)
            Assert.Equal({"OK Odeslání"}, boxes) ' the box that reports the test message sent
        End Using
    End Sub

    <Fact>
    Public Sub SmtpProfileConnectsToTheFenixDatabaseAndSendsWithItsStoredPassword()
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\FenixMail")
            key.SetValue("Server", "dbsrv")
            key.SetValue("Driver", "sqlncli11.dll")
        End Using
        Dim profile As Object = CreateObject("Syvafen.Fenix.MailSender.SmtpMail")
        ' Mono has no OLE DB: the connection is built from the host's ODBC connect and fails at the OLE DB call
        Assert.Throws(Of NotImplementedException)(Sub() profile.ConnectToDbFenix("DSN=FenixMail;DATABASE=Ucetnictvi;UID=fenix;PWD=pw", "USP", "novak"))

        Dim port As Integer = FreePort()
        Using server = SimpleSmtpServer.Start(port)
            profile.SmtpServer = "127.0.0.1"
            profile.SmtpPort = CShort(port)
            profile.Odesilatel = "fenix@obec.cz"
            profile.PrihlasovaciJmeno = "fenix"
            profile.PridejAdresata("starosta@obec.cz")
            profile.ZapisPrihlasovaciHeslo("tajne")
            Assert.Equal("tajne", profile.DejPrihlasovaciHeslo())
            Assert.NotEqual("tajne", profile.PrihlasovaciHeslo)

            profile.OdesliMail("Heslo bylo změněno.", "Změna hesla")

            Assert.Equal("starosta@obec.cz", server.ReceivedEmail(0).ToAddresses.Single().Address)
        End Using
    End Sub

End Class
