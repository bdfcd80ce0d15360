''' <summary>
''' Records a start time and a stop time as StopWatchTime values and gives their difference.
''' StartNow clears both before setting the start, and StopNow sets the stop only after a start.
''' Duration subtracts both the Ticks counts and the Time values.
''' </summary>
Public Class StopWatch
  Private mStartedAt As StopWatchTime
  Private mStoppedAt As StopWatchTime

  Public ReadOnly Property StartedAt() As StopWatchTime
    Get
      Return mStartedAt
    End Get
  End Property

  Public ReadOnly Property StoppedAt() As StopWatchTime
    Get
      Return mStoppedAt
    End Get
  End Property

  Public ReadOnly Property IsStarted() As Boolean
    Get
      Return Not mStartedAt.IsEmpty
    End Get
  End Property

  Public ReadOnly Property IsStopped() As Boolean
    Get
      Return Not mStoppedAt.IsEmpty
    End Get
  End Property

  Public Function Duration() As StopWatchTime
    Dim result As New StopWatchTime

    result.Ticks = mStoppedAt.Ticks - mStartedAt.Ticks
    ' The TimeSpan between the two Time values becomes a DateTime counted from its minimum value.
    result.Time = New DateTime((mStoppedAt.Time - mStartedAt.Time).Ticks)

    Return result
  End Function

  Public Sub StartNow()
    Reset()
    mStartedAt.FillWithNow()
  End Sub

  Public Sub StopNow()
    ' A stop without a start is ignored. Calling StopNow again overwrites the earlier stop time.
    If IsStarted Then
      mStoppedAt.FillWithNow()
    End If
  End Sub

  Public Sub Reset()
    mStartedAt.FillWithEmpty()
    mStoppedAt.FillWithEmpty()
  End Sub

  Public Sub New()
    mStartedAt = New StopWatchTime
    mStoppedAt = New StopWatchTime
  End Sub
End Class
