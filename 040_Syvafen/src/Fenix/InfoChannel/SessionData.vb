' Parses a session string into connection and login parts. The constructor picks one of three
' formats by prefix. The first two are an ODBC DSN connection string or a provider connection
' string, each optionally followed by a "|"-separated user login and user password. The third,
' used when neither prefix matches, is a ";"-separated list of DSN, database login, database
' password, user login and user password. For the first two formats, ParseNetConnString then fills
' the provider, server, database and database credentials from key=value pairs. GetConnectionInfo
' and GetInfoConnectorSessionText build their results from these fields.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb

Namespace Fenix.InfoChannel

    Friend Class SessionData
        Private _SessionDataString As String
        Private _OdbcDSN As String
        Private _DbLogin As String
        Private _DbPassword As String
        Private _UserLogin As String
        Private _UserPassword As String
        Private _DsnConnString As String
        Private _NetConnString As String
        Private _Server As String
        Private _Database As String
        Private _Provider As ESupportedProviders

        Private Const _innerDelimiter As String = ";"
        Private Const _outerDelimiter As String = "|"
        Private Const _keyValueDelimiter As String = "="

        Friend Sub New(ByVal SessionDataString As String)
            _SessionDataString = SessionDataString

            Dim SessionDataKind As String = Trim(LCase(SessionDataString))
            ' Only the prefix test uses the trimmed, lowercased copy. The Separate methods split
            ' the original string, so its case and spacing are kept.
            If Left(SessionDataKind, 9) = "odbc;dsn=" Then
                SeparateDsnConnString()
                ParseNetConnString()
            ElseIf Left(SessionDataKind, 9) = "provider=" Then
                SeparateNetConnString()
                ParseNetConnString()
            Else
                SeparateOdbcDsn()
            End If
        End Sub

        ''' <summary>
        ''' For example, "ODBC;DSN=d1;UID=a|u1|p1" gives the DSN string "ODBC;DSN=d1;UID=a", user
        ''' login u1 and user password p1. The derived provider string is what ParseNetConnString
        ''' reads afterwards.
        ''' </summary>
        Private Sub SeparateDsnConnString()
            Dim connParts() As String = Split(_SessionDataString, _outerDelimiter)
            _DsnConnString = connParts(0)

            _NetConnString = GetNetConstrFromDsnConnect(_DsnConnString)
            ' Parts beyond the third are ignored. Missing parts leave their fields as Nothing.
            If connParts.Length > 1 Then _UserLogin = connParts(1)
            If connParts.Length > 2 Then _UserPassword = connParts(2)
        End Sub

        Private Sub SeparateNetConnString()
            Dim connParts() As String = Split(_SessionDataString, _outerDelimiter)
            _NetConnString = connParts(0)

            If connParts.Length > 1 Then _UserLogin = connParts(1)
            If connParts.Length > 2 Then _UserPassword = connParts(2)
        End Sub

        ''' <summary>
        ''' For example, "d1;dbu;dbp;u1;up" fills all five fields in order. With fewer parts, the
        ''' trailing fields stay Nothing, and a ";" inside a value shifts every later field.
        ''' </summary>
        Private Sub SeparateOdbcDsn()
            Dim connParts() As String = Split(_SessionDataString, _innerDelimiter)
            _OdbcDSN = connParts(0)
            If connParts.Length > 1 Then _DbLogin = connParts(1)
            If connParts.Length > 2 Then _DbPassword = connParts(2)
            If connParts.Length > 3 Then _UserLogin = connParts(3)
            If connParts.Length > 4 Then _UserPassword = connParts(4)
        End Sub

        Private Sub ParseNetConnString()
            Dim constrParts() As String = Split(_NetConnString, _innerDelimiter)
            For idx As Integer = 0 To constrParts.Length - 1
                ' Splitting on ";" cuts any value containing that character; only the first "="
                ' separates key from value. An empty segment from a trailing ";" matches no case and
                ' is skipped.
                Dim constrPart() As String = Split(constrParts(idx), _keyValueDelimiter, 2)
                Select Case Trim(LCase(constrPart(0)))
                    ' Any provider value other than OraOLEDB.Oracle, matched without regard to
                    ' case or spaces, is treated as MSSQL.
                    Case "provider" : If Trim(LCase(constrPart(1))) = "oraoledb.oracle" Then
                            _Provider = ESupportedProviders.Oracle_Ora_OLEDB
                        Else
                            _Provider = ESupportedProviders.MSSQL_OLEDB
                        End If
                    Case "data source" : _Server = constrPart(1)
                    Case "initial catalog" : _Database = constrPart(1)
                    Case "user id" : _DbLogin = constrPart(1)
                        ' For Oracle, the database is taken from the user id. This works only if
                        ' the provider key comes before user id in the string. A later initial
                        ' catalog key would overwrite it.
                        If _Provider = ESupportedProviders.Oracle_Ora_OLEDB Then _Database = constrPart(1)
                    Case "password" : _DbPassword = constrPart(1)
                End Select
            Next
        End Sub

        ''' <summary>
        ''' In the DSN-only format _NetConnString is never set, and VB compares Nothing as equal to
        ''' "", so that format returns Nothing.
        ''' </summary>
        Friend Function GetConnectionInfo() As SpojeniDb.ConnectionInfo
            If _NetConnString = "" Then
                Return Nothing
            Else
                Return New SpojeniDb.ConnectionInfo With {.Provider = _Provider, .Server = _Server, .Database = _Database,
                                                          .DbLogin = _DbLogin, .DbLoginPWD = _DbPassword,
                                                          .FxUzivatel = _UserLogin, .FxUzivPWD = _UserPassword}
            End If
        End Function

        ''' <summary>
        ''' Gives "Syvafen.Fenix.InfoConnector|ORA or SQL|server|database|dblogin|userlogin|" with a
        ''' trailing "|", and leaves both passwords out.
        ''' </summary>
        Friend Function GetInfoConnectorSessionText() As String
            ' For example, Oracle with server s, user id d and user login u1 gives the prefix
            ' followed by "|ORA|s|d|d|u1|". Unset fields add empty segments, because the &
            ' operator treats Nothing as "".
            Dim InfoConnectorSessionText As String = "Syvafen.Fenix.InfoConnector" & _outerDelimiter

            If _Provider = ESupportedProviders.Oracle_Ora_OLEDB Then
                InfoConnectorSessionText = InfoConnectorSessionText & "ORA"
            Else
                InfoConnectorSessionText = InfoConnectorSessionText & "SQL"
            End If

            InfoConnectorSessionText = InfoConnectorSessionText & _outerDelimiter &
                                       _Server & _outerDelimiter &
                                       _Database & _outerDelimiter &
                                       _DbLogin & _outerDelimiter &
                                       _UserLogin & _outerDelimiter

            Return InfoConnectorSessionText
        End Function

        ''' <summary>
        ''' This is set only by the DSN-only format and is Nothing for the other two formats.
        ''' </summary>
        Friend ReadOnly Property OdbcDSN As String
            Get
                Return _OdbcDSN
            End Get
        End Property

        Friend ReadOnly Property DbLogin As String
            Get
                Return _DbLogin
            End Get
        End Property

        Friend ReadOnly Property DbPassword As String
            Get
                Return _DbPassword
            End Get
        End Property

        Friend ReadOnly Property UserLogin As String
            Get
                Return _UserLogin
            End Get
        End Property

        Friend ReadOnly Property UserPassword As String
            Get
                Return _UserPassword
            End Get
        End Property

        ''' <summary>
        ''' This is set only when the string starts with the ODBC DSN prefix.
        ''' </summary>
        Friend ReadOnly Property DsnConnString As String
            Get
                Return _DsnConnString
            End Get
        End Property

        ''' <summary>
        ''' This is derived from the DSN string in the ODBC format and taken directly in the
        ''' provider format.
        ''' </summary>
        Friend ReadOnly Property NetConnString As String
            Get
                Return _NetConnString
            End Get
        End Property

        ''' <summary>
        ''' Server and Database are filled only by ParseNetConnString, so they stay Nothing in the
        ''' DSN-only format.
        ''' </summary>
        Friend ReadOnly Property Server As String
            Get
                Return _Server
            End Get
        End Property

        Friend ReadOnly Property Database As String
            Get
                Return _Database
            End Get
        End Property

        Friend ReadOnly Property Provider As ESupportedProviders
            Get
                Return _Provider
            End Get
        End Property

    End Class


End Namespace
