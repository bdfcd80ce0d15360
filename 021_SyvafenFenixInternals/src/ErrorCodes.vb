' Defines the application's custom error numbers as consecutive offsets one through five above
' vbObjectError plus 512.
Option Strict On
Option Explicit On

Public Module ErrorCodes
    Private Const base = vbObjectError + 512

    Public Const UnexpectedErrorNumber = base + 1
    Public Const UnexpectedValueErrorNumber = 2 + base
    Public Const OdbcApiErrorNumber = 3 + base
    Public Const TransactionErrorNumber = 4 + base
    Public Const InvalidOperationErrorNumber = 5 + base

End Module
