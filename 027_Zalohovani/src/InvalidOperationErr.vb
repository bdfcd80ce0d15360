Imports Syvafen.Fenix.Internals

Friend Class InvalidOperationErr
  ' trida slouzi pro zpracovani chyb chodnout za invalidni operaci. etp. pri zavolani funkce require v kontraktech

  'definice konstant aktualniho modulu a tridy pro logovani zprav do logu
  Private Const className As String = "InvalidOperationErr"

  Public Sub RaiseError(ByVal errorDescription As String, ByVal sourceFunctionName As String, Optional ByVal errorDetails As String = "")
    ' A failure in the argument checks or in building the text jumps to PushError and is re-raised
    ' as an internal error of this routine.
    On Error GoTo PushError

    Dim argError As New ArgumentError
    With argError
      .StringArgumentMustNotBeBlank(errorDescription, "errorDescription", "InvalidOperationErr.RaiseError")
      .StringArgumentMustNotBeBlank(sourceFunctionName, "sourceFunctionName", "InvalidOperationErr.RaiseError")
    End With

    Dim description As String
    description = BuildDescription(errorDescription, errorDetails)

    Dim source As String
    Dim errRoutines As New ErrorRoutines
    source = CStr(errRoutines.BuildErrorSourceText(My.Application.Info.AssemblyName, sourceFunctionName))

    ' The handler is switched off first, so the error raised next reaches the caller instead of
    ' PushError.
    On Error GoTo 0
    ' Code InvalidOperationErrorNumber identifies this error. Err.Raise leaves the routine, so PushError
    ' is reached only by an earlier failure.
    Err.Raise(InvalidOperationErrorNumber, source, description)

PushError:
    Dim errInfo As New ErrData
    errInfo.FillWithCurrentErr()
    errInfo.RaiseAsInternalError("InvalidOperationErr.RaiseError", "")
  End Sub

  Public Function BuildDescription(ByVal errorDescription As String, Optional ByVal errorDetails As String = "") As String
    On Error GoTo PushError

    Dim description As String
    description = errorDescription

    Dim errRoutines As New ErrorRoutines
    description = errRoutines.AppendDetailsIfTheyAreNotBlank(description, errorDetails)

    Return description

' Reached only on error, because Return exits before this point.
PushError:
    Dim unexpErr As New UnexpectedError
    unexpErr.RaiseCurrentErrorAsUnexpected("InvalidOperationErr.BuildDescription", "")
  End Function
End Class
