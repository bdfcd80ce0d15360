' Collects a text, a list of strings and a layer. Trace then builds a TraceEvent with category
' InformationTracing, the current time and these values, and passes it to a new TraceLogWriter. By
' default the text is empty, the list is empty and the layer is BusinessLayer.
Imports System.Collections.Specialized

Public Class InformationTracing
  Private mText As String
  Private mData As StringCollection
  Private mLayer As TraceEvent.TraceEventLayer

  Public Property Text() As String
    Get
      Return mText
    End Get
    Set(ByVal value As String)
      mText = value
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

  Public Sub Trace()
    Dim traceData As TraceEvent
    Dim traceLogWriter As TraceLogWriter

    traceData = buildTraceEvent()

    traceLogWriter = New TraceLogWriter
    traceLogWriter.WriteEvent(traceData)
  End Sub

  Private Function buildTraceEvent() As TraceEvent
    Dim result As New TraceEvent()

    result.Category = TraceEvent.TraceEventCategory.InformationTracing
    result.OccuredAt.FillWithNow()
    result.Layer = mLayer
    result.Text = mText
    ' Data is returned as the live collection, so strings added to it before Trace become the
    ' event's columns.
    result.Columns.AddValues(mData)

    Return result
  End Function

  Public Sub New()
    mText = ""
    mData = New StringCollection
    mLayer = TraceEvent.TraceEventLayer.BusinessLayer
  End Sub
End Class
