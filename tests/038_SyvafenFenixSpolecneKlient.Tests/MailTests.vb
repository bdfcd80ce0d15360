Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.Mail
Imports Xunit

' Mail: a message composed in the user's mail client (Thunderbird here) and a message sent over SMTP.
Public Class MailTests

    <Fact>
    Public Sub ThunderbirdGetsTheComposedMessage()
        ' the mail client is a script that writes down how it was started
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mail038-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim client As String = Path.Combine(dir, "thunderbird")
        Dim output As String = Path.Combine(dir, "args.txt")
        File.WriteAllText(client, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & output & """" & vbLf)
        Process.Start("chmod", "+x """ & client & """").WaitForExit()
        Dim attachment As String = Path.Combine(dir, "vykaz.xml")
        File.WriteAllText(attachment, "<x/>")
        Registr.PisSpolReg("ThunderExeFile", client, Microsoft.Win32.RegistryValueKind.String, "Mail")

        Mailer.VytvoritEmailovouZpravu("urad@obec.cz", "kopie@obec.cz", "", "Vykaz", "Dobry den", New List(Of String) From {attachment},
                                       Mailer.EAkceEmailoveZpravy.VytvoritAOtevrit, False, True)

        Dim waited As Integer = 0
        While Not File.Exists(output) OrElse New FileInfo(output).Length = 0
            Threading.Thread.Sleep(100) : waited += 100
            If waited > 10000 Then Exit While
        End While
        ' Mono splits the command line as a shell does, so the client gets the values without their quotes
        Assert.Equal("-compose to=urad@obec.cz,cc=kopie@obec.cz,subject=Vykaz,body=Dobry den,attachment=" & attachment,
                     File.ReadAllText(output).Trim())
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub SmtpMessageReachesTheServer()
        ' the port setting is an Int16, so the server listens below 32768
        Dim listener As TcpListener = Nothing
        For port As Integer = 25250 To 25350
            Try
                listener = New TcpListener(IPAddress.Loopback, port)
                listener.Start()
                Exit For
            Catch ex As SocketException
            End Try
        Next
        Dim received As String = Nothing
        Dim server = Threading.Tasks.Task.Run(Sub() received = ServeOneMessage(listener))

        Dim mail As New SmtpMail() With {.SmtpServer = "127.0.0.1", .SmtpPort = CShort(DirectCast(listener.LocalEndpoint, IPEndPoint).Port),
                                         .Odesilatel = "fenix@obec.cz", .PrihlasovaciJmeno = "fenix"}
        mail.PridejAdresata("starosta@obec.cz")
        mail.ZapisPrihlasovaciHeslo("tajne")
        mail.OdesliMail("Heslo bylo zmeneno.", "Zmena hesla")

        Assert.True(server.Wait(10000))
        listener.Stop()
        Assert.Contains("MAIL FROM:<fenix@obec.cz>", received)
        Assert.Contains("RCPT TO:<starosta@obec.cz>", received)
        Assert.Contains("Subject: Zmena hesla", received)
        Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Heslo bylo zmeneno.")), received)
    End Sub

    ' Answers one SMTP session as a mail server would and returns what the client sent.
    Private Shared Function ServeOneMessage(listener As TcpListener) As String
        Dim log As New Text.StringBuilder()
        Using tcp = listener.AcceptTcpClient(), stream = tcp.GetStream(), reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
            writer.WriteLine("220 localhost")
            Dim inData As Boolean = False
            Do
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit Do
                log.AppendLine(line)
                If inData Then
                    If line = "." Then inData = False : writer.WriteLine("250 OK")
                ElseIf line.StartsWith("EHLO") OrElse line.StartsWith("HELO") Then
                    writer.WriteLine("250 localhost")
                ElseIf line = "DATA" Then
                    inData = True : writer.WriteLine("354 go ahead")
                ElseIf line = "QUIT" Then
                    writer.WriteLine("221 bye") : Exit Do
                Else
                    writer.WriteLine("250 OK")
                End If
            Loop
        End Using
        Return log.ToString()
    End Function

    <Fact>
    Public Sub SmtpSendingLeavesSsl3Off()
        ' a program that chose TLS 1.2 sends a mail: the newer TLS versions are added, SSL 3.0 is not
        Dim before As SecurityProtocolType = ServicePointManager.SecurityProtocol
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Try
            Dim listener As TcpListener = Nothing
            For port As Integer = 25250 To 25350
                Try
                    listener = New TcpListener(IPAddress.Loopback, port)
                    listener.Start()
                    Exit For
                Catch ex As SocketException
                End Try
            Next
            Dim server = Threading.Tasks.Task.Run(Function() ServeOneMessage(listener))
            Dim mail As New SmtpMail() With {.SmtpServer = "127.0.0.1", .SmtpPort = CShort(DirectCast(listener.LocalEndpoint, IPEndPoint).Port),
                                             .Odesilatel = "fenix@obec.cz", .PrihlasovaciJmeno = "fenix"}
            mail.PridejAdresata("starosta@obec.cz")
            mail.ZapisPrihlasovaciHeslo("tajne")
            mail.OdesliMail("Dobry den", "Vykaz")

            Assert.True(server.Wait(10000))
            listener.Stop()
            Assert.True(ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls11))
            Assert.False(ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Ssl3))
        Finally
            ServicePointManager.SecurityProtocol = before
        End Try
    End Sub
End Class
