''' <summary>
''' Captures the current Err state into an ErrData when constructed, so New UnexpectedError inside a
''' handler already holds the error being handled. SaveCurrentError captures it again, and both
''' raise methods rethrow an ErrData through RaiseAsInternalError with the source function name and
''' details.
''' </summary>
Friend Class UnexpectedError

    Private Const className As String = "UnexpectedError"

    Private mSavedError As ErrData
    Public ReadOnly Property SavedError() As ErrData
        Get
            SavedError = mSavedError
        End Get
    End Property

    Public Sub SaveCurrentError()
        mSavedError = New ErrData
        mSavedError.FillWithCurrentErr()
    End Sub

    Public Sub RaiseSavedErrorAsUnexpected(sourceFunctionName As String, Optional details As String = "")
        raise(mSavedError, sourceFunctionName, details)
    End Sub

    Public Sub RaiseCurrentErrorAsUnexpected(sourceFunctionName As String, Optional details As String = "")
        Dim currentErr As ErrData
        currentErr = New ErrData
        currentErr.FillWithCurrentErr()
        raise(currentErr, sourceFunctionName, details)
    End Sub

    Private Sub raise(sourceErr As ErrData, sourceFunctionName As String, Optional details As String = "")
        Call sourceErr.RaiseAsInternalError(sourceFunctionName, details)
    End Sub

    Public Sub New()
        Call SaveCurrentError()
    End Sub

End Class
