Option Explicit On
Option Strict On

''' <summary>
''' Traces one action as a Started event and a Finished event. Only the Finished event carries the
''' duration, so call TraceStart before TraceFinish.
''' </summary>
Public Class ActionTracing
    ''' <summary>
    ''' These values are written into SubCategory of each event, so keep the numbers stable.
    ''' </summary>
    Public Enum ActionTracingSubcategory
        Started = 0
        Finished = 1
    End Enum

    Private mStopWatch As StopWatch
    Private mName As String = ""
    Private mData As StringCollection
    Private mLayer As TraceEvent.TraceEventLayer

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Public ReadOnly Property Data() As StringCollection
        Get
            Return mData
        End Get
    End Property
    Public Property Layer() As TraceEvent.TraceEventLayer
        Get
            Return mLayer
        End Get
        Set(ByVal value As TraceEvent.TraceEventLayer)
            mLayer = value
        End Set
    End Property
    Public Sub TraceStart()
        ' The watch is started before the event is built, so OccuredAt takes the start moment.
        mStopWatch.StartNow()
        Dim traceData As TraceEvent = buildStartData()
        Dim traceLogWriter As New TraceLogWriter

        traceLogWriter.WriteEvent(traceData)

    End Sub

    Private Function buildStartData() As TraceEvent
        Dim result As TraceEvent = buildCommonData()

        result.OccuredAt = mStopWatch.StartedAt.Clone
        result.SubCategory = ActionTracingSubcategory.Started
        appendData(result)

        Return result
    End Function

    Public Sub TraceFinish()
        ' The watch is stopped first, so StoppedAt and Duration are set when the event is built.
        mStopWatch.StopNow()
        Dim traceData As TraceEvent = buildFinishData()
        Dim traceLogWriter As New TraceLogWriter

        traceLogWriter.WriteEvent(traceData)

    End Sub
    Private Function buildFinishData() As TraceEvent
        Dim result As TraceEvent = buildCommonData()

        result.OccuredAt = mStopWatch.StoppedAt.Clone
        result.Duration = mStopWatch.Duration
        result.SubCategory = ActionTracingSubcategory.Finished
        appendData(result)

        Return result
    End Function
    Private Function buildCommonData() As TraceEvent
        Dim result As TraceEvent = New TraceEvent With {.Category = TraceEvent.TraceEventCategory.ActionTracing, _
                          .Text = mName, _
                          .Layer = mLayer}
        Return result
    End Function
    ''' <summary>
    ''' Data is copied at each call, so items added after TraceStart appear only in the Finished
    ''' event.
    ''' </summary>
    Private Sub appendData(ByVal target As TraceEvent)
        target.Columns.AddValues(mData)
    End Sub
    ''' <summary>
    ''' Events go to BusinessLayer unless Layer is changed.
    ''' </summary>
    Public Sub New()
        mStopWatch = New StopWatch
        mData = New StringCollection
        mLayer = TraceEvent.TraceEventLayer.BusinessLayer
    End Sub
End Class
