' Runs the given command and then the dialect's SelectIdentity query while holding a transaction
' requirement from the database's counter. Commit is called only after the identity value has been
' read and converted to Integer; a null identity gives 0.
Imports System.Data.OleDb

Public Class OracleSelectIdentityBatch
	Implements ISelectIdentityBatch

	Public Function ExecuteNonQueryThenSelectIdentity(ByVal db As Database, ByVal command As OleDbCommand) As Integer Implements ISelectIdentityBatch.ExecuteNonQueryThenSelectIdentity
		Using requirement As TransactionRequirement = db.Transaction.RequireTransaction()
			db.ExecuteNonQuery(command)

			Dim cmd As OleDbCommand = db.CreateCommand()
			cmd.CommandText = db.SqlDialect.SelectIdentity
			Dim result As Integer = db.ExecuteScalarValue(cmd).ToInt32()

			requirement.Commit()
            Return result
		End Using
	End Function
End Class
