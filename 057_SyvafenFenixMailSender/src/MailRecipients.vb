Imports System.Runtime.InteropServices

''' <summary>
''' Zoskupuje príjemcov emailu do jedného objektu
''' Spravuje To, Cc a Bcc príjemcov
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE7")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.MailRecipients")>
Public Class MailRecipients
    Implements IMailRecipients

    ''' <summary>
    ''' Three separate lists keep the addresses for each field in insertion order; duplicates within
    ''' or across the lists are not removed.
    ''' </summary>
    Private _toRecipients As New List(Of String)()
    Private _ccRecipients As New List(Of String)()
    Private _bccRecipients As New List(Of String)()

    Public Sub New()
    End Sub

    ' Implementácia IMailRecipients
    Public Sub AddTo(emailAddress As String) Implements IMailRecipients.AddTo
        If Not String.IsNullOrEmpty(emailAddress) Then
            _toRecipients.Add(emailAddress.Trim())
        End If
    End Sub

    ''' <summary>
    ''' Same filtering and trimming as AddTo, applied to the Cc list.
    ''' </summary>
    Public Sub AddCc(emailAddress As String) Implements IMailRecipients.AddCc
        If Not String.IsNullOrEmpty(emailAddress) Then
            _ccRecipients.Add(emailAddress.Trim())
        End If
    End Sub

    Public Sub AddBcc(emailAddress As String) Implements IMailRecipients.AddBcc
        If Not String.IsNullOrEmpty(emailAddress) Then
            _bccRecipients.Add(emailAddress.Trim())
        End If
    End Sub

    Public Sub ClearTo() Implements IMailRecipients.ClearTo
        _toRecipients.Clear()
    End Sub

    Public Sub ClearCc() Implements IMailRecipients.ClearCc
        _ccRecipients.Clear()
    End Sub

    Public Sub ClearBcc() Implements IMailRecipients.ClearBcc
        _bccRecipients.Clear()
    End Sub

    ''' <summary>
    ''' Empties all three lists at once, so every count property reads 0 afterwards.
    ''' </summary>
    Public Sub Clear() Implements IMailRecipients.Clear
        _toRecipients.Clear()
        _ccRecipients.Clear()
        _bccRecipients.Clear()
    End Sub

    ''' <summary>
    ''' Counts include any empty strings stored from whitespace-only input.
    ''' </summary>
    Public ReadOnly Property ToCount As Integer Implements IMailRecipients.ToCount
        Get
            Return _toRecipients.Count
        End Get
    End Property

    Public ReadOnly Property CcCount As Integer Implements IMailRecipients.CcCount
        Get
            Return _ccRecipients.Count
        End Get
    End Property

    Public ReadOnly Property BccCount As Integer Implements IMailRecipients.BccCount
        Get
            Return _bccRecipients.Count
        End Get
    End Property

    ' Interná metóda pre konverziu na DTO
    Friend Function GetToRecipients() As List(Of String)
        ' Returns the internal list itself rather than a copy, so changes made by the caller alter
        ' this object's recipients and counts.
        Return _toRecipients
    End Function

    Friend Function GetCcRecipients() As List(Of String)
        Return _ccRecipients
    End Function

    Friend Function GetBccRecipients() As List(Of String)
        Return _bccRecipients
    End Function
End Class
