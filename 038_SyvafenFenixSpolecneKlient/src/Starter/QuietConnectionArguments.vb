Namespace Starter
    ''' <summary>
    ''' Data-objekt pro přihlášení do FENIXu
    ''' </summary>
    Public Class QuietConnectionArguments
        Private Const _domainSeparatorInIdentityName As String = "\"
        ''' <summary>
        ''' Separates the fields of the session string. A value that itself contains ";" would shift
        ''' every later field when Parse splits the string.
        ''' </summary>
        Private Const _valuesDelimiter As String = ";"

        Public Property OdbcDataSource() As String
            Get
                Return _odbcDataSource
            End Get
            Set(Value As String)
                _odbcDataSource = Value
            End Set
        End Property

        Public Property UserName() As String
            Get
                Return _userName
            End Get
            Set(Value As String)
                _userName = Value
            End Set
        End Property

        Public Property UserPassword() As String
            Get
                Return _userPassword
            End Get
            Set(Value As String)
                _userPassword = Value
            End Set
        End Property

        Public Property DatabaseLogin() As String
            Get
                Return _databaseLogin
            End Get
            Set(Value As String)
                _databaseLogin = Value
            End Set
        End Property

        Public Property DatabaseLoginPassword() As String
            Get
                Return _databaseLoginPassword
            End Get
            Set(Value As String)
                _databaseLoginPassword = Value
            End Set
        End Property

        Private _odbcDataSource As String
        Private _userName As String
        Private _userPassword As String
        Private _databaseLogin As String
        Private _databaseLoginPassword As String

        ''' <summary>
        ''' Kontrola, že atributy připojení jsou prázdné.
        ''' </summary>
        ''' <returns>True, jestliže výše uvedené vlastnosti jsou prázdné.</returns>
        ''' <remarks>v podstatě je výsledek potřeba, aby se zjistilo, jestli byly přihlašovací parametry převzaty ze SW Vault Serveru,
        ''' i když uživatel zvolil Storno </remarks>
        Public Function IsEmpty() As Boolean
            ' Uses non-short-circuit And, so the result is True only when all five values are null
            ' or empty, as they are right after the constructor.
            Return String.IsNullOrEmpty(_odbcDataSource) And String.IsNullOrEmpty(_databaseLogin) And String.IsNullOrEmpty(_databaseLoginPassword) And String.IsNullOrEmpty(_userName) And String.IsNullOrEmpty(_userPassword)
        End Function

        ''' <summary>
        ''' Serialises the fields in a fixed order: data source, database login, database password,
        ''' user name, user password. This is the order Parse reads them back. A fresh instance
        ''' yields ";;;;".
        ''' </summary>
        Public Function BuildSessionData() As String
            Dim result As New Text.StringBuilder()
            result.Append(_odbcDataSource)
            result.Append(_valuesDelimiter)
            result.Append(_databaseLogin)
            result.Append(_valuesDelimiter)
            result.Append(_databaseLoginPassword)
            result.Append(_valuesDelimiter)
            result.Append(_userName)
            result.Append(_valuesDelimiter)
            result.Append(_userPassword)
            Return result.ToString()
        End Function

        Public Sub Parse(ByVal sessionData As String)
            ' Blank input leaves every field untouched. Otherwise at least four parts are required
            ' (UBound of 3 or more), a fifth part sets the password, and any further parts are
            ' ignored. For example, "DSN1;sa;pw;jan" gives UBound 3, so the password keeps its
            ' previous value.
            If Routines.StringRoutines.IsNotBlank(sessionData) Then
                Dim sessionArray() As String = Split(sessionData, _valuesDelimiter)
                If UBound(sessionArray) < 3 Then
                    Throw New ArgumentException(Constants.QuietConnectionArgumentsArgumentExceptionMessage, "sessionData")
                End If
                _odbcDataSource = sessionArray(0)
                _databaseLogin = sessionArray(1)
                _databaseLoginPassword = sessionArray(2)
                _userName = sessionArray(3)
                If UBound(sessionArray) > 3 Then
                    _userPassword = sessionArray(4)
                End If
                ' Whenever the password ends up blank, the user name is passed through
                ' MakeUserNameFormCurrentDomain. This also happens with five parts and an empty
                ' fifth part, as in "DSN1;sa;pw;jan;".
                If Routines.StringRoutines.IsBlank(_userPassword) Then
                    _userName = Routines.WindowsIdentityRoutines.MakeUserNameFormCurrentDomain(_userName)
                End If
            End If
        End Sub

        Public Sub ParseCurrentSessionData()
            Parse(ReadCurrentSessionData())
        End Sub

        ''' <summary>
        ''' Returns an empty string when the command line names no session file. Parse treats that
        ''' as a no-op, so ParseCurrentSessionData then leaves the instance unchanged.
        ''' </summary>
        Public Shared Function ReadCurrentSessionData() As String
            Dim commandLine As New CommandLine()
            commandLine.ParseCurrentProcessArguments()
            If commandLine.HasSessionFile Then
                Dim sessionStart As New SessionStartProperties()
                sessionStart.OpenSession(commandLine.SessionFileName)
                Return sessionStart.ReadData()
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' Existuje přihlašovací session FENIXu?
        ''' </summary>
        ''' <returns>True, pokud existuje přihlašovací soubor session.</returns>
        Public Shared Function SessionExists() As Boolean
            ' Without a session file the result stays False. With one, OpenSession is called first
            ' in every case.
            Dim retValue As Boolean = False
            Dim commandLine As New CommandLine()
            commandLine.ParseCurrentProcessArguments()
            If commandLine.HasSessionFile Then
                Dim sessionStart As New SessionStartProperties()
                sessionStart.OpenSession(commandLine.SessionFileName)
                ' For a name starting with "¤", the result depends only on the name's length (more
                ' than two characters gives True) and no data is read. Any other name gives True
                ' only when ReadData returns non-empty text.
                If Left(commandLine.SessionFileName, 1) = "¤" Then
                    If Len(commandLine.SessionFileName) > 2 Then
                        retValue = True
                    Else 'soubor je nevalidní      
                        retValue = False
                    End If
                Else
                    retValue = Not String.IsNullOrEmpty(sessionStart.ReadData())
                End If
            Else
                ' nejsou data sessionu
            End If
            Return retValue
        End Function

        Friend Shared Sub CloseVaultClientSession()
            Dim commandLine As New CommandLine()
            commandLine.ParseCurrentProcessArguments()
            ' Acts only when the command line marks the session as relayed by the vault server. It
            ' then opens that session file and closes the session.
            If commandLine.sessionRelayByVaultServer Then
                Dim sessionStart As New SessionStartProperties()
                sessionStart.OpenSession(commandLine.SessionFileName)
                sessionStart.CloseSession()
            End If
        End Sub

        Public Sub New()
            ' The fields start as empty strings rather than Nothing, so IsEmpty is True and
            ' BuildSessionData produces only delimiters until values are set.
            _odbcDataSource = String.Empty
            _userName = String.Empty
            _userPassword = String.Empty
            _databaseLogin = String.Empty
            _databaseLoginPassword = String.Empty
        End Sub

    End Class
End Namespace
