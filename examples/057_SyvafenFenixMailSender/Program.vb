Imports System
Imports Microsoft.VisualBasic

' Does the host's part: creates the library's classes by their ProgIds and runs one job.
' Usage: MailSenderHost.exe <job> [arguments]
'   send <to> <cc> <subject> <body> [attachment...] | compose <to> <subject> <body> | settings | addresses
'   profile <DSN connect> <id_mail> <body> <subject>
'   api-send <base url> <login> <password> <skey> <to> <subject> <body> | api-health <base url>
'   saukey-create|saukey-update|saukey-delete <base url> <login> <password> <skey> [key text]
Module Program
    <STAThread>
    Function Main(args As String()) As Integer
        Dim errMsg As String = ""
        Dim ok As Boolean = True
        Try
            Select Case args(0)
                Case "send", "compose", "settings", "addresses"
                    Dim sender As Object = CreateObject("Syvafen.Fenix.MailSender.MailSender")
                    Select Case args(0)
                        Case "send" : ok = sender.SendMailWithAttachments(args(1), args(2), "", args(3), args(4), args.Skip(5).ToArray(), errMsg)
                        Case "compose" : sender.CreateMail(args(1), "", "", args(2), args(3))
                        Case "settings" : sender.ConfigureMail()
                        Case "addresses"
                            Dim sendTo As String = "", copyTo As String = "", blindCopyTo As String = ""
                            sender.GetEmailAddresses(sendTo, copyTo, blindCopyTo)
                            Console.WriteLine("To: " & sendTo & " Cc: " & copyTo & " Bcc: " & blindCopyTo)
                    End Select
                Case "profile"
                    Dim profile As Object = CreateObject("Syvafen.Fenix.MailSender.SmtpMail")
                    profile.ConnectToDbFenix(args(1), "USP", Environment.UserName)
                    profile.Naplnit(CInt(args(2)))
                    profile.OdesliMail(args(3), args(4))
                Case "api-send", "api-health"
                    Dim service As Object = CreateObject("Fenix.MailService")
                    service.BaseUrl = args(1)
                    If args(0) = "api-health" Then
                        ok = service.IsServiceAvailable()
                    Else
                        service.UserLogin = args(2)
                        service.UserPassword = args(3)
                        ok = service.SendMail(args(4), args(5), args(6), args(7), errMsg)
                    End If
                Case Else
                    Dim keys As Object = CreateObject("Fenix.SauKeyService")
                    keys.BaseUrl = args(1)
                    keys.AdminLogin = args(2)
                    keys.AdminPassword = args(3)
                    Select Case args(0)
                        Case "saukey-create" : ok = keys.CreateSauKey(args(4), args(5), errMsg)
                        Case "saukey-update" : ok = keys.UpdateSauKeys(args(4), "[{""keyText"":""" & args(5) & """}]", errMsg)
                        Case "saukey-delete" : ok = keys.DeleteSauKeys(args(4), errMsg)
                    End Select
            End Select
        Catch ex As Exception
            ok = False
            errMsg = ex.GetType().Name & ": " & ex.Message
        End Try
        Console.WriteLine(If(ok, "OK", "Failed: " & errMsg))
        Return If(ok, 0, 1)
    End Function
End Module
