Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient

' What the tests share: a free port on this machine, the mail settings as the settings dialog stores them,
' Outlook "installed" in the registry, and message boxes answered while a dialog job runs.
Friend Module MailTestSupport

    Friend Function FreePort() As Integer
        ' the SMTP profile keeps its port as an Int16, so the port is below 32768
        For port As Integer = New Random().Next(25000, 31000) To 32000
            Try
                Dim l As New TcpListener(IPAddress.Loopback, port)
                l.Start()
                l.Stop()
                Return port
            Catch ex As SocketException
            End Try
        Next
        Throw New InvalidOperationException("no free port")
    End Function

    Friend Sub StoreSmtpSettings(port As Integer, Optional useOutlook As Boolean = False, Optional copyToSender As Boolean = False)
        Registr.PisSpolReg("UseOutlook", If(useOutlook, "1", "0"), RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("EmailFrom", "fenix@obec.cz", RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("SmtpServer", "127.0.0.1", RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("Port", port.ToString(), RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("UseSSL", "0", RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("Login", "", RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("Pwd", "", RegistryValueKind.String, "Mail")
        Registr.PisSpolReg("CopyToSender", If(copyToSender, "1", "0"), RegistryValueKind.String, "Mail")
    End Sub

    ' Outlook registers its ProgId with the version under HKEY_CLASSES_ROOT; present = version 16, else removed.
    Friend Sub RegisterOutlook(present As Boolean)
        If present Then
            Using key = Registry.ClassesRoot.CreateSubKey("Outlook.Application")
                key.SetValue("", "Microsoft Outlook 16")
            End Using
        Else
            Registry.ClassesRoot.DeleteSubKeyTree("Outlook.Application", False)
        End If
    End Sub

    ' Runs a job that may show message boxes; each box is closed as soon as it shows, its text kept.
    Friend Function AnsweringMessageBoxes(job As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer() With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.GetType().Name.Contains("MessageBox") Then
                                               texts.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & f.Text)
                                               f.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            job()
        End Using
        Return texts
    End Function

    ' A server that refuses every SMTP session at its greeting.
    Friend Function StartRefusingSmtpServer(port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Threading.Tasks.Task.Run(Sub()
                                     Try
                                         Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                                             Dim refusal = Text.Encoding.ASCII.GetBytes("554 5.7.1 Relaying denied" & vbCrLf)
                                             stream.Write(refusal, 0, refusal.Length)
                                             Threading.Thread.Sleep(500)
                                         End Using
                                     Catch
                                     End Try
                                 End Sub)
        Return listener
    End Function
End Module
