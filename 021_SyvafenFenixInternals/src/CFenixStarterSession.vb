Imports System.IO

Public Class CFenixStarterSession

  ''' <summary>
  ''' Path of the session file; an empty string means no session has been created or opened.
  ''' </summary>
  Private mSessionFile As String

  Public ReadOnly Property SessionFile() As String
    Get
      Return mSessionFile
    End Get
  End Property

  Public Sub New()
    mSessionFile = ""
  End Sub

  Public Sub CreateSession()
    Dim fst As New CFileSystemTools
    ' Gives the session a new temporary file name. SaveData and ReadData need this or OpenSession
    ' first, because they open SessionFile directly.
    mSessionFile = fst.GetTemporaryFileName(fileNamePrefix:="fenix", fileNameSuffix:="session", fileNameExtension:="txt")
  End Sub

  Public Sub CloseSession()
    ' The file is deleted only when a name is set and the file exists; the name itself is kept.
    If mSessionFile <> "" Then
      If File.Exists(mSessionFile) Then File.Delete(mSessionFile)
    End If
  End Sub

  Public Sub OpenSession(ByVal sessionFileName As String)
    If String.IsNullOrEmpty(sessionFileName) Then
      Throw New ArgumentNullException("sessionFileName")
    End If
    If Not File.Exists(sessionFileName) Then
      Throw New FileNotFoundException("Soubor nenalezen.", sessionFileName)
    End If
    mSessionFile = sessionFileName
  End Sub

  Public Sub SaveData(ByVal data As String)
    ' OpenOrCreate does not truncate, so a shorter payload leaves old bytes after the new line.
    ' ReadData reads only the first line and ignores them.
    Using soubor As New FileStream(SessionFile, FileMode.OpenOrCreate)
      Using writer As New StreamWriter(soubor)
        Dim hxtext As String = ""
        Dim cv As New CConvert
        ' Hex encoding keeps the whole payload on one line even when data contains line breaks.
        hxtext = cv.TextToHexa(data)
        writer.WriteLine(hxtext)
        writer.Close()
      End Using
    End Using
  End Sub

  Public Function ReadData() As String
    Using soubor As New FileStream(SessionFile, FileMode.Open, FileAccess.Read)
      Using reader As New StreamReader(soubor)
        Dim hxtext As String = ""
        hxtext = reader.ReadLine
        reader.Close()
        Dim cv As New CConvert
        Return cv.HexaToText(hxtext)
      End Using
    End Using
  End Function

End Class
