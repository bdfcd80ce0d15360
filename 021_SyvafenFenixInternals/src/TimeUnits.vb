''' <summary>
''' Maps each TimeUnit to the interval code that Visual Basic's DateAdd and DateDiff take: "n" for
''' minutes, "m" for months, "ww" for weeks, "yyyy" for years and single letters for the rest. Any
''' other value throws through UnexpectedValueError, and the unit's text is added to the exception's
''' Data before it is rethrown.
''' </summary>
Public Class TimeUnits

    Const className = "TimeUnits"

    Public Enum TimeUnit
        SecondUnit
        MinuteUnit
        HourUnit
        DayUnit
        WeekUnit
        MonthUnit
        YearUnit
    End Enum

    Public Function TimeUnitToInterval(unit As TimeUnit) As String
        Try
            Dim interval As String = ""
            Select Case unit
                Case TimeUnit.DayUnit : interval = "d"
                Case TimeUnit.HourUnit : interval = "h"
                Case TimeUnit.MinuteUnit : interval = "n"
                Case TimeUnit.MonthUnit : interval = "m"
                Case TimeUnit.SecondUnit : interval = "s"
                Case TimeUnit.WeekUnit : interval = "ww"
                Case TimeUnit.YearUnit : interval = "yyyy"
                Case Else
                    With New UnexpectedValueError()
                        .RaiseUnexpectedValueError("unit", unit, "")
                    End With
            End Select
            Return interval
        Catch e As Exception
            e.Data.Add("unit", unit.ToString())
            Throw
        End Try
    End Function

End Class
