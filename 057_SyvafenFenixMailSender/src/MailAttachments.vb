Imports System.Runtime.InteropServices

''' <summary>
''' Zoskupuje prílohy emailu
''' Spravuje zoznam príloh
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE8")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.MailAttachments")>
Public Class MailAttachments
    Implements IMailAttachments

    ''' <summary>
    ''' Holds attachments in the order they were added. Duplicates and repeated file names are kept,
    ''' and the list is read by index, by count and by the DTO conversion below.
    ''' </summary>
    Private _attachments As New List(Of MailAttachment)()

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Pridá prílohu
    ''' </summary>
    Public Sub AddAttachment(fileName As String, content As Object, Optional contentType As String = "") Implements IMailAttachments.AddAttachment
        ' A null or empty content type falls back to application/octet-stream. File name and
        ' content are stored unchecked, so content of any type is accepted here, even though only
        ' byte arrays and strings survive conversion to DTOs.
        _attachments.Add(New MailAttachment() With {
            .FileName = fileName,
            .Content = content,
            .ContentType = If(String.IsNullOrEmpty(contentType), "application/octet-stream", contentType)
        })
    End Sub

    ''' <summary>
    ''' Vyčistí všetky prílohy
    ''' </summary>
    Public Sub Clear() Implements IMailAttachments.Clear
        _attachments.Clear()
    End Sub

    ''' <summary>
    ''' Vráti počet príloh
    ''' </summary>
    Public ReadOnly Property Count As Integer Implements IMailAttachments.Count
        Get
            Return _attachments.Count
        End Get
    End Property

    ''' <summary>
    ''' Vráti prílohu na danom indexe
    ''' </summary>
    Public Function GetAttachment(index As Integer) As IMailAttachment Implements IMailAttachments.GetAttachment
        ' Out-of-range indexes return Nothing instead of throwing; with two attachments, index 2
        ' or -1 both yield Nothing.
        If index >= 0 AndAlso index < _attachments.Count Then
            Return _attachments(index)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Konvertuje zoznam príloh na DTO
    ''' </summary>
    Friend Function ToAttachmentDtos() As List(Of AttachmentDto)
        Dim result As New List(Of AttachmentDto)()
        For Each attachment In _attachments
            ' Konverzia obsahu na byte array
            Dim content As Byte() = Nothing
            ' Byte arrays pass through as they are and strings become UTF-8 bytes, so "abc" gives
            ' 3 bytes and "é" gives 2. Nothing or any other type leaves the DTO content as
            ' Nothing.
            If attachment.Content IsNot Nothing Then
                If TypeOf attachment.Content Is Byte() Then
                    content = CType(attachment.Content, Byte())
                ElseIf TypeOf attachment.Content Is String Then
                    content = System.Text.Encoding.UTF8.GetBytes(CType(attachment.Content, String))
                End If
            End If

            ' One DTO is produced per attachment in list order, including attachments whose
            ' content could not be converted.
            result.Add(New AttachmentDto() With {
                .FileName = attachment.FileName,
                .ContentType = attachment.ContentType,
                .Content = content
            })
        Next
        Return result
    End Function
End Class

''' <summary>
''' Reprezentuje jednu prílohu emailu
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE9")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.MailAttachment")>
Public Class MailAttachment
    Implements IMailAttachment

    ''' <summary>
    ''' These are plain settable properties, so a content type assigned here directly bypasses the
    ''' octet-stream default applied in AddAttachment.
    ''' </summary>
    Public Property FileName As String Implements IMailAttachment.FileName
    Public Property ContentType As String Implements IMailAttachment.ContentType
    Public Property Content As Object Implements IMailAttachment.Content
End Class
