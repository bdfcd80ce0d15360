' Holds the process-wide trace logging state: the started flag, an optional custom writer and the
' cached log file name. StartLogging writes a header row into a new file and then a start event,
' and StopLogging writes a stop event. The file sits in a folder from CFileSystemTools and is
' named after the process module, computer and user, with a rolling file count read through
' CRegistr.
Option Explicit On
Option Strict On

Public Module TraceLogWriterStatics

    Const className = "TraceLogWriterStatics"

#Region "Zapínání a vypínání logování"

    Public Sub StartLogging()
        ' The flag is set before the start event because WriteEvent discards events while it is
        ' False. StopLogging clears it only after its stop event, for the same reason.
        mIsStarted = True
        writeColumnHeaders()
        writeTraceLogEvent(startedSubcategory, "Trasování spuštěno")
    End Sub

    Private Sub writeColumnHeaders()
        ' Headers are written only when the file does not exist yet, and they use the same ";"
        ' delimiter as TraceEvent lines.
        If Not IO.File.Exists(GetLogFileName()) Then
            With New TraceLogWriter()
                .WriteLineToStandardLog(New TraceEvent().GetColumnNames.ToString(";"))
            End With
        End If
    End Sub

    Public Sub StopLogging()
        writeTraceLogEvent(stoppedSubcategory, "Trasování zastaveno")
        mIsStarted = False
    End Sub

    Public Function GetIsStarted() As Boolean
        Return mIsStarted
    End Function

    Public Sub StartCustomLogging(ByVal customLog As ITraceLogWriter)
        setCustomLog(customLog)
    End Sub

    Public Sub StopCustomLogging()
        setCustomLog(Nothing)
    End Sub

    Private Sub setCustomLog(customLog As ITraceLogWriter)
        mCustomLog = customLog
    End Sub

    Public Function GetCustomLog() As ITraceLogWriter
        Return mCustomLog
    End Function

    Private mIsStarted As Boolean

    Private mCustomLog As ITraceLogWriter

    Const startedSubcategory As Integer = 0
    Const stoppedSubcategory As Integer = 1

#End Region

#Region "Informace o souborech do kterých se zapisuje"

    Public Function GetLogFileName() As String
        ' The name is built on the first call and reused afterwards, so the rollover object is
        ' consulted again only if the name becomes blank.
        If StringRoutines.IsBlank(mLogFileName) Then
            mLogFileName = buildStandardLogFileName()
        End If
        Return mLogFileName
    End Function

    Private mLogFileName As String = ""

    Private Function buildStandardLogFileName() As String
        Return GetTraceLogSystem().GetCurrentAndRollIfNeeded
    End Function

    Public Function GetTraceLogSystem() As DailyRolloverFile
        Dim dreNazev As New DailyRolloverFile() With {.Extension = "txt"}
        With New CFileSystemTools()
            dreNazev.Folder = .BuildFenixTempFolder()
        End With
        dreNazev.Name = buildName()
        dreNazev.RollingFilesCount = readConfiguredRollingFilesCount()
        Return dreNazev
    End Function

    Private Function buildName() As String
        With New Environment()
            ' Backslash, slash, asterisk, pipe and colon are replaced with "-" so these values
            ' cannot add separators to the file name.
            Return ("FenixTraceLog_" + Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName _
                    + "_" + .ComputerName + "_" + .UserName) _
                   .Replace("\"c, "-"c).Replace("/"c, "-"c).Replace("*"c, "-"c).Replace("|"c, "-"c).Replace(":"c, "-"c).Replace("|"c, "-"c)
        End With
    End Function

    Private Function readConfiguredRollingFilesCount() As Integer
        With New CRegistr()
            ' Val reads the leading number of the returned text and gives 0 when there is none,
            ' and CInt then makes it an Integer.
            Return CInt(Val(.CtiRegSpol("LogEvents", "PocetSouboruTrasovani", CStr(3))))
        End With
    End Function

#End Region

#Region "Implementace pro obsah souboru se záznamy o běhu"

    Private Sub writeTraceLogEvent(SubCategory As Integer, text As String)
        ' Start and stop markers are TraceLogTracing events with subcategory 0 or 1 and the
        ' current time.
        Dim logEvent As New TraceEvent() With {.Category = TraceEvent.TraceEventCategory.TraceLogTracing}
        With logEvent
            .OccuredAt.FillWithNow()
            .SubCategory = SubCategory
            .Text = text
        End With
        With New TraceLogWriter()
            .WriteEvent(logEvent)
        End With
    End Sub

#End Region

End Module
