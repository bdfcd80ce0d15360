' Describes a MySQL connection through the MSDASQL provider, naming the ODBC driver in Extended
' Properties. DisplayText is the bracketed data source and the user, e.g. [dbhost].app.
Imports System.Data.OleDb

Public Class MySqlConnectionStringParts
	Inherits ConnectionStringParts

	Public Overrides ReadOnly Property DisplayText() As String
		Get
			Return String.Format("[{0}].{1}", DataSource, UserId)
		End Get
	End Property

	Public Overrides Function ToConnectionStringBuilder() As OleDbConnectionStringBuilder
		Dim result As OleDbConnectionStringBuilder = MyBase.ToConnectionStringBuilder()
		result.Provider = "MSDASQL"
		result.Add("Extended Properties", "Driver=MySQL ODBC 5.1 Driver")

		Return result
	End Function

	Public Sub New()
		MyBase.New(SupportedDatabases.MySql)
	End Sub
End Class
