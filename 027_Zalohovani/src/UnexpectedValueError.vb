''' <summary>
''' Builds an unexpected-value description through ErrorRoutines and raises it with
''' UnexpectedValueErrorNumber under the caller's source function name. If building the description
''' fails, the failure is wrapped through UnexpectedError instead.
''' </summary>
Friend Class UnexpectedValueError

    Private Const className As String = "UnexpectedError"

    Public Function BuildDescription(valueName As String, value As String, Optional details As String = "") As String
        Dim argError As ArgumentError
        argError = New ArgumentError
        ' The name check runs before the handler is set, so any error it raises for a blank
        ' valueName reaches the caller unwrapped.
        Call argError.StringArgumentMustNotBeBlank(valueName, "valueName", "UnexpectedError.BuildDescription")

        On Error GoTo Err_

        Dim result As String

        With New ErrorRoutines
            result = .BuildUnexpectedValueErrorDescription(value, valueName, details)
            BuildDescription = result
        End With

        Exit Function
Err_:
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("UnexpectedError.BuildDescription", details)
    End Function

    Public Sub RaiseUnexpectedValueError(valueName As String, value As String, sourceFunctionName As String, Optional details As String = "")
        On Error GoTo Err_

        Dim description As String
        ' A failure here jumps to Err_ and is wrapped with all four arguments in the details.
        description = BuildDescription(valueName, value, details)

        ' The handler is turned off so the error below reaches the caller as raised instead of
        ' being wrapped again.
        On Error GoTo 0
        Err.Raise(UnexpectedValueErrorNumber, sourceFunctionName, description)
        Exit Sub
Err_:
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("UnexpectedError.RaiseUnexpectedValueError", "valueName = """ & valueName & """; value = """ & value & """; sourceFunctionName = """ & sourceFunctionName & """; details = """ & details & """.")
    End Sub

End Class
