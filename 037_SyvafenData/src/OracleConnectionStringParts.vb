Imports System.Data.OleDb

Public Class OracleConnectionStringParts
	Inherits ConnectionStringParts

	Public Overrides ReadOnly Property DisplayText() As String
		Get
			Return String.Format("[{0}].{1}", DataSource, UserId)
		End Get
	End Property

	Public Overrides Function ToConnectionStringBuilder() As OleDbConnectionStringBuilder
		Dim result As OleDbConnectionStringBuilder = MyBase.ToConnectionStringBuilder()
		result.Provider = "OraOleDB.Oracle"
		' This provider attribute makes the Oracle OLE DB provider usable from the .NET OLE DB
		' data provider.
		result.Add("OLEDB.NET", "True")

		Return result
	End Function

	Public Sub New()
		MyBase.New(SupportedDatabases.Oracle)
	End Sub
End Class
