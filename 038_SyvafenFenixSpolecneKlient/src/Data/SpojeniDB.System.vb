' Keeps the application's single shared Database and user in shared fields. Both Connect overloads
' disconnect first, obtain connection info and pass it to validateAndUseConnection. That method
' creates the Database, hands ConnectionKeeper the same connection string and builds the user. A
' failed validation disconnects and throws.
Namespace Data
	Public Class Connector
		Public Shared ReadOnly Property Database() As Database
			Get
				' Reading the database before a successful Connect throws rather than returning
				' Nothing.
				If Not IsConnected Then Throw New InvalidOperationException(Constants.DataConnectorNotConnectedExceptionMessage)
				Return _database
			End Get
		End Property
        Public Shared ReadOnly Property IsConnected() As Boolean
            Get
                Return (_database IsNot Nothing)
            End Get
        End Property
        <CLSCompliant(False)> _
        Public Shared ReadOnly Property User() As UzivatelFenix
            Get
                Return _user
            End Get
        End Property

		Public Shared Sub Disconnect()
			If IsConnected Then _database.Dispose()
			_database = Nothing
			_user = Nothing
			ConnectionKeeper.Reset()
		End Sub
		Public Shared Sub Connect()
			Disconnect()

			Dim Spojeni As New SpojeniDb
			Dim connectionInfo As SpojeniDb.ConnectionInfo = Spojeni.PripojitQuietlyOrWithDialog()

			' A cancelled dialog yields Nothing, so Connect returns quietly and the connector
			' stays disconnected.
			If Not connectionDialogWasNotCancelled(connectionInfo) Then Return
			validateAndUseConnection(connectionInfo)
		End Sub
		Private Shared Function connectionDialogWasNotCancelled(ByVal connectionInfo As SpojeniDb.ConnectionInfo) As Boolean
			Return (connectionInfo IsNot Nothing)
		End Function

		<CLSCompliant(False)> _
		 Public Shared Sub Connect(ByVal givenTargetAndCredentials As SpojeniDb.ConnectionInfo)
			Disconnect()

			Dim Spojeni As New SpojeniDb
			With givenTargetAndCredentials
				' If the given credentials fail, the quiet-or-dialog connect is tried and its result kept.
				If Not Spojeni.TryPripojit(givenTargetAndCredentials) Then
					Connect()
					Return
				End If

				validateAndUseConnection(givenTargetAndCredentials)
			End With
		End Sub

		Private Shared Sub validateAndUseConnection(ByVal connectionInfo As SpojeniDb.ConnectionInfo)
			If (connectionInfo Is Nothing) Then failConnection()

			If (Not connectionInfo.IsAuthenticated()) Then failConnection()

			_database = New Database(connectionInfo)

			With connectionInfo
				' ConnectionKeeper is reset and then offered this connection's string and
				' provider; DbVal's query helpers open their own connections from
				' ConnectionKeeper.ConnString.
				ConnectionKeeper.Reset()
				ConnectionKeeper.SetConnStringIfEmpty(.BuildConnectionString(), .Provider)
				_user = New UzivatelFenix(.FxUzivatel, "")
			End With
		End Sub
		Private Shared Sub failConnection()
			' Shared state is cleared before throwing, so IsConnected is False after a failure.
			Disconnect()
			Throw New InvalidOperationException("Připojení k databázi selhalo")
		End Sub

        Private Sub New()
        End Sub
		Private Shared _database As Database
		Private Shared _user As UzivatelFenix
	End Class
End Namespace
