Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Net
Imports System.IO
Imports System.Windows.Forms
Imports System.Security
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' ComClass exposes the public members of this class to COM clients under the three GUIDs below.
''' The send methods report failure through their Boolean result and the ByRef ErrMsg text.
''' </summary>
<ComClass(MailSender.ClassId, MailSender.InterfaceId, MailSender.EventsId)>
Public Class MailSender

    ' These GUIDs provide the COM identity for this class
    ' and its COM interfaces. If you change them, existing
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "d545dcda-e3a4-45a3-be1d-cea459885082"
    Public Const InterfaceId As String = "5dbbff3f-5cbf-4608-b300-88be2d7c7a9c"
    Public Const EventsId As String = "c375b2ff-6b5f-46f8-b393-e580a3a514e7"

    ''' <summary>
    ''' The settings object is created with the instance. UseOutlook chooses the branch in every
    ''' public method except ConfigureMail, and the SMTP branch reads the server, port, login,
    ''' sender and flags from it. It is replaced after the settings dialog, so later sends read a
    ''' new instance.
    ''' </summary>
    Private _smtp As New SmtpSettings

    ''' <summary>
    ''' Builds a fresh client for each send from the current _smtp values. Credentials are always
    ''' attached, even when the login and password are empty, and SSL follows UseSSL. The caller
    ''' owns and disposes the client.
    ''' </summary>
    Private Function GetNewSmtpClient() As SmtpClient
        Return New SmtpClient(_smtp.SmtpServer, _smtp.Port) With {
            .Credentials = New NetworkCredential(_smtp.Login, _smtp.Pwd),
            .EnableSsl = _smtp.UseSSL
        }
    End Function

    ''' <summary>
    ''' Returns True only when both a sender address and an SMTP server are set; the port, login and
    ''' password are not checked. In VB a Nothing string compares equal to "", so each pair of tests
    ''' treats both cases the same.
    ''' </summary>
    Private Function checkSmtpSettings() As Boolean
        Dim Result As Boolean = True
        If _smtp.EmailFrom Is Nothing Or _smtp.EmailFrom = "" Then
            Result = False
        End If
        If _smtp.SmtpServer Is Nothing Or _smtp.SmtpServer = "" Then
            Result = False
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Collects every path that File.Exists rejects, each followed by CRLF. For example, two paths
    ''' with only the second missing give that second path plus a line break. A Nothing or empty
    ''' array yields "", which callers read as all files present.
    ''' </summary>
    Private Function getNonExistingAttachments(FilesToAttach() As String) As String
        Dim Result As String = ""
        If FilesToAttach IsNot Nothing AndAlso FilesToAttach.Length > 0 Then
            For i As Integer = 0 To FilesToAttach.Length - 1
                If Not File.Exists(FilesToAttach(i)) Then
                    Result += FilesToAttach(i) & vbCrLf
                End If
            Next
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Merges the addresses of one field into the semicolon-separated EmailList value in the shared
    ''' registry under MAIL_SUBKEY, appending only addresses not already stored. For example, stored
    ''' "a@x" and input "b@y,a@x" give "a@x;b@y".
    ''' </summary>
    Friend Shared Sub ulozPouziteEmaily(mejly As String)
        Dim ulozene As String = Registr.CtiSpolReg("EmailList", "", SmtpSettings.MAIL_SUBKEY)

        ' the send has already turned ";" into ",", so both separate the addresses
        Dim soubor As String() = Split(Replace(mejly, ",", ";"), ";")
        Dim ii As Integer
        If soubor.Length > 0 Then
            For ii = 0 To soubor.Length - 1
                ' The stored string is split again on every pass, so an address appended earlier
                ' in this loop is seen and a repeat within the same input is not added twice.
                If Array.IndexOf(Split(ulozene, ";"), soubor(ii)) < 0 Then
                    ulozene = ulozene & ";" & soubor(ii)
                End If
            Next
        End If
        Registr.PisSpolReg("EmailList", ulozene, Microsoft.Win32.RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)
    End Sub

    ''' <summary>
    ''' Missing attachments are checked before either delivery route, so neither Outlook nor SMTP is
    ''' contacted when a file is absent.
    ''' </summary>
    Public Function SendMailWithAttachments(ByVal SendTo As String, ByVal CopyTo As String, ByVal BlankCopyTo As String, ByVal Subject As String, ByVal Body As String, ByRef FilesToAttach() As String, ByRef ErrMsg As String) As Boolean
        'controlled on non-existing input files
        ErrMsg = getNonExistingAttachments(FilesToAttach)
        If ErrMsg.Length > 0 Then
            ErrMsg = "Tyto přílohy nelze odeslat, protože neexistují:" & vbCrLf & ErrMsg
            Return False
        End If

        ' On the Outlook route the array is copied into a list because Mailer takes List(Of
        ' String), and the message is sent directly with the Odeslat action.
        If _smtp.UseOutlook Then
            Dim souboryPrilohy As New List(Of String)
            If FilesToAttach IsNot Nothing AndAlso FilesToAttach.Length > 0 Then
                For i As Integer = 0 To FilesToAttach.Length - 1
                    souboryPrilohy.Add(FilesToAttach(i))
                Next
            End If
            Try
                Mailer.VytvoritEmailovouZpravu(SendTo, CopyTo, BlankCopyTo, Subject, Body, souboryPrilohy, Mailer.EAkceEmailoveZpravy.Odeslat)
            Catch ex As Exception
                ' The outer and inner messages are joined, so a wrapped COM or connection error
                ' still shows its cause.
                ErrMsg = ex.Message
                If ex.InnerException IsNot Nothing Then
                    ErrMsg += vbCrLf & ex.InnerException.Message
                End If
                Return False
            End Try

            Return True
        Else
            Dim result As Boolean = True
            ErrMsg = ""
            ' On the SMTP route Nothing becomes "", so the Length tests below are safe. Semicolons
            ' become commas because MailAddressCollection.Add(String) splits a list on commas.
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

            ' With incomplete settings the user may open the settings dialog. Cancelling the
            ' prompt, or leaving the settings incomplete, ends the send with ErrMsg set and a
            ' message box shown.
            If checkSmtpSettings() Then
                'OK
            Else
                If MsgBox("Nejsou správně nastaveny parametry pro odesílání e-mailu." & vbCrLf & "V následujícím dialogu je můžete nastavit.", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Pozor") = MsgBoxResult.Ok Then
                    Me.ConfigureMail()
                    ' A new SmtpSettings instance is taken after the dialog, so the second check
                    ' and the send do not use the object built before the user's changes.
                    _smtp = New SmtpSettings
                    If checkSmtpSettings() Then
                        'OK
                    Else
                        ErrMsg = "Nebyly správně nastaveny parametry pro odesílání e-mailu"
                        MsgBox(ErrMsg, MsgBoxStyle.Critical, "Pozor")
                        Return False
                    End If
                Else
                    ErrMsg = "Odesílání e-mailu přerušeno uživatelem"
                    MsgBox(ErrMsg, MsgBoxStyle.Exclamation, "Pozor")
                    Return False
                End If
            End If

            SystemTools.SetSecurityProtocols()


            Using Mail As New MailMessage()
                Try
                    Using Smtp As SmtpClient = Me.GetNewSmtpClient
                        With Mail
                            ' The sender is always EmailFrom. With CopyToSender it is also added
                            ' to CC, so the sender receives a visible copy.
                            .From = New MailAddress(_smtp.EmailFrom)
                            If SendTo.Length > 0 Then
                                .To.Add(SendTo)
                            End If
                            .Subject = Subject
                            .Body = Body
                            If CopyTo.Length > 0 Then
                                .CC.Add(CopyTo)
                            End If
                            If _smtp.CopyToSender Then
                                .CC.Add(New MailAddress(_smtp.EmailFrom))
                            End If
                            If BlankCopyTo.Length > 0 Then
                                .Bcc.Add(BlankCopyTo)
                            End If
                            If FilesToAttach IsNot Nothing AndAlso FilesToAttach.Length > 0 Then
                                For i As Integer = 0 To FilesToAttach.Length - 1
                                    .Attachments.Add(New Attachment(FilesToAttach(i)))
                                Next
                            End If
                        End With
                        ' Addresses are written to the history only after Send returns, so any
                        ' exception above leaves the stored list unchanged. Each of the three
                        ' fields is merged separately.
                        Smtp.Send(Mail)
                        'přidáme adresy do historie
                        ulozPouziteEmaily(SendTo)
                        ulozPouziteEmaily(CopyTo)
                        ulozPouziteEmaily(BlankCopyTo)
                    End Using
                Catch ex As Exception
                    ErrMsg = ex.Message
                    If ex.InnerException IsNot Nothing Then
                        ErrMsg += vbCrLf & ex.InnerException.Message
                    End If
                    result = False
                Finally
                    ' Attachments are disposed whatever the outcome, which releases the files they
                    ' opened, and the collection is emptied before the message itself is disposed.
                    If Mail.Attachments.Count > 0 Then
                        For Each att As Attachment In Mail.Attachments
                            att.Dispose()
                        Next
                        Mail.Attachments.Clear()
                    End If
                End Try

            End Using

            ' Stays True unless the SMTP block above caught an exception.
            Return result
        End If
    End Function

    ''' <summary>
    ''' Works the same as SendMailWithAttachments with no attachments; Nothing passes the existence
    ''' check as an empty list.
    ''' </summary>
    Public Function SendMail(ByVal SendTo As String, ByVal CopyTo As String, ByVal BlankCopyTo As String, ByVal Subject As String, ByVal Body As String, ByRef ErrMsg As String) As Boolean
        Return SendMailWithAttachments(SendTo, CopyTo, BlankCopyTo, Subject, Body, Nothing, ErrMsg)
    End Function

    Public Sub CreateMail(ByVal SendTo As String, ByVal CopyTo As String, ByVal BlankCopyTo As String, ByVal Subject As String, ByVal Body As String)
        CreateMailWithAttachments(SendTo, CopyTo, BlankCopyTo, Subject, Body, Nothing)
    End Sub

    ''' <summary>
    ''' Opens a message for the user to finish instead of sending it. Outlook gets the
    ''' VytvoritAOtevrit action; otherwise frmSendMail is shown modally with the same values. Unlike
    ''' the send path, it neither checks attachments nor catches exceptions.
    ''' </summary>
    Public Sub CreateMailWithAttachments(ByVal SendTo As String, ByVal CopyTo As String,
                                         ByVal BlankCopyTo As String, ByVal Subject As String,
                                         ByVal Body As String, ByRef FilesToAttach() As String)
        If _smtp.UseOutlook Then
            Dim souboryPrilohy As New List(Of String)
            If FilesToAttach IsNot Nothing AndAlso FilesToAttach.Length > 0 Then
                For i As Integer = 0 To FilesToAttach.Length - 1
                    souboryPrilohy.Add(FilesToAttach(i))
                Next
            End If

            Mailer.VytvoritEmailovouZpravu(SendTo, CopyTo, BlankCopyTo, Subject, Body, souboryPrilohy, Mailer.EAkceEmailoveZpravy.VytvoritAOtevrit)
        Else
            Using frm As New frmSendMail(SendTo, CopyTo, BlankCopyTo, Subject, Body, FilesToAttach)
                frm.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Shows the settings dialog modally. It does not refresh _smtp itself, so
    ''' SendMailWithAttachments creates a new SmtpSettings after calling it.
    ''' </summary>
    Public Sub ConfigureMail()
        Using frm As New frmMailSettings
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user edit the three address fields in an address book form, the Outlook one when
    ''' UseOutlook is set. The ByRef strings are overwritten only when the dialog closes with OK;
    ''' otherwise the caller keeps its values.
    ''' </summary>
    Public Sub GetEmailAddresses(ByRef ToMails As String, ByRef CopyToMails As String, ByRef BlankCopyToMails As String)

        If _smtp.UseOutlook Then
            Using frmO As New frmOutlookAddressBook

                '   rozhraní
                frmO.txtTo.Text = ToMails
                frmO.txtCc.Text = CopyToMails
                frmO.txtBc.Text = BlankCopyToMails

                '   Zobrazení formuláře.
                frmO.StartPosition = FormStartPosition.CenterParent
                frmO.ShowDialog()

                If frmO.DialogResult = DialogResult.OK Then
                    ToMails = frmO.txtTo.Text
                    CopyToMails = frmO.txtCc.Text
                    BlankCopyToMails = frmO.txtBc.Text
                End If
            End Using
        Else
            Using frm As New frmEmailAddressBook

                'rozhraní
                frm.txtTo.Text = ToMails
                frm.txtCc.Text = CopyToMails
                frm.txtBc.Text = BlankCopyToMails
                '  Zobrazení formuláře.
                frm.StartPosition = FormStartPosition.CenterParent
                frm.ShowDialog()
                If frm.DialogResult = DialogResult.OK Then
                    ToMails = frm.txtTo.Text
                    CopyToMails = frm.txtCc.Text
                    BlankCopyToMails = frm.txtBc.Text
                End If
            End Using

        End If
    End Sub

End Class
