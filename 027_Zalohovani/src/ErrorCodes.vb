''' <summary>
''' Defines error numbers as consecutive offsets from one private base; StringRoutines and
''' UnexpectedValueError pass some of them to Err.Raise.
''' </summary>
Module ErrorCodes

    Private Const base_ As Integer = -2147220992 + &H0

    Public Const UnexpectedErrorNumber As Integer = base_ + 1
    Public Const UnexpectedValueErrorNumber As Integer = base_ + 2

    Public Const OdbcApiErrorNumber As Integer = base_ + 3
    Public Const TransactionErrorNumber As Integer = base_ + 4
    Public Const InvalidOperationErrorNumber As Integer = base_ + 5

End Module
