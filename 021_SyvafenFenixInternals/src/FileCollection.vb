' Holds FileInfo entries loaded from a folder's files. It can filter them by a Like pattern, take
' the most recently written entries out of the list, look up a name, and delete the listed files.
' FindIndexOfNewest drives RemoveNewest and RemoveNewestTop, which only change the list and never
' the disk. QuietDelete calls QuietDeleteFile for each entry, which sends missing files and delete
' failures to an ILogWriter instead of throwing.
Imports System.IO
Imports System.Collections.ObjectModel

Public Class FileCollection
  Inherits Collection(Of FileInfo)

  Private Const _findIndexOfNewestNotFoundValue As Integer = -1

  Public ReadOnly Property FindIndexOfNewestNotFoundValue() As Integer
    Get
      Return _findIndexOfNewestNotFoundValue
    End Get
  End Property

  Public ReadOnly Property IsEmpty() As Boolean
    Get
      Return (Count = 0)
    End Get
  End Property

  Public Sub AddFromFolder(ByVal folderName As String)
    Try
      Dim folder As New DirectoryInfo(folderName)
      Dim folderFile As FileInfo

      ' GetFiles lists only the folder's top level. A missing folder throws, and the exception is
      ' rethrown with FolderName in Data.
      For Each folderFile In folder.GetFiles()
        Add(folderFile)
      Next
    Catch ex As Exception
      ex.Data.Add("FolderName", folderName)
      Throw 
    End Try
  End Sub

  Public Shared Function GetFromFolder(ByVal folderName As String) As FileCollection
    Try
      Dim result As New FileCollection

      result.AddFromFolder(folderName)

      Return result
    Catch ex As Exception
      ' AddFromFolder may already have added FolderName, and adding the same key twice would throw
      ' ArgumentException.
      If (Not ex.Data.Contains("FolderName")) Then ex.Data.Add("FolderName", folderName)
      Throw
    End Try
  End Function

  Public Function Filter(ByVal fileNameLikePattern As String) As FileCollection
    Try
      Dim result As New FileCollection
      Dim currentFile As FileInfo

      For Each currentFile In Me
        ' Like supports *, ?, # and [ ] patterns, for example "FenixLog*.txt". Case sensitivity
        ' follows the project's Option Compare setting.
        If (currentFile.Name Like fileNameLikePattern) Then result.Add(currentFile)
      Next

      Filter = result
    Catch ex As Exception
      ex.Data.Add("fileNameLikePattern", fileNameLikePattern)
      Throw
    End Try
  End Function

  Public Sub RemoveNewestTop(ByVal numberOfNewestsToRemove As Integer)
    Dim remained As Integer

    Try
      ' A count of zero or less removes nothing. A count larger than the list empties it, and the
      ' extra calls do nothing.
      For remained = 1 To numberOfNewestsToRemove
        RemoveNewest()
      Next remained
    Catch ex As Exception
      ex.Data.Add("numberOfNewestsToRemove", numberOfNewestsToRemove)
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' Calls FindIndexOfNewest twice. An empty list is left unchanged.
  ''' </summary>
  Public Sub RemoveNewest()
    'odstranim 1 doubleu nejnovějšího soubors
    If FindIndexOfNewest >= 0 Then RemoveAt(FindIndexOfNewest)
  End Sub

  Public Function FindIndexOfNewest() As Integer
    'hleda 1 doubl nejnovějsiho souboru

    Dim indexOfNewest As Integer = _findIndexOfNewestNotFoundValue
    Dim newestTicks, currentTicks As DateTime
    Dim currentIndex As Integer

    ' Uses a strict comparison, so among files with the same newest LastWriteTime the first one
    ' wins. For example, times 5, 9, 9 give index 1. An empty list gives -1.
    If (Count > 0) Then
      indexOfNewest = 0
      newestTicks = Item(0).LastWriteTime

      For currentIndex = 1 To Count - 1
        currentTicks = Item(currentIndex).LastWriteTime
        If (currentTicks > newestTicks) Then
          newestTicks = currentTicks
          indexOfNewest = currentIndex
        End If
      Next
    End If

    Return indexOfNewest
  End Function

  Public Function ContainsName(ByVal name As String) As Boolean
    Dim currentFile As FileInfo

    For Each currentFile In Me
      ' Compares only the file name without its path, ignoring case.
      If (StringRoutines.EqualsCaseInsensitive(currentFile.Name, name)) Then
        Return True
      End If
    Next

    Return False
  End Function
  
  Public Sub QuietDelete(ByVal log As ILogWriter)
    If (log Is Nothing) Then Throw New ArgumentNullException("log")

    Dim currentFile As FileInfo

    ' Deleted entries stay in the list afterwards.
    For Each currentFile In Me
      QuietDeleteFile(currentFile.FullName, log)
    Next
  End Sub

  Public Sub QuietDeleteFile(ByVal fullNameToDelete As String, ByVal log As ILogWriter)
    Dim messageText As Fenix.Utilities.Text.TextBuilder

    If (log Is Nothing) Then Throw New ArgumentNullException("log")

    Try
      ' A missing file is only logged. Delete errors such as a locked file are caught and logged
      ' as Information, so only a Nothing log throws.
      If (File.Exists(fullNameToDelete)) Then
        File.Delete(fullNameToDelete)
      Else
        log.WriteMessage(String.Format("Tiché mazání souboru:""{0}"". Soubor neexistuje.", fullNameToDelete), EventLogEntryType.Information)
      End If
    Catch ex As Exception
      messageText = New Fenix.Utilities.Text.TextBuilder

      messageText.Append("Při tichém mazání souboru """ & fullNameToDelete & """ došlo k chybě:")
      messageText.Append(ExceptionFormatter.Format(ex), 1)

      log.WriteMessage(messageText.ToString, EventLogEntryType.Information)
    End Try
  End Sub

  Public Sub New()
    Clear()
  End Sub
End Class
