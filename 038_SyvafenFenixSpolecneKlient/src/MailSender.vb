' Sends e-mail either through Mailer (Outlook mode) or directly over SMTP, and exposes these
' operations to COM. The shared _smtp settings choose the route. When UseOutlook is set, work goes
' to Mailer.VytvoritEmailovouZpravu. Otherwise the SMTP host, port, credentials, SSL, sender and
' copy-to-sender flag are read from the same field. The SendMail and CreateMail overloads lead
' into the attachment variants or the settings dialog. SMTP sends first check that a server name
' exists and offer the settings form if it does not, and a successful send records its recipients
' in a shared registry list.
Imports System.IO
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Net

<Global.Microsoft.VisualBasic.ComClass("d545dcda-e3a4-45a3-be1d-cea459885082", "5dbbff3f-5cbf-4608-b300-88be2d7c7a9c", "c375b2ff-6b5f-46f8-b393-e580a3a514e7")> _
Public Class MailSender
    ' GUIDs for COM Interop
    Public Const ClassId = "d545dcda-e3a4-45a3-be1d-cea459885082"
    Public Const InterfaceId = "5dbbff3f-5cbf-4608-b300-88be2d7c7a9c"
    Public Const EventsId = "c375b2ff-6b5f-46f8-b393-e580a3a514e7"

    ''' <summary>
    ''' Created together with the object and replaced by a new instance after the settings dialog
    ''' runs; every send path reads its server, port, credentials, SSL, sender and routing flags
    ''' from it.
    ''' </summary>
    Private _smtp As New SmtpSettings
    Private _IsMessageBodyHtml As Boolean

    ''' <summary>
    ''' Applied only to messages built by SendMailWithAttachments on the SMTP route; the MailMessage
    ''' overload of SendMail and the Outlook route never read it.
    ''' </summary>
    Public Property IsMessageBodyHtml() As Boolean
        Get
            Return _IsMessageBodyHtml
        End Get
        Set(ByVal value As Boolean)
            _IsMessageBodyHtml = value
        End Set
    End Property

    Private Function getSmtpClient() As SmtpClient
        ' Credentials are always set from Login and Pwd, even when those are empty, and SSL
        ' follows UseSSL.
        Return New SmtpClient(_smtp.SmtpServer, _smtp.Port) With {.Credentials = New NetworkCredential(_smtp.Login, _smtp.Pwd), .EnableSsl = _smtp.UseSSL}
    End Function

    Private Function checkSmtpSettings() As Boolean
        Dim hlaska As Boolean = True

        ' Only the server name is validated. Or evaluates both sides, and in VB comparing Nothing
        ' with "" yields True, so Nothing and a blank name both fail.
        If _smtp.SmtpServer Is Nothing Or _smtp.SmtpServer = "" Then
            hlaska = False
        End If
        Return hlaska
    End Function

    ''' <summary>
    ''' Ziskani seznamu neexistujicich souboru pro odeslani v emailu. 
    ''' </summary>
    ''' <param name="FilesToAttach">pole s umistenim souboru pro prilohy</param>
    ''' <returns>seznam neexistujicich (intaktnich) souboru</returns>
    Private Function getNonExistingAttachments(FilesToAttach() As String) As String
        Dim result As String = ""

        ' Nothing or an empty array yields "", which callers read as all attachments present; for
        ' {"a.pdf","x.txt"} with only x.txt missing, the result is "x.txt" plus a newline.
        If Not FilesToAttach Is Nothing AndAlso FilesToAttach.Length > 0 Then
            For i As Integer = 0 To FilesToAttach.Length - 1
                If Not File.Exists(FilesToAttach(i)) Then
                    result &= FilesToAttach(i) & vbNewLine
                End If
            Next
        End If
        Return result
    End Function

    Public Function SendMailWithAttachments(SendTo As String, CopyTo As String, BlankCopyTo As String, Subject As String, Body As String, ByRef FilesToAttach() As String, ByRef ErrMsg As String) As Boolean

        ' Runs before either route, so a missing file stops the Outlook and SMTP sends alike.
        ErrMsg = getNonExistingAttachments(FilesToAttach)

        If ErrMsg.Length > 0 Then
            ErrMsg = "Tyto přílohy nelze odeslat, protože neexistují:" & vbNewLine & ErrMsg
            Return False
        End If
        ' The array is copied into a List for Mailer, and recipients are passed with their
        ' separators unchanged; IsMessageBodyHtml and the registry address list take no part in
        ' this route.
        If _smtp.UseOutlook Then
            Dim seznamSouboru As List(Of String) = New List(Of String)
            If Not FilesToAttach Is Nothing AndAlso FilesToAttach.Length > 0 Then
                For i As Integer = 0 To FilesToAttach.Length - 1
                    seznamSouboru.Add(FilesToAttach(i))
                Next
            End If
            Try
                Mailer.VytvoritEmailovouZpravu(SendTo, CopyTo, BlankCopyTo, Subject, Body, seznamSouboru, Mailer.EAkceEmailoveZpravy.Odeslat, False, False)
            Catch ex As Exception
                ErrMsg = ex.Message
                ' Only one level of InnerException is added to the message.
                If Not ex.InnerException Is Nothing Then ErrMsg &= vbNewLine & ex.InnerException.Message
                Return False
            End Try
            Return True
        End If
        Dim Hlaska As Boolean = True
        ErrMsg = ""
        ' Recipient lists may use ';' or ',', and collection Add accepts comma-separated
        ' addresses, so "a@x;b@y" becomes "a@x,b@y"; Nothing becomes "" so the later checks and
        ' the registry save get a string.
        If String.IsNullOrEmpty(SendTo) Then
            SendTo = ""
        Else
            SendTo = Replace(SendTo, ";", ",")
        End If
        If String.IsNullOrEmpty(CopyTo) Then
            CopyTo = ""
        Else
            CopyTo = Replace(CopyTo, ";", ",")
        End If
        If String.IsNullOrEmpty(BlankCopyTo) Then
            BlankCopyTo = ""
        Else
            BlankCopyTo = Replace(BlankCopyTo, ";", ",")
        End If

        ' If the server is missing, the user may open the settings form; a fresh SmtpSettings is
        ' then created and checked again, and the user is told if it is still unset.
        If Not checkSmtpSettings() Then
            If MsgBox("Nejsou správně nastaveny parametry pro odesílání e-mailu." & vbNewLine & "V následujícím dialogu je můžete nastavit.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Pozor") = MsgBoxResult.Ok Then
                ConfigureMail()
                _smtp = New SmtpSettings
                If Not checkSmtpSettings() Then MsgBox("Nebyly správně nastaveny parametry pro odesílání e-mailu", MsgBoxStyle.Critical, "Pozor")
            Else
                MsgBox("Odesílání e-mailu přerušeno uživatelem", MsgBoxStyle.Exclamation, "Pozor")
            End If
        End If
        SystemTools.SetSecurityProtocols()
        Try

            ' Using disposes both the message and the client, and disposing the message also
            ' releases the attachment files.
            Using mail As MailMessage = New MailMessage(_smtp.EmailFrom, SendTo, Subject, Body)
            Using smtp As SmtpClient = getSmtpClient()

            With mail
                If Not String.IsNullOrEmpty(CopyTo) Then .CC.Add(CopyTo)
                ' With CopyToSender the sender address is added to CC alongside any CopyTo
                ' addresses.
                If _smtp.CopyToSender Then .CC.Add(New MailAddress(_smtp.EmailFrom))
                If Not String.IsNullOrEmpty(BlankCopyTo) Then .Bcc.Add(BlankCopyTo)
                If Not FilesToAttach Is Nothing AndAlso FilesToAttach.Length > 0 Then
                    For i As Integer = 0 To FilesToAttach.Length - 1
                        .Attachments.Add(New Attachment(FilesToAttach(i)))
                    Next
                End If
                .IsBodyHtml = IsMessageBodyHtml
            End With

            ' Send throws on failure, so the registry update below runs only after a successful
            ' send.
            smtp.Send(mail)

            ulozPouziteEmaily(SendTo)
            ulozPouziteEmaily(CopyTo)
            ulozPouziteEmaily(BlankCopyTo)
            End Using
            End Using

        Catch ex As Exception
            ' Any failure in building or sending the message, such as an invalid address, ends
            ' here with the function returning False.
            ErrMsg = ex.Message
            If Not ex.InnerException Is Nothing Then ErrMsg &= vbNewLine & ex.InnerException.Message

            Hlaska = False
        End Try

        Return Hlaska
    End Function

    Public Function SendMail(SendTo As String, CopyTo As String, BlankCopyTo As String, Subject As String, Body As String, ByRef ErrMsg As String) As Boolean
        Return SendMailWithAttachments(SendTo, CopyTo, BlankCopyTo, Subject, Body, Nothing, ErrMsg)
    End Function

    ''' <summary>
    ''' Sends a message built by the caller, over SMTP only. A missing From is filled from the
    ''' settings, CopyToSender adds the sender to CC on the caller's object, and the message is not
    ''' disposed or recorded in the registry list.
    ''' </summary>
    Public Function SendMail(ByVal mailMsg As MailMessage, ByRef errMsg As String) As Boolean
        If _smtp.UseOutlook Then
            errMsg = "V této verzi není použití Outlooku pro tuto funkci podporováno."
            Return False
        End If

        Dim hlaska As Boolean = True
        errMsg = ""
        If Not checkSmtpSettings() Then
            If MsgBox("Nejsou správně nastaveny parametry pro odesílání e-mailu." & vbNewLine & "V následujícím dialogu je můžete nastavit.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Pozor") = MsgBoxResult.Ok Then
                ConfigureMail()
                _smtp = New SmtpSettings
                If Not checkSmtpSettings() Then MsgBox("Nebyly správně nastaveny parametry pro odesílání e-mailu", MsgBoxStyle.Critical, "Pozor")
            Else
                MsgBox("Odesílání e-mailu přerušeno uživatelem", MsgBoxStyle.Exclamation, "Pozor")
            End If
        End If
        SystemTools.SetSecurityProtocols()

        Try
            If mailMsg.From Is Nothing Then
                ' doplňte odesílatele, pokud odesílatel není uvedený v MailMessage
                mailMsg.From = New MailAddress(_smtp.EmailFrom)
            End If
            Dim smtp As SmtpClient = getSmtpClient()

            With mailMsg
                If _smtp.CopyToSender Then .CC.Add(New MailAddress(_smtp.EmailFrom))
            End With

            smtp.Send(mailMsg)
        Catch ex As Exception
            errMsg = ex.Message
            If Not ex.InnerException Is Nothing Then errMsg &= vbNewLine & ex.InnerException.Message

            hlaska = False
        End Try
        Return hlaska
    End Function

    Public Sub CreateMail(SendTo As String, CopyTo As String, BlankCopyTo As String, Subject As String, Body As String)
        CreateMailWithAttachments(SendTo, CopyTo, BlankCopyTo, Subject, Body, Nothing)
    End Sub

    ''' <summary>
    ''' Prepares a message for the user rather than sending it: Outlook mode passes the
    ''' VytvoritAOtevrit action to Mailer, and otherwise frmSendMail opens modally with the same
    ''' values. Attachments are not checked for existence here.
    ''' </summary>
    Public Sub CreateMailWithAttachments(SendTo As String, CopyTo As String, BlankCopyTo As String, Subject As String, Body As String, ByRef FilesToAttach() As String)

        If _smtp.UseOutlook Then
            Dim seznamSouboru As List(Of String) = New List(Of String)
            If Not FilesToAttach Is Nothing AndAlso FilesToAttach.Length > 0 Then
                For i As Integer = 0 To FilesToAttach.Length - 1
                    seznamSouboru.Add(FilesToAttach(i))
                Next
            End If

            Mailer.VytvoritEmailovouZpravu(SendTo, CopyTo, BlankCopyTo, Subject, Body, seznamSouboru, Mailer.EAkceEmailoveZpravy.VytvoritAOtevrit, False, False)
            Exit Sub
        End If
        Dim frmSndMail As New frmSendMail(SendTo, CopyTo, BlankCopyTo, Subject, Body, FilesToAttach)
        frmSndMail.ShowDialog()

    End Sub

    ''' <summary>
    ''' Does not refresh _smtp itself, which is why the send methods create a new SmtpSettings after
    ''' calling it.
    ''' </summary>
    Public Sub ConfigureMail()
        Dim frm As New frmMailSettings
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds each address not yet stored as an entry of the list, separated by ';'. Starting from
    ''' an empty list, saving "a@x" stores ";a@x". An empty input adds nothing, because the stored
    ''' list always yields an empty entry.
    ''' </summary>
    Private Sub ulozPouziteEmaily(mejly As String)
        Dim pouziteEmaily As String = Registr.CtiSpolReg("EmailList", "", SmtpSettings.MAIL_SUBKEY)
        ' Commas are turned into ';' so that both separators split, e.g. "a@x,b@y" gives
        ' {"a@x","b@y"}; spaces are not trimmed, so "a@x, b@y" stores " b@y".
        Dim adresy() As String = Split(Replace(mejly, ",", ";"), ";")

        If adresy.Length > 0 Then
            For i As Integer = 0 To adresy.Length - 1
                ' The stored list is split again for each address, so an address repeated in the
                ' input is added once; matching is exact and case-sensitive.
                If Array.IndexOf(Split(pouziteEmaily, ";"), adresy(i)) < 0 Then
                    pouziteEmaily &= ";" & adresy(i)
                End If
            Next
        End If
        ' The list is written back even when nothing was added.
        Registr.PisSpolReg("EmailList", pouziteEmaily, RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)
    End Sub
End Class
