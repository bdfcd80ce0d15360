''' <summary>
''' Always throws InvalidOperationException with a Czech message quoting the value and its name,
''' Nothing shown as empty, followed by details.
''' </summary>
Public Class UnexpectedValueError

    Public Sub RaiseUnexpectedValueError(valueName As String, value As String, Optional details As String = "")
        Throw New InvalidOperationException( _
              "Neočekávaná hodnota """ & StringRoutines.MakeNotNull(value) & """, pro """ & StringRoutines.MakeNotNull(valueName) & """." & details)
    End Sub

End Class
