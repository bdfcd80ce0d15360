' Pairs a DateTime with an integer count of milliseconds, and AddSeconds moves both together. The
' empty value is midnight of 0001-01-01 with zero ticks. Equality, hashing and IsEmpty compare
' both parts. FormattedTime shows spans of 1 to 48 days past that base as total hours.
' ToStringCollection gives the time and ticks columns that TraceEvent writes into each trace line.
Option Explicit On
Option Strict On



''' <summary>
''' Konkrétní čas určený časem a tikami
''' </summary>
Public Class StopWatchTime

    Private Const mTicksPerSecond As Integer = 1000

    Private mTime As DateTime

    Private mTicks As Integer

    ''' <summary>
    ''' Čas
    ''' </summary>
    Public Property Time As DateTime
        Get
            Return mTime
        End Get
        Set(value As DateTime)
            mTime = value
        End Set
    End Property

    ''' <summary>
    ''' Doba v ms
    ''' </summary>
    Public Property Ticks As Integer
        Get
            Return mTicks
        End Get
        Set(value As Integer)
            mTicks = value
        End Set
    End Property

    Public Sub New()
        FillWithEmpty()
    End Sub

#Region "Rovnost"

    Public Overloads Overrides Function GetHashCode() As Integer
        ' Built from both parts, so two instances that Equals calls equal give the same hash.
        Return Time.GetHashCode() Xor Ticks.GetHashCode()
    End Function

    Public Overloads Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        End If
        If Not TypeOf obj Is StopWatchTime Then
            Return False
        End If
        Return Equals(DirectCast(obj, StopWatchTime))
    End Function

    ''' <summary>
    ''' A Nothing argument leaves the function at its default False.
    ''' </summary>
    Public Overloads Function Equals(value As StopWatchTime) As Boolean
        If value IsNot Nothing Then
            With value
                Equals = (Ticks = .Ticks) And (Time = .Time)
            End With
        End If
    End Function

#End Region

    Public Function IsEmpty() As Boolean
        ' A new instance is midnight of 0001-01-01 with zero ticks, so only that exact pair counts
        ' as empty.
        Return Equals(New StopWatchTime())
    End Function

    Public Sub FillWithNow()
        With CurrentTimeProvider.GetCurrentTimeProvider()
            Time = .GetTime()
            Ticks = .GetTicks()
        End With
    End Sub

    Public Sub FillWithEmpty()
        Time = TimeSerial(0, 0, 0)
        Ticks = 0
    End Sub

    Public Function Clone() As StopWatchTime
        Return New StopWatchTime() With {.Ticks = Ticks, .Time = Time}
    End Function

    Public Function GetEmpty() As StopWatchTime
        Return New StopWatchTime()
    End Function

    Public Sub AddSeconds(ByVal seconds As Integer)
        ' Ticks move by 1000 per second. E.g. Ticks 250 and AddSeconds(2) give 2250 and a Time two
        ' seconds later. An Integer overflow throws OverflowException.
        mTicks += mTicksPerSecond * seconds
        mTime = mTime.AddSeconds(seconds)
    End Sub

    Public Function GetAfterSeconds(ByVal seconds As Integer) As StopWatchTime
        GetAfterSeconds = Clone()
        GetAfterSeconds.AddSeconds(seconds)
    End Function

    Public Function ToStringCollection() As StringCollection
        ToStringCollection = New StringCollection()
        With ToStringCollection
            ' There are always two entries, time then ticks, and both are left empty for the empty
            ' value so the trace columns stay aligned.
            If IsEmpty() Then
                .Add(String.Empty, "")
                .Add(String.Empty, "")
            Else
                .Add(FormattedTime(), "")
                .Add(Ticks.ToString(), "")
            End If
        End With
    End Function

    Public Function FormattedTime() As String
        FormattedTime = If(isLongerTimeWithoutDate(), formatTimeAsLongTimeWithoutDate(), formatTime())
    End Function

    Private Function isLongerTimeWithoutDate() As Boolean
        Try
            ' Day parts 1 to 48 mean a span of at least one day but under 49 days, which is shown
            ' as total hours. Day part 0 and values of 49 or more go to formatTime.
            Return (1 <= getDayPartOfTime) And (getDayPartOfTime < 49)
        Catch e As Exception
            ExceptionDataAdder.AddToData(e, "getTimeErrorDetail", getTimeErrorDetail())
            Throw
        End Try
    End Function

    Private Function formatTimeAsLongTimeWithoutDate() As String
        Try
            ' E.g. one day past the base at 02:03:04 gives 26 hours and "26:03:04". The escaped
            ' colons keep the culture's time separator out.
            Return getWholeHoursOfTime().ToString("#0") & mTime.ToString("\:mm\:ss")
        Catch e As Exception
            ExceptionDataAdder.AddToData(e, "time", getTimeErrorDetail())
            Throw
        End Try
    End Function

    Private Function getDayPartOfTime() As Integer
        Try
            ' Subtracting the same clock time on the base date leaves the days since 0001-01-01,
            ' and CInt rounds any leftover fraction of a second away.
            Return CInt((mTime - TimeSerial(mTime.Hour, mTime.Minute, mTime.Second)).TotalDays)
        Catch e As Exception
            ExceptionDataAdder.AddToData(e, "getTimeErrorDetail", getTimeErrorDetail())
            Throw
        End Try
    End Function

    Private Function getWholeHoursOfTime() As Integer
        Return (getDayPartOfTime() * 24) + mTime.Hour
    End Function

    Private Function formatTime() As String

        Dim mainFormat As String = "HH\:mm\:ss"

        With mTime

            ' TimeSerial(24,0,0) rolls over to 0001-01-02 midnight, so any Time a day or more past
            ' the base gets the full date, e.g. "0001-03-02 10:00:00" for 60 days at 10:00. From
            ' FormattedTime this branch is reached only at 49 days or more.
            If mTime.Ticks >= TimeSerial(24, 0, 0).Ticks Then
                mainFormat = "yyyy\-MM\-dd\ " + mainFormat
            Else
                Return .Hour.ToString("00") + ":" + _
                       .Minute.ToString("00") + ":" + _
                       .Second.ToString("00")
            End If

            Return .ToString(mainFormat)

        End With

    End Function

    Private Function getTimeErrorDetail() As String
        Return "mTime = " & mTime.ToString("yyyy\-MM\-dd\ HH\:mm\:ss")
    End Function

End Class
