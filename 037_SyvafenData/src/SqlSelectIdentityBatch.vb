''' <summary>
''' Appends the dialect's identity select to the command text after a space, runs both as one batch,
''' and returns the scalar as an Int32.
''' </summary>
Public Class SqlSelectIdentityBatch
    Implements ISelectIdentityBatch

    Public Function ExecuteNonQueryThenSelectIdentity(db As Database, command As OleDb.OleDbCommand) As Integer Implements ISelectIdentityBatch.ExecuteNonQueryThenSelectIdentity
        With command
            .CommandText &= " " & db.SqlDialect.SelectIdentity
            Return db.ExecuteScalarValue(command).ToInt32
        End With
    End Function
End Class
