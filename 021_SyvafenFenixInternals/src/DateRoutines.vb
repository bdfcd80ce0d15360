''' <summary>
''' Routines for Dates
''' </summary>
Public Class DateRoutines
  Private Const className As String = "DateRoutines"


#Region "Min/MaxValue"
  Private Const minOracleValue As String = "#412-1-1 BC#"
  Private Const maxOracleValue As String = "#412-12-31 23:59:59 BC#"

  Private Const minSQLServerValue As DateTime = #1753-01-01#
  Private Const minVBValue As DateTime = #0100-01-01#
  Private Const maxSQLValue As DateTime = #9999-12-31 23:59:59#
  Private Const maxVBValue As DateTime = #12/31/9999 23:59:59#

  ''' <summary>
  ''' The lower bound is the SQL Server one, not minVBValue. MaxValue gives the end of year 9999.
  ''' </summary>
  Public ReadOnly Property MinValue() As DateTime
    Get
      Return minSQLServerValue
    End Get
  End Property

  Public ReadOnly Property MaxValue() As DateTime
    Get
      Return maxVBValue
    End Get
  End Property
#End Region

  Public ReadOnly Property ThisYearTroubleDate() As Date
    Get
      Dim units As New TimeUnits

      ' Returns day 13 of month 12 in the current year. The year is read through the interval that
      ' TimeUnits maps YearUnit to.
      Return DateSerial(DatePart(units.TimeUnitToInterval(TimeUnits.TimeUnit.YearUnit), Date.Now), 12, 13)
    End Get
  End Property

  Public Function RemoveTime(ByVal value As Date) As Date
    Dim result As Date
    Dim d As Integer
    Dim m As Integer

    Try
      Dim units As New TimeUnits
      ' Reads day, month and year with DatePart and rebuilds the date with DateSerial, which gives
      ' midnight, so the time part is dropped.
      d = DatePart(units.TimeUnitToInterval(TimeUnits.TimeUnit.DayUnit), value)
      m = DatePart(units.TimeUnitToInterval(TimeUnits.TimeUnit.MonthUnit), value)

      result = DateSerial(DatePart(units.TimeUnitToInterval(TimeUnits.TimeUnit.YearUnit), value), m, d)

    Catch ex As Exception
      ' The input is added to Data before rethrowing, so ExceptionFormatter output shows it.
      ex.Data.Add("value", value)

      Throw
    End Try

    Return result
  End Function

  'tato fce nemá být public

  Public Function RemoveTimeFromVariant(ByVal value As Object) As Object
    Dim result As Object

    result = value
    ' Only values that IsDate accepts, date strings included, are converted. Anything else,
    ' Nothing included, is returned unchanged.
    If (IsDate(value)) Then result = CDate(value).Date

    Return result
  End Function


  'tato fce nemá být public
  Public Function EqualsDateParts(ByVal first As Object, ByVal second As Object) As Boolean
    'dve promenne jsou si rovny kdyz jsou obe Nothing nebo kdyz se jejich hodnoty rovnaji
    Dim result As Boolean

    ' Only DBNull counts as empty. Two DBNulls give True and one gives False. Otherwise both dates
    ' are compared, so a value CDate cannot convert throws.
    If (Convert.IsDBNull(first) And Convert.IsDBNull(second)) Then
      result = True
    ElseIf Not (Convert.IsDBNull(first)) And Not Convert.IsDBNull(second) Then
      result = CDate(RemoveTimeFromVariant(first)) = RemoveTime(CDate(second))
    Else
      result = False
    End If

    Return result
  End Function

  Public Function EqualsNearly(ByVal dateOne As Date, ByVal dateTwo As Date, Optional ByVal allowedDifferenceInSeconds As Integer = 1) As Boolean
    Dim units As New TimeUnits
    Dim diff As Integer

    ' The seconds count from dateOne to dateTwo, and Abs removes the sign. With the default of 1,
    ' values 1 s apart match and values 2 s apart do not. A result beyond the Integer range makes
    ' CInt throw.
    diff = CInt(DateDiff(units.TimeUnitToInterval(TimeUnits.TimeUnit.SecondUnit), dateOne, dateTwo))
    Return (Math.Abs(diff) <= allowedDifferenceInSeconds)
  End Function

  'Vraci nazev mesice dle systemoveho formatu
  Public Function GetMonthName(ByVal monthNumber As Integer) As String

    Dim monthName As String

    Try
      ' monthNumber is 1-based. A number outside the MonthNames array throws and is rethrown with
      ' monthNumber in Data.
      monthName = StringRoutines.FormatName(My.Application.UICulture.DateTimeFormat.MonthNames(monthNumber - 1))
    Catch ex As Exception
      ex.Data.Add("monthNumber", monthNumber)
      Throw
    End Try

    Return monthName
  End Function

  Private Function getLastDateOfMonth(ByVal monthDate As Date) As Date
    Dim units As New TimeUnits

    ' One day before the first of the next month. For a February date in a leap year this gives
    ' day 29.
    Return DateAdd(units.TimeUnitToInterval(TimeUnits.TimeUnit.DayUnit), -1, getNextMonthFirstDate(monthDate))
  End Function

  Private Function getNextMonthFirstDate(ByVal thisMonthDate As Date) As Date
    Dim nextMonthDate As Date
    Dim units As New TimeUnits

    ' DateAdd moves an overflowing day back, so 31 January plus one month stays in February.
    ' DateSerial then sets day 1.
    nextMonthDate = DateAdd(DateInterval.Month, 1, thisMonthDate)
    Return DateSerial(nextMonthDate.Year, nextMonthDate.Month, 1)
  End Function
End Class
