Imports System.Runtime.InteropServices
Imports System.Text.Json.Serialization

''' <summary>
''' DTO pre odoslanie emailu cez API
''' Vnútorný model pre serializáciu do JSON
''' </summary>
Public Class MailSendRequest
	''' <summary>
	''' Required: Database alias for sender resolution
	''' </summary>
	Public Property DatabaseProfile As String = ""
	''' <summary>
	''' Optional: SKey for user identification (recommended)
	''' </summary>
	Public Property SKey As String = ""
	''' <summary>
	''' Required: Email recipients (To)
	''' </summary>
	<JsonPropertyName("to")>
	Public Property ToRecipients As List(Of String) = New List(Of String)()
	''' <summary>
	''' Optional: Cc recipients
	''' </summary>
	Public Property Cc As List(Of String)
	''' <summary>
	''' Optional: Bcc recipients
	''' </summary>
	Public Property Bcc As List(Of String)
	''' <summary>
	''' Required: Email subject
	''' </summary>
	Public Property Subject As String = ""
	''' <summary>
	''' Required: Email body
	''' </summary>
	Public Property Body As String = ""
	''' <summary>
	''' Optional: True if the body is HTML
	''' </summary>
	Public Property IsHtml As Boolean = False
	''' <summary>
	''' Optional: Reply-To email address for the email
	''' </summary>
	Public Property ReplyTo As String
	''' <summary>
	''' Optional: List of attachments
	''' </summary>
	Public Property Attachments As List(Of AttachmentDto)
	''' <summary>
	''' Optional: Custom mail headers
	''' </summary>
	Public Property Headers As Dictionary(Of String, String)
End Class

''' <summary>
''' DTO odpovede z API po odoslaní emailu
''' </summary>
Public Class MailSendResponse
	''' <summary>
	''' Indikácia či bol email úspešne odoslaný
	''' </summary>
	Public Property Success As Boolean
	''' <summary>
	''' Správa z API (chyba alebo potvrdenie)
	''' </summary>
	Public Property Message As String = ""
	''' <summary>
	''' Kód chyby (ak Success = False)
	''' </summary>
	Public Property ErrorCode As String = ""
	''' <summary>
	''' Metóda autentifikácie použitá pre odoslanie
	''' </summary>
	Public Property AuthMethod As String = ""
	''' <summary>
	''' Emailová adresa odosielateľa (rozlíšená)
	''' </summary>
	Public Property ResolvedSender As String = ""
End Class

''' <summary>
''' DTO pre prílohu emailu
''' Používa byte array pre binárny obsah namiesto Base64 stringu
''' </summary>
Public Class AttachmentDto
	Public Property FileName As String = ""
	Public Property ContentType As String = ""
	Public Property Content As Byte() ' Binárny obsah prílohy
End Class
