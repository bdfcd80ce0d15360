Imports System.Runtime.InteropServices

''' <summary>
''' Window calls (user32) that CompressUtility uses around the external zip tools, and the check
''' of an attachment's type by its content (NahravacVykazu, TvurceVykazu).
''' </summary>
Public NotInheritable Class SystemFunctions

    Public Enum ShowWindowCommands As Integer
        Hide = 0
        Normal = 1
        ShowMinimized = 2
        Maximize = 3
        ShowNoActivate = 4
        Show = 5
        Minimize = 6
        ShowMinNoActive = 7
        ShowNA = 8
        Restore = 9
        ShowDefault = 10
        ForceMinimize = 11
    End Enum

    <DllImport("user32.dll")>
    Public Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As ShowWindowCommands) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' MIME type read from the first bytes of the content: "unknown/unknown" when there is no
    ''' content, "text/plain" for plain text, "application/octet-stream" for other data.
    ''' </summary>
    Public Shared Function GetMimeType(ByVal obsah() As Byte) As String
        If obsah Is Nothing OrElse obsah.Length = 0 Then Return "unknown/unknown"
        Dim zacatek As String = Text.Encoding.ASCII.GetString(obsah, 0, Math.Min(obsah.Length, 8))
        If zacatek.StartsWith("%PDF") Then Return "application/pdf"
        If obsah.Length > 2 AndAlso obsah(0) = &HFF AndAlso obsah(1) = &HD8 AndAlso obsah(2) = &HFF Then Return "image/pjpeg"
        If obsah.Length > 7 AndAlso obsah(0) = &H89 AndAlso zacatek.Substring(1, 3) = "PNG" Then Return "image/x-png"
        If zacatek.StartsWith("GIF8") Then Return "image/gif"
        If zacatek.StartsWith("BM") Then Return "image/bmp"
        If zacatek.StartsWith("PK" & ChrW(3) & ChrW(4)) Then Return "application/x-zip-compressed"
        For Each b As Byte In obsah
            If b < 9 OrElse (b > 13 AndAlso b < 32) Then Return "application/octet-stream"
        Next
        Return "text/plain"
    End Function
End Class
