' A dialog that lists the machine's ODBC data sources from the local-machine registry subkey given
' by ApplicationParams. The constructor stores the server, database and provider filters and the
' names already in use. It then builds the columns and fills the list, and the refresh button
' fills it again the same way. For each source, the Driver value is mapped to a provider label,
' and the source is kept only if it fits the filters. GetLogonProfile reads the chosen row back
' into a LogonProfile by column position, after btnVybrat has closed the dialog with OK.
Imports Microsoft.Win32
Public Class frmVyberOdbc
    Private Const DATABASE As String = "Database"
    Private Const SERVER As String = "Server"
    Private Const SERVER_NAME As String = "ServerName"
    Private Const DESCRIPTION As String = "Description"
    Private Const DRIVER As String = "Driver"
    Private Const USER_ID As String = "UserID"
    ''' <summary>
    ''' These filter values are set once in the constructor and read on every fill of the list.
    ''' </summary>
    Dim serverName As String
    Dim dbName As String
    Dim _provider As SpojeniDb.ESupportedProviders
    Dim alreadyConnectedOdbcNames As Collections.Generic.List(Of String)
    Private newLogonProfile As LogonProfile

    Private Sub frmVyberOdbc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Uses the first row when nothing is selected. If the list is empty, the profile comes back
    ''' without these fields filled.
    ''' </summary>
    Public Function GetLogonProfile() As LogonProfile
        Dim ret As LogonProfile
        If newLogonProfile IsNot Nothing Then
            ret = newLogonProfile
        Else
            ret = New LogonProfile()
        End If

        If Me.listViewOdbcPripojeni.Items.Count > 0 Then
            Dim selectedIndex As Int32 = 0

            If Me.listViewOdbcPripojeni.SelectedItems.Count > 0 Then
                selectedIndex = Me.listViewOdbcPripojeni.SelectedItems().Item(0).Index
            End If

            With ret
                .Nazev = Me.listViewOdbcPripojeni.Items(selectedIndex).SubItems(0).Text
                .Databaze = Me.listViewOdbcPripojeni.Items(selectedIndex).SubItems(3).Text
                .Server = Me.listViewOdbcPripojeni.Items(selectedIndex).SubItems(2).Text
                ' Column 4 holds the labels produced by GetOdbcProviderName. After lowercasing,
                ' "MSSQL_ODBC" becomes "mssql_odbc" and maps to MSSQL_OLEDB. "Oracle_ODBC" becomes
                ' "oracle_odbc" and maps to Oracle_Ora_OLEDB.
                Dim provider As String = Trim(LCase(Me.listViewOdbcPripojeni.Items(selectedIndex).SubItems(4).Text))
                Select Case provider
                    Case "mssql_oledb", "mssql_odbc", "mssql"
                        .Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB
                    Case "oracle_ms_oledb", "oracle_ms_odbc", "oracle_ms"
                        .Provider = SpojeniDb.ESupportedProviders.Oracle_MS_OLEDB
                    Case "oracle_ora_oledb", "oracle_odbc", "oracle"
                        .Provider = SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
                    Case Else
                        .Provider = SpojeniDb.ESupportedProviders.Unknown
                End Select
            End With
        End If
        Return ret
    End Function


    ''' <summary>
    ''' An empty serverName or dbName turns that filter off. alreadyConnectedOdbcNames is searched
    ''' for every source that passes the other checks, so it must be a list.
    ''' </summary>
    Sub New(ByVal serverName As String, _
                            ByVal dbName As String, _
                            ByVal provider As SpojeniDb.ESupportedProviders, _
                            ByVal alreadyConnectedOdbcNames As Collections.Generic.List(Of String))

        Me.serverName = serverName
        Me.dbName = dbName
        Me._provider = provider
        Me.alreadyConnectedOdbcNames = alreadyConnectedOdbcNames

        ' Tento hovor je vyžadován návrhářem.
        InitializeComponent()

        ' The column order has to match the subitem indexes that GetLogonProfile reads: 0 is the
        ' name, 2 the server, 3 the database and 4 the provider.
        With Me.listViewOdbcPripojeni
            .View = View.Details
            .FullRowSelect = True

            'Add column headers
            Dim Column As ColumnHeader

            Column = .Columns.Add("Název")
            Column.Width = 150
            Column = .Columns.Add("Popis")
            Column.Width = 125
            Column = .Columns.Add(SERVER)
            Column.Width = 200
            Column = .Columns.Add("Databáze")
            Column.Width = 200
            Column = .Columns.Add("Provider - Poskytovatel připojení")
            Column.Width = 200
        End With

        ' The list is cleared before each fill so that sources are not added twice.
        Me.listViewOdbcPripojeni.Items.Clear()
        FillOdbcConnectionsToList()

    End Sub

    Private Sub btnAktualizoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualizoat.Click
        Me.listViewOdbcPripojeni.Items.Clear()
        FillOdbcConnectionsToList()
    End Sub

    Private Sub FillOdbcConnectionsToList()

        Using regKey As RegistryKey = Registry.LocalMachine.OpenSubKey(Starter.ApplicationParams.Instance.RegistryLocalMachineOdbcSubkey)

            For Each keyName As String In regKey.GetSubKeyNames
                ' Each subkey is one data source, and its name is shown in the Název column.
                Using regKeyOuter As RegistryKey = Registry.LocalMachine.OpenSubKey(Starter.ApplicationParams.Instance.RegistryLocalMachineOdbcSubkey & "\" & keyName)
                    Dim valueNames As String() = regKeyOuter.GetValueNames()

                    Dim odbcDriver As String = String.Empty
                    Dim databaze As String = String.Empty
                    Dim odbcServer As String = String.Empty

                    If valueNames.Contains(DRIVER) Then
                        ' GetValue returns an Object, which is converted to a String here. Drivers
                        ' that are not recognised give an empty label, and their source is dropped
                        ' further down.
                        odbcDriver = GetOdbcProviderName(regKeyOuter.GetValue(DRIVER))

                        Select Case odbcDriver
                            Case "MSSQL_ODBC"
                                ' SQL Server sources stay only when the expected provider is
                                ' MSSQL_OLEDB or Unknown. In every other case the label is
                                ' cleared, which drops the row.
                                Select Case Me._provider
                                    Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB, SpojeniDb.ESupportedProviders.Unknown
                                        If valueNames.Contains(DATABASE) And valueNames.Contains(SERVER) Then
                                            databaze = regKeyOuter.GetValue(DATABASE)
                                            odbcServer = regKeyOuter.GetValue(SERVER)
                                        End If
                                    Case Else
                                        odbcDriver = String.Empty
                                End Select
                            Case "Oracle_ODBC"
                                Select Case Me._provider
                                    Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, SpojeniDb.ESupportedProviders.Unknown

                                        ' For Oracle sources, the UserID value fills the database
                                        ' column and ServerName fills the server column.
                                        If valueNames.Contains(USER_ID) And valueNames.Contains(SERVER_NAME) Then
                                            databaze = regKeyOuter.GetValue(USER_ID)
                                            odbcServer = regKeyOuter.GetValue(SERVER_NAME)
                                        End If
                                    Case Else
                                        odbcDriver = String.Empty
                                End Select


                        End Select

                        ' All three values must be present. A SQL Server source without a Server
                        ' value keeps odbcServer empty and is skipped.
                        If (odbcDriver <> String.Empty) _
                            And (databaze <> String.Empty) _
                            And (odbcServer <> String.Empty) Then

                            ' The database matches by case-insensitive substring, while the server
                            ' must be exactly equal, including case. For example, dbName "fenix"
                            ' matches "FENIX_2020", but serverName "SRV1" does not match "srv1".
                            ' The And operators here do not short-circuit, so every operand is
                            ' evaluated.
                            If (databaze.ToLower().Contains(dbName.ToLower()) Or String.IsNullOrEmpty(dbName)) _
                                And (odbcServer.Equals(serverName) Or String.IsNullOrEmpty(serverName)) _
                                And Not Me.alreadyConnectedOdbcNames.Contains(keyName) Then

                                ' The description column is left empty.
                                Me.listViewOdbcPripojeni.Items.Add(New ListViewItem( _
                                                    {keyName, _
                                                    String.Empty, _
                                                    odbcServer, _
                                                    databaze, _
                                                    odbcDriver}))
                            End If
                        End If
                    End If

                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Looks for fragments of the driver path, ignoring case: "sqlsrv" gives SQL Server and "sqora"
    ''' gives Oracle. The SQL Server check runs first. Anything else gives an empty string.
    ''' </summary>
    Private Function GetOdbcProviderName(ByVal driverValue As String) As String
        If (driverValue.ToLower().Contains("sqlsrv") = True) Then
            Return "MSSQL_ODBC"
        ElseIf (driverValue.ToLower().Contains("sqora") = True) Then
            Return "Oracle_ODBC"
        End If
        Return String.Empty
    End Function

    Private Sub btnVybrat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVybrat.Click
        ' Only exactly one selected row closes the dialog with OK. No selection, or several
        ' selected rows, shows a message and keeps the dialog open.
        If Me.listViewOdbcPripojeni.SelectedItems.Count = 1 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        If Me.listViewOdbcPripojeni.SelectedItems.Count = 0 Then
            MessageBox.Show("Je nutné vybrat databázové přípojení z tabulky.")
            Exit Sub
        End If

        MessageBox.Show("Je nutné vybrat právě jedno databázové přípojení z tabulky.")
    End Sub
End Class
