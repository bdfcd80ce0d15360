Imports System.Runtime.InteropServices

''' <summary>
''' Zoskupuje vlastné hlavičky emailu
''' Spravuje kľúč-hodnota pairs pre custom mail headers
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDEA")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.MailHeaders")>
Public Class MailHeaders
    Implements IMailHeaders

    Private _headers As New Dictionary(Of String, String)()

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Pridá vlastnú hlavičku k emailu
    ''' </summary>
    Public Sub AddHeader(name As String, value As String) Implements IMailHeaders.AddHeader
        If Not String.IsNullOrEmpty(name) Then
            _headers(name) = If(value, "")
        End If
    End Sub

    ''' <summary>
    ''' Odstráni hlavičku
    ''' </summary>
    Public Sub RemoveHeader(name As String) Implements IMailHeaders.RemoveHeader
        If _headers.ContainsKey(name) Then
            _headers.Remove(name)
        End If
    End Sub

    ''' <summary>
    ''' Vyčistí všetky hlavičky
    ''' </summary>
    Public Sub Clear() Implements IMailHeaders.Clear
        _headers.Clear()
    End Sub

    ''' <summary>
    ''' Vráti počet hlavičiek
    ''' </summary>
    Public ReadOnly Property Count As Integer Implements IMailHeaders.Count
        Get
            Return _headers.Count
        End Get
    End Property

    ''' <summary>
    ''' Vráti názov hlavičky na danom indexe
    ''' </summary>
    Public Function GetHeaderName(index As Integer) As String Implements IMailHeaders.GetHeaderName
        If index >= 0 AndAlso index < _headers.Count Then
            Return _headers.Keys.ElementAt(index)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Vráti hodnotu hlavičky na danom indexe
    ''' </summary>
    Public Function GetHeaderValue(index As Integer) As String Implements IMailHeaders.GetHeaderValue
        If index >= 0 AndAlso index < _headers.Count Then
            Return _headers.Values.ElementAt(index)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Konvertuje na Dictionary pre interné použitie
    ''' </summary>
    Friend Function ToDictionary() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String)(_headers)
    End Function
End Class
