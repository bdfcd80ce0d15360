' Writes log entries as text to a rolling file in the folder from
' CFileSystemTools.BuildFenixTempFolder, and can also pass each message on to a second ILogWriter.
' Each write builds a header (time, event type, assembly name and version, thread id) with the
' text below it, gets the current file name from the DailyRolloverFile, appends the entry, and
' then calls the custom writer. The custom writer is kept in the module field
' mCustomErrorLogWriter, so every ErrorLogWriter instance shares it, and starting or stopping it
' on one instance affects all of them. A failed file write is reported to the Windows application
' log. WriteMessage and WriteMessageFromFunction swallow any exception.
Option Strict On
Option Explicit On 

Imports Syvafen.Fenix.Utilities.Text

''' <summary>
''' Zapisuje zpravy do chybového logu. Logy jsou zapisovány v textové podobě do souboru.
''' Může logovat do vlastního podřízeného logu - property CustomErrorLogWriter
''' </summary>
Public Class ErrorLogWriter
  Implements ILogWriter
  Private Const className As String = "ErrorLogWriter"

  ''' <summary>
  ''' Set up in the constructor. FileName and every write to the standard log depend on it.
  ''' </summary>
  Private mRoll As DailyRolloverFile

  Public ReadOnly Property LogFolder() As String
    Get
      Dim fileSystemTools As New CFileSystemTools
      Return fileSystemTools.BuildFenixTempFolder()
    End Get
  End Property

  Public ReadOnly Property FileName() As String
    Get
      Return mRoll.BuildCurrentName
    End Get
  End Property

  Public ReadOnly Property IsStartedCustomErrorLogWriter() As Boolean
    Get
      Return (mCustomErrorLogWriter IsNot Nothing)
    End Get
  End Property

  Public ReadOnly Property CustomErrorLogWriter() As ILogWriter
    Get
      Return mCustomErrorLogWriter
    End Get
  End Property

  ''' <summary>
  ''' Sets the shared module field. Passing Nothing has the same effect as
  ''' StopLoggingErrorsToCustomLog.
  ''' </summary>
  Public Sub StartLoggingErrorsToCustomLog(ByVal customErrorLogWriter As ILogWriter)
    mCustomErrorLogWriter = customErrorLogWriter
  End Sub

  Public Sub StopLoggingErrorsToCustomLog()
    mCustomErrorLogWriter = Nothing
  End Sub

  Public Sub WriteMessage(ByVal message As String, ByVal eventType As EventLogEntryType)
    Try
      ' The standard log is written first, so a failure in the custom writer does not stop the
      ' file entry. WriteMessageOnlyToStandardLog handles its own errors, so exceptions that reach
      ' this catch come from the custom writer and are dropped here.
      WriteMessageOnlyToStandardLog(message, eventType)
      WriteMessageOnlyToCustomLog(message, eventType)

    Catch ex As Exception
      ex.Data.Add("message", message)
      'tady už nic nemá smysl dělat
    End Try
  End Sub

  Public Sub WriteMessageFromFunction(ByVal sourceFunctionName As String, ByVal message As String, ByVal eventType As EventLogEntryType)
    Try
      'Přidání nazvu funkce do message
      Dim newMessage As String = ""
      ' For example, sourceFunctionName "Load" and message "x" give "[Load] x".
      newMessage = "[" & sourceFunctionName & "] " & message
      WriteMessageOnlyToStandardLog(newMessage, eventType)
      WriteMessageOnlyToCustomLog(newMessage, eventType)
    Catch ex As Exception
      ex.Data.Add("message", message)
      'tady už nic nemá smysl dělat
    End Try
  End Sub

  Public Sub WriteError(ByVal functionName As String, ByVal ex As Exception, ByVal details As String)
    ' When ex is Nothing, nothing is written at all. The two-argument overload throws in that case
    ' instead. The entry is logged with the Information type.
    If (ex IsNot Nothing) Then
      Dim messageToWrite As New TextBuilder

      messageToWrite.AppendLine("Detaily:")
      messageToWrite.AppendLine(details, 1)
      messageToWrite.AppendLine("Zachycená chyba:")
      messageToWrite.AppendLine(ExceptionFormatter.Format(ex), 1)

      WriteMessageFromFunction(functionName, messageToWrite.ToString, EventLogEntryType.Information)
    End If
  End Sub

  Public Sub WriteError(ByVal sourceFunctionName As String, ByVal ex As System.Exception)
    writeErrorEvent(sourceFunctionName, ex, EventLogEntryType.Error)
  End Sub

  Public Sub WriteIgnoredError(ByVal sourceFunctionName As String, ByVal ex As System.Exception)
    writeErrorEvent(sourceFunctionName, ex, EventLogEntryType.Information)
  End Sub

  Private Sub writeErrorEvent(ByVal sourceFunctionName As String, ByVal ex As System.Exception, ByVal eventType As EventLogEntryType)
    ' Both checks run before anything is written. An empty function name is rejected the same way
    ' as Nothing.
    If (ex Is Nothing) Then Throw New ArgumentNullException("ex")
    If (String.IsNullOrEmpty(sourceFunctionName)) Then Throw New ArgumentNullException("sourceFunctionName")

    WriteMessageFromFunction(sourceFunctionName, ExceptionFormatter.Format(ex), eventType)
  End Sub

  Public Sub WriteMessageOnlyToStandardLog(ByVal message As String, ByVal eventType As EventLogEntryType)
    Try
      Dim logText As String = ""
      logText = BuildLogText(message, eventType)

      Dim logFileName As String = ""
      ' Returns the file to append to and rolls over to a new file first if DailyRolloverFile
      ' decides this is needed.
      logFileName = mRoll.GetCurrentAndRollIfNeeded

      writeLogToFile(logFileName, logText)

    Catch ex As Exception
      ex.Data.Add("message zapisované události", message)

      ' If the file cannot be written, the formatted exception goes to the Windows application log
      ' instead of propagating.
      Dim winLog As New WindowsApplicationLog

      winLog.WriteEvent("Chyba zápisu do logu: " & vbNewLine & ExceptionFormatter.Format(ex), EventLogEntryType.Error)

      'Nic jiného nemá pro zápis chyby smysl dělat
    End Try
  End Sub

  Public Function BuildLogText(ByVal textUdalosti As String, ByVal logEventType As EventLogEntryType) As String
    Dim logBuilder As New TextBuilder

    ' Layout: an empty line, then "date time type assembly version ThreadID = n", then the event
    ' text passed to AppendParagraph with level 1.
    logBuilder.AppendNewLine()
    logBuilder.Append(buildTimeText())
    logBuilder.AppendSpace()
    logBuilder.Append(getLogEventText(logEventType))
    logBuilder.AppendSpace()
    logBuilder.Append(buildAppPropertiesText())
    logBuilder.AppendParagraph(textUdalosti, 1)

    Return logBuilder.ToString
  End Function

  Private Function buildTimeText() As String
    Dim timeBuilder As New TextBuilder

    Dim currentTime As Date = Date.Now
    ' "d" and "T" are the current culture's short date and long time formats.
    timeBuilder.Append(currentTime.ToString("d"))
    timeBuilder.AppendSpace()
    timeBuilder.Append(currentTime.ToString("T"))

    Return timeBuilder.ToString
  End Function

  Private Function getLogEventText(ByVal eventType As EventLogEntryType) As String
    Dim result As String = ""
    Select Case eventType
      Case EventLogEntryType.Information
        result = "Informace"
      Case EventLogEntryType.Warning
        result = "Varování"
      Case EventLogEntryType.Error
        result = "Chyba"
      ' Any other type, such as the audit types, is written as "<neurčeno>".
      Case Else
        result = "<neurčeno>"
    End Select
    Return result
  End Function

  Private Function buildAppPropertiesText() As String
    Dim appPropertiesBuilder As New TextBuilder

    appPropertiesBuilder.Append(My.Application.Info.AssemblyName)
    appPropertiesBuilder.AppendSpace()
    appPropertiesBuilder.Append(My.Application.Info.Version.ToString())
    appPropertiesBuilder.AppendSpace()

    ' Str puts a leading space before a positive number, so Trim is needed. For example, id 7
    ' gives " 7", which becomes "7".
    appPropertiesBuilder.Append("ThreadID = " & Str(System.Threading.Thread.CurrentThread.ManagedThreadId).Trim())

    Return appPropertiesBuilder.ToString
  End Function

  Private Sub writeLogToFile(ByVal logFileName As String, ByVal logText As String)
    Try
      Dim fileNumber As Integer
      ' FreeFile returns an unused file number. Append mode creates the file if it is missing.
      ' LockWrite keeps other writers out while the file is open, and Finally closes it even if
      ' PrintLine fails.
      fileNumber = FreeFile()
      FileOpen(fileNumber, logFileName, OpenMode.Append, OpenAccess.Write, OpenShare.LockWrite)
      Try
        PrintLine(fileNumber, logText)
      Finally
        FileClose(fileNumber)
      End Try

      fileNumber = 0

    Catch ex As Exception
      ex.Data.Add("logFileName", logFileName)
      Throw
    End Try
  End Sub

  Public Sub WriteMessageOnlyToCustomLog(ByVal message As String, ByVal eventType As EventLogEntryType)
    Try
      ' Does nothing when no custom writer is set. Its exceptions are rethrown with the message
      ' added, and WriteMessage then swallows them.
      If (mCustomErrorLogWriter IsNot Nothing) Then mCustomErrorLogWriter.WriteMessage(message, eventType)
    Catch ex As Exception
      ex.Data.Add("message zapisované události", message)
      Throw
    End Try
  End Sub

  Private Sub ILogWriter_WriteMessage(ByVal message As String, ByVal eventType As EventLogEntryType) _
      Implements ILogWriter.WriteMessage
    Try
      WriteMessage(message, eventType)
    Catch ex As Exception
      ex.Data.Add("message", message)
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' LogFolder creates a new CFileSystemTools on each read. Here it is read once, to fix the folder
  ''' of the rolling file.
  ''' </summary>
  Public Sub New()
    mRoll = New DailyRolloverFile
    With mRoll
      .Name = "FenixLog"
      .Extension = "txt"
      .Folder = LogFolder
    End With
  End Sub
End Class
