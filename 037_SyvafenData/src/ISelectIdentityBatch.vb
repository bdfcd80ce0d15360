' Defines a contract for running a command and returning the identity value it generated.
Imports System.Data.OleDb

Public Interface ISelectIdentityBatch
    Function ExecuteNonQueryThenSelectIdentity(db As Database, command As OleDbCommand) As Integer
End Interface
