' Writes log messages as text files into a per-process folder under ProgramData, with one new
' numbered file per message. SetUpLoggingForProcess must succeed first, because it fills the
' shared _logID and _logFolder that every file name is built from. Each message passes through
' WriteMessageToLog, which picks an unused file name, adds a header with the time and event kind,
' and appends the text. Error entries also carry the formatted exception, a source-function prefix
' and assembly details.
Imports System.IO
Imports System.Threading

Public Class AutoRunLogWriter
    Private Shared _logFolder As String
    Private Shared _logID As String


    Public Shared Function SetUpLoggingForProcess(ByVal LogId As String) As Boolean
        ' Passing the current id again returns True without touching the folder. A failed folder
        ' setup returns False and keeps the previous id and folder.
        If _logID = LogId Then
            Return True
        End If

        Dim newLogFolder As String = SystemSupport.EnsureFolderInProgramData("BIN\NET\Syvafen.Fenix.UpdateService\" +
                                                             LogId)
        If newLogFolder = String.Empty Then
            Return False
        Else
            _logID = LogId
            ' The trailing backslash lets BuildLogFileName join the folder and file name directly.
            _logFolder = newLogFolder + "\"
            Return True
        End If
    End Function

    Public Shared Sub WriteInformation(ByVal text As String)
        WriteMessageToLog(text, EventLogEntryType.Information)
    End Sub

    Public Shared Sub WriteVarning(ByVal text As String)
        WriteMessageToLog(text, EventLogEntryType.Warning)
    End Sub

    Public Shared Sub WriteError(ByVal sourceFunctionName As String, ByVal ex As Exception)
        writeErrorEvent(sourceFunctionName, ex, EventLogEntryType.Error)
    End Sub

    Private Shared Sub writeErrorEvent(ByVal sourceFunctionName As String, ByVal ex As Exception, ByVal eventType As EventLogEntryType)
        Dim message As String

        If ex Is Nothing Then
            Throw New ArgumentNullException("ex")
        End If

        ' An empty name is rejected with ArgumentNullException, just like Nothing.
        If sourceFunctionName Is Nothing OrElse sourceFunctionName.Length = 0 Then
            Throw New ArgumentNullException("sourceFunctionName")
        End If

        message = ExceptionFormatter.Format(ex)

        WriteMessageFromFunction(sourceFunctionName, message, eventType)
    End Sub

    Private Shared Sub WriteMessageFromFunction(
        ByVal sourceFunctionName As String,
        ByVal message As String,
        ByVal eventType As EventLogEntryType)

        Try
            Dim fullMessage As String

            fullMessage = ""
            fullMessage = "[" + sourceFunctionName + "] " + message
            WriteMessageToLog(fullMessage, eventType)
        Catch ex As Exception
            Program.mainForm.TopMost = False
            ex.Data.Add("message", message)
        End Try
    End Sub

    Private Shared Sub WriteMessageToLog(ByVal message As String, ByVal eventType As EventLogEntryType)
        Dim fileName As String
        Dim logText As String

        fileName = BuildLogFileName(eventType)
        logText = BuildLogText(message, eventType)
        writeLogToFile(fileName, logText)
    End Sub

    Private Shared Function BuildLogFileName(ByVal eventType As EventLogEntryType) As String
        Dim fileName As String
        Dim index As Integer
        Dim fileExists As Boolean

        ' Example: _logID "A" and a warning give "<folder>A_BDB_V_001.log". If that file exists,
        ' 002, 003 and so on are tried until an unused name turns up, so each message gets its own
        ' file. Event types other than the three listed add no letter.
        fileName = _logID + "_BDB"
        Select Case eventType
            Case EventLogEntryType.Information
                fileName += "_I_"
            Case EventLogEntryType.Warning
                fileName += "_V_"
            Case EventLogEntryType.Error
                fileName += "_E_"
        End Select

        fileName = _logFolder + fileName
        index = 0
        fileExists = False
        Do
            index = index + 1
            fileExists = File.Exists(fileName + index.ToString("000") + ".log")
        Loop Until fileExists = False

        fileName = fileName + index.ToString("000") + ".log"

        Return fileName
    End Function

    Private Shared Function BuildLogText(ByVal textUdalosti As String, ByVal logEventType As EventLogEntryType) As String
        Dim textBuilder As TextBuilder

        textBuilder = New TextBuilder
        With textBuilder
            .Append(buildTimeText)
            .AppendNewLine()
            .Append(getLogEventText(logEventType))
            .AppendSpace()
            ' Only error entries carry the assembly name, version and thread id after the event
            ' word.
            If logEventType = EventLogEntryType.Error Then
                .Append(buildAppPropertiesText)
            End If
            .AppendNewLine()
            .AppendParagraph(textUdalosti)
        End With

        Return textBuilder.ToString
    End Function

    Private Shared Sub writeLogToFile(ByVal logFileName As String, ByVal logText As String)

        Try
            Dim fileNumber As Integer

            fileNumber = FreeFile()
            ' Append mode creates the file when it is missing, and LockWrite keeps other writers
            ' out while it is open. The Finally closes the file even if PrintLine fails.
            FileOpen(fileNumber, logFileName, OpenMode.Append, OpenAccess.Write, OpenShare.LockWrite)
            Try
                PrintLine(fileNumber, logText)
            Finally
                FileClose(fileNumber)
            End Try
            fileNumber = 0
        Catch exp As Exception
            Program.mainForm.TopMost = False
            ' The target path is attached to the exception's Data before the exception is
            ' rethrown.
            exp.Data.Add("logFileName", logFileName)
            Throw
        End Try

    End Sub

    Private Shared Function buildTimeText() As String
        Dim textBuilder As New TextBuilder
        Dim currentTime As Date = Date.Now

        With textBuilder
            .Append(currentTime.ToString("yyyy-MM-dd"))
            .AppendSpace()
            .AppendSpace()
            ' The date uses a fixed year-month-day layout, then two spaces, then the current
            ' culture's long time pattern.
            .Append(currentTime.ToString("T"))
        End With

        Return textBuilder.ToString
    End Function

    Private Shared Function getLogEventText(ByVal eventType As EventLogEntryType) As String
        Dim logEventText As String

        logEventText = ""
        Select Case eventType
            Case EventLogEntryType.Information
                logEventText = "Informace"
            Case EventLogEntryType.Warning
                logEventText = "Varování"
            Case EventLogEntryType.Error
                logEventText = "Chyba"
            Case Else
                logEventText = "<neurčeno>"
        End Select

        Return logEventText
    End Function

    Private Shared Function buildAppPropertiesText() As String
        Dim textBuilder As New TextBuilder

        With textBuilder
            .Append(My.Application.Info.AssemblyName)
            .AppendSpace()
            .Append(My.Application.Info.Version.ToString)
            .AppendSpace()
            ' Str puts a leading space before non-negative numbers, so 12 becomes " 12", and Trim
            ' turns it into "12".
            .Append("ThreadID = " + Str(Thread.CurrentThread.ManagedThreadId).Trim)
        End With

        Return textBuilder.ToString
    End Function

End Class
