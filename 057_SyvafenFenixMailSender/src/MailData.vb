Imports System.Runtime.InteropServices

''' <summary>
''' Natívny objekt dátového modelu pre ScriptDriveru
''' Zoskupuje všetky parametre odosielania emailov do jednej cieľovej premennej
'''
''' Použitie v skripte:
'''   MailData = Fenix.MailData()
'''   MailData.DatabaseProfile = "MainDB"
'''   MailData.Subject = "Test"
'''   MailData.Recipients.AddTo("user@example.com")
'''   MailData.Attachments.AddAttachment("file.pdf", content)
'''   MailService.SendMailAdvanced(MailData, gsError)
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE6")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.MailData")>
Public Class MailData
    Implements IMailData

    Private _recipients As New MailRecipients()
    Private _attachments As New MailAttachments()
    Private _headers As New MailHeaders()

    Public Sub New()
    End Sub

    ' Základné vlastnosti
    Public Property SKey As String Implements IMailData.SKey
    Public Property DatabaseProfile As String Implements IMailData.DatabaseProfile
    Public Property Subject As String Implements IMailData.Subject
    Public Property Body As String Implements IMailData.Body
    Public Property IsHtml As Boolean Implements IMailData.IsHtml
    Public Property ReplyTo As String Implements IMailData.ReplyTo

    ' Kolekcie
    Public ReadOnly Property Recipients As IMailRecipients Implements IMailData.Recipients
        Get
            Return _recipients
        End Get
    End Property

    Public ReadOnly Property Attachments As IMailAttachments Implements IMailData.Attachments
        Get
            Return _attachments
        End Get
    End Property

    Public ReadOnly Property Headers As IMailHeaders Implements IMailData.Headers
        Get
            Return _headers
        End Get
    End Property

    ''' <summary>
    ''' Vyčistí všetky dáta (recipients, attachments, headers)
    ''' </summary>
    Public Sub Clear() Implements IMailData.Clear
        SKey = ""
        DatabaseProfile = ""
        Subject = ""
        Body = ""
        IsHtml = False
        ReplyTo = ""
        _recipients.Clear()
        _attachments.Clear()
        _headers.Clear()
    End Sub

    ''' <summary>
    ''' Konvertuje sa na MailSendRequest (DTO) pre JSON serializáciu
    ''' </summary>
    Friend Function ToMailSendRequest() As MailSendRequest
        Return New MailSendRequest() With {
            .SKey = Me.SKey,
            .DatabaseProfile = Me.DatabaseProfile,
            .Subject = Me.Subject,
            .Body = Me.Body,
            .IsHtml = Me.IsHtml,
            .ReplyTo = Me.ReplyTo,
            .ToRecipients = _recipients.GetToRecipients(),
            .Cc = _recipients.GetCcRecipients(),
            .Bcc = _recipients.GetBccRecipients(),
            .Attachments = _attachments.ToAttachmentDtos(),
            .Headers = _headers.ToDictionary()
        }
    End Function
End Class
