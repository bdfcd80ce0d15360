' TraceEvent holds one trace record: category, subcategory, layer, text, occurrence time, duration
' and any extra columns. It turns that record into a single semicolon-delimited line whose column
' order matches GetColumnNames. TraceLogWriter writes events only while TraceLogWriterStatics
' reports logging as started. It appends the line to the standard log file named by
' GetLogFileName, then hands the same event to the custom writer if one is registered.
Imports System.IO

Public Class TraceEvent

    Const className = "TraceEvent"

    Public Enum TraceEventCategory
        TraceLogTracing
        InformationTracing
        ActionTracing
    End Enum

    Public Enum TraceEventLayer
        DataSourceLayer
        BusinessLayer
        PresentaionLayer
    End Enum

    ''' <summary>
    ''' Delimiters inside values become "\d" and CRLF becomes "\n", so each event stays on one line
    ''' with its columns intact.
    ''' </summary>
    Const mToStringItemDelimiter As String = ";"
    Const mToStringItemDelimiterReplacement As String = "\d"
    Const mToStringNewLineReplacement As String = "\n"

    Private mText As String = ""
    Private mOccuredAt As New StopWatchTime()
    Private mDuration As New StopWatchTime()
    Private mColumns As New StringCollection()
    Private mCategory As TraceEventCategory = TraceEventCategory.InformationTracing
    Private mLayer As TraceEventLayer = TraceEventLayer.BusinessLayer
    Private mSubCategory As Integer

    Public Property Category As TraceEventCategory
        Get
            Return mCategory
        End Get
        Set(value As TraceEventCategory)
            mCategory = value
        End Set
    End Property

    Public Property SubCategory As Integer
        Get
            Return mSubCategory
        End Get
        Set(value As Integer)
            mSubCategory = value
        End Set
    End Property

    Public Property Layer As TraceEventLayer
        Get
            Return mLayer
        End Get
        Set(value As TraceEventLayer)
            mLayer = value
        End Set
    End Property

    Public Property OccuredAt As StopWatchTime
        Get
            Return mOccuredAt
        End Get
        Set(value As StopWatchTime)
            ' Nothing becomes an empty time. Otherwise the given instance itself is kept, so later
            ' changes by the caller show in the event, unlike Duration, which stores a clone.
            If value Is Nothing Then
                mOccuredAt = New StopWatchTime()
            Else
                mOccuredAt = value
            End If
        End Set
    End Property

    Public Property Text As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
        End Set
    End Property

    Public Property Duration As StopWatchTime
        Get
            Return mDuration
        End Get
        Set(value As StopWatchTime)
            If value Is Nothing Then
                mDuration = New StopWatchTime()
            Else
                mDuration = value.Clone()
            End If
        End Set
    End Property

    Public ReadOnly Property Columns As StringCollection
        Get
            Return mColumns
        End Get
    End Property

#Region "Ukladane hodnoty"

    Public Function GetColumnNames() As StringCollection
        ' Eleven names in the order collectValues writes: the four scalar fields, time and ticks
        ' for OccuredAt, the same two for Duration, then headings for the first three extra
        ' columns.
        GetColumnNames = New StringCollection() From {{"Kategorie", ""}, {"Podkategorie", ""}, {"Vrstva", ""}, {"Text", ""}, {"Čas", ""}, {"Ticks", ""}, {"Čas trvání", ""}, {"Ticks trvání", ""}, {"Data 1", ""}, {"Data 2", ""}, {"Data 3", ""}}
    End Function

    Public ReadOnly Property ToStringItemDelimiter As String
        Get
            Return mToStringItemDelimiter
        End Get
    End Property

    Public ReadOnly Property ToStringItemDelimiterReplacement As String
        Get
            Return mToStringItemDelimiterReplacement
        End Get
    End Property

    Public ReadOnly Property ToStringNewLineReplacement As String
        Get
            Return mToStringNewLineReplacement
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' The delimiter is escaped before the values are joined, so Text "a;b" is written as
        ' "a\db". Only CR followed by LF is replaced, so a lone CR or LF stays in the line.
        Return collectValues() _
            .ReplaceForEach(mToStringItemDelimiter, mToStringItemDelimiterReplacement) _
            .ReplaceForEach(Chr(13) & Chr(10), mToStringNewLineReplacement) _
            .ToString(mToStringItemDelimiter)
    End Function

    Private Function collectValues() As StringCollection

        ' CStr on the enums gives their numbers, e.g. InformationTracing becomes "1" and
        ' BusinessLayer becomes "1".
        collectValues = New StringCollection() From {
            {CStr(mCategory), ""},
            {CStr(mSubCategory), ""},
            {CStr(mLayer), ""},
            {mText, ""}
        }
        ' Each StopWatchTime adds two values, both empty when it is empty, which keeps the columns
        ' aligned with the header.
        collectValues.AddValues(mOccuredAt.ToStringCollection())
        collectValues.AddValues(mDuration.ToStringCollection())
        collectValues.AddValues(mColumns)
    End Function

#End Region

End Class

''' <summary>
''' Přidá data do umístění určeného implementací traceLog
''' </summary>
Public Class TraceLogWriter
    Implements ITraceLogWriter

    Const className = "TraceLogWriter"

    Private Const newLineReplacement As String = "\n"

    ''' <summary>
    ''' Přidá text do souboru s daty
    ''' </summary>
    ''' <param name="data">Text</param>
    Public Sub WriteEvent(data As TraceEvent) Implements ITraceLogWriter.WriteEvent
        Try
            ' Nothing is written, to the file or the custom log, until StartLogging has set the
            ' flag.
            If GetIsStarted() Then
                writeToStandardLog(data)
                writeToCustomLog(data)
            End If
        Catch e As Exception
            e.Data.Add("data", data.ToString())
        End Try
    End Sub

    Private Sub writeToStandardLog(data As TraceEvent)
        Me.WriteLineToStandardLog(data.ToString)
    End Sub

    Public Sub WriteLineToStandardLog(line As String)
        ' FileMode.Append creates the file when it is missing and writes at its end. The file is
        ' opened and closed for every line.
        Using logStream As FileStream = New FileStream(GetLogFileName(), FileMode.Append, FileAccess.Write)
            Try
                writeToStream(line, logStream)
                logStream.Close()
            Catch e As Exception
                e.Data.Add("TraceLogWriterStatics.GetLogFileName", GetLogFileName())
            End Try
        End Using
    End Sub

    Private Sub writeToStream(line As String, logStream As Stream)
        ' StreamWriter encodes UTF-8 by default. Closing it also closes logStream, and the
        ' caller's later Close on that stream has no further effect.
        Using s As StreamWriter = New StreamWriter(logStream)
            Try
                s.WriteLine(line)
                s.Close()
            Catch e As Exception
                e.Data.Add("line", line)
            End Try
        End Using
    End Sub

    Private Sub writeToCustomLog(data As TraceEvent)
        Dim customLog As ITraceLogWriter = GetCustomLog()
        If customLog IsNot Nothing Then
            ' The custom writer gets the same TraceEvent instance after the file write.
            customLog.WriteEvent(data)
        End If
    End Sub

End Class
