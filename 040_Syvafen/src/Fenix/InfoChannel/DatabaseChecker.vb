' Makes sure the InfoChannel tables, their indexes and the width of their category_ref columns
' exist on either Oracle or a database that uses the sysobjects/syscolumns catalogs.
' CorrectDbStructures first decides the dialect and stores its SQL type names in the shared
' fields. It then checks each table with DbTableExists and, for each missing one, runs its CREATE
' TABLE and index templates through ExecuteScript. ExecuteScript uses ClearScriptText to swap the
' "# TYPE #" placeholders for those stored type names, so the fields must be set before any script
' runs. Every helper opens its own connection, and each one logs and swallows its errors.
Imports System.Data.OleDb

Namespace Fenix.InfoChannel
   Friend Class DatabaseChecker

#Region "Kontrola DB struktur"
      ''' <summary>
      ''' Dialect type names that ClearScriptText puts into the templates; only CorrectDbStructures
      ''' sets them, and as shared fields they keep the dialect of the most recent call.
      ''' </summary>
      Private Shared DbDateTime As String
      Private Shared DbSmallInt As String
      Private Shared DbInteger As String
      Private Shared DbLongText As String
      Private Shared DbClusteredIndex As String

      ''' <summary>
      ''' Private constructor so the class cannot be instantiated; every member is Shared.
      ''' </summary>
      Private Sub New()
      End Sub

      ''' <summary>
      ''' metoda kontroluje existenci tabulek/dat nezbytnych pro korektni fungovani Infokanalu
      ''' </summary>
      Friend Overloads Shared Sub CorrectDbStructures(ByVal ConnString As String)
         ' Oracle is chosen from the global provider setting when it has a value, and from the
         ' connection string's Provider otherwise.
         Dim JeOracle As Boolean = False

         Dim Provider As String = Trim(Syvafen.Fenix.SpolecneKlient.SauUzivNastaveni.GetGlobal(ConnString, DefaultSettings.KEY_PROVIDER, ""))
         If Provider = "" Then
            ' Lowercased substring match, so any Provider value containing "oracle" in any letter
            ' case selects Oracle.
            Provider = LCase(Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetParsedValue(ConnString, "Provider"))
            If InStr(Provider, "oracle") <> 0 Then JeOracle = True
         ElseIf LCase(Provider) = "oracle" Then
            JeOracle = True
         End If

         If JeOracle Then
            DbDateTime = "TIMESTAMP"
            DbSmallInt = "NUMBER(5,0)"
            DbInteger = "NUMBER(10,0)"
            DbLongText = "CLOB"
            ' A blank instead of CLUSTERED, so "CREATE UNIQUE # CLUSTERED # INDEX" becomes "CREATE
            ' UNIQUE   INDEX", and ClearScriptText then collapses the spaces.
            DbClusteredIndex = " "
         Else
            DbDateTime = "DATETIME"
            DbSmallInt = "SMALLINT"
            DbInteger = "INTEGER"
            DbLongText = "TEXT"
            DbClusteredIndex = "CLUSTERED"
         End If

         ' A table is created only when it is missing, and its indexes are created only together
         ' with it. ExecuteScript swallows failures, so the index script still runs after a failed
         ' CREATE TABLE. If the existence check itself fails, it returns False and creation is
         ' attempted.
         If Not DbTableExists(ConnString, JeOracle, "fic_channel") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_IX1)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_channel_item") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM_IX1)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_channel_item_category") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM_CATEGORY)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM_CATEGORY_IX1)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_channel_item_user") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM_USER)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM_USER_IX1)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CHANNEL_ITEM_USER_IX2)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_category") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CATEGORY)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CATEGORY_IX1)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CATEGORY_IX2)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_category_user") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CATEGORY_USER)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_CATEGORY_USER_IX1)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_settings") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_SETTINGS)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_SETTINGS_IX1)
         End If
         If Not DbTableExists(ConnString, JeOracle, "fic_user_settings") Then
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_USER_SETTINGS)
            ExecuteScript(ConnString, DatabaseChecker.TBL_FIC_USER_SETTINGS_IX1)
         End If
         ' Widens category_ref to 50 where it is shorter. A length of 0 means the lookup failed or
         ' found no column, and it is skipped. For example, a length of 30 leads to an ALTER to
         ' VARCHAR(50), while 50 or 80 are left unchanged.
         Dim length As Integer = 0
         length = GetDbColumnVarcharLength(ConnString, JeOracle, "fic_category", "category_ref")
         If length < 50 And length <> 0 Then AlterDbColumnVarcharLength(ConnString, JeOracle, "fic_category", "category_ref", 50)
         length = GetDbColumnVarcharLength(ConnString, JeOracle, "fic_category_user", "category_ref")
         If length < 50 And length <> 0 Then AlterDbColumnVarcharLength(ConnString, JeOracle, "fic_category_user", "category_ref", 50)
         length = GetDbColumnVarcharLength(ConnString, JeOracle, "fic_channel_item_category", "category_ref")
         If length < 50 And length <> 0 Then AlterDbColumnVarcharLength(ConnString, JeOracle, "fic_channel_item_category", "category_ref", 50)
      End Sub


      ''' <summary>
      ''' Template for the channel table. The "# NAME #" markers and the vbCrLf line breaks of this
      ''' multi-line literal are replaced by ClearScriptText before execution.
      ''' </summary>
      Private Shared ReadOnly Property TBL_FIC_CHANNEL As String
         Get
            Return "CREATE TABLE fic_channel(
                       title                VARCHAR(255),
                       link                 VARCHAR(500)         NOT NULL,
                       html_text            # LONGTEXT #,
                       pub_date             # DATETIME #         NOT NULL,
                       last_build_date      # DATETIME #         NOT NULL,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      ''' <summary>
      ''' Unique index on fic_id, so a single channel row exists per id; it is clustered only on the
      ''' non-Oracle dialect.
      ''' </summary>
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_IX1 As String
         Get
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_channel ON fic_channel (fic_id ASC)"
         End Get
      End Property

      ''' <summary>
      ''' Template for channel items; the NOT NULL guid together with fic_id forms the unique key
      ''' created by the next index.
      ''' </summary>
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM As String
         Get
            Return "CREATE TABLE fic_channel_item(
                       title                VARCHAR(255),
                       link                 VARCHAR(500),
                       guid                 VARCHAR(50)          NOT NULL,
                       html_text            # LONGTEXT #,
                       pub_date             # DATETIME #         NOT NULL,
                       valid_from           # DATETIME #,
                       valid_to             # DATETIME #,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM_IX1 As String
         Get
            ' One item per guid within each fic_id.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_channel_item ON fic_channel_item (fic_id, guid ASC)"
         End Get
      End Property

      ''' <summary>
      ''' Link table between items (guid) and categories (category_ref); category_ref here is one of
      ''' the three columns later widened to 50.
      ''' </summary>
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM_CATEGORY As String
         Get
            Return "CREATE TABLE fic_channel_item_category(
                       guid                 VARCHAR(50)          NOT NULL,                       
                       category_ref         VARCHAR(50)          NOT NULL,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM_CATEGORY_IX1 As String
         Get
            ' A given item, category and fic_id combination can appear only once.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_channel_item_category ON fic_channel_item_category (guid, category_ref, fic_id ASC)"
         End Get
      End Property

      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM_USER As String
         Get
            ' Per-user item state; user_login is fixed-width CHAR(20), so shorter logins are
            ' stored space-padded by the database.
            Return "CREATE TABLE fic_channel_item_user(
                       opened               # SMALLINT #         NOT NULL,
                       flag                 # INTEGER #,
                       guid                 VARCHAR(50)          NOT NULL,
                       user_login           CHAR(20)             NOT NULL,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM_USER_IX1 As String
         Get
            ' At most one state row per item, user and fic_id.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_channel_item_user ON fic_channel_item_user (guid, user_login, fic_id ASC)"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CHANNEL_ITEM_USER_IX2 As String
         Get
            ' Non-unique index that supports lookups by the opened flag.
            Return "CREATE INDEX ix_fic_channel_item_user_opnd ON fic_channel_item_user (opened ASC)"
         End Get
      End Property

      Private Shared ReadOnly Property TBL_FIC_CATEGORY As String
         Get
            ' Category list per fic_id; category_ref is also checked for a width of at least 50
            ' after creation.
            Return "CREATE TABLE fic_category(
                       category_name        VARCHAR(50)          NOT NULL,
                       category_ref         VARCHAR(50)          NOT NULL,
                       configurable         # SMALLINT #         NOT NULL,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CATEGORY_IX1 As String
         Get
            ' category_ref is unique within a fic_id, which is the key the other category tables
            ' refer to by value.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_category ON fic_category (fic_id, category_ref ASC)"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CATEGORY_IX2 As String
         Get
            ' Non-unique index for filtering categories by fic_id and configurable.
            Return "CREATE INDEX ix_fic_category_configurable ON fic_category (fic_id, configurable ASC)"
         End Get
      End Property

      Private Shared ReadOnly Property TBL_FIC_CATEGORY_USER As String
         Get
            ' Per-user category choices keyed by fic_id, user_login and category_ref.
            Return "CREATE TABLE fic_category_user(
                       category_ref         VARCHAR(50)          NOT NULL,
                       omit_watch           # SMALLINT #         NOT NULL,
                       user_login           CHAR(20)             NOT NULL,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_CATEGORY_USER_IX1 As String
         Get
            ' One row per fic_id, user and category.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_category_user ON fic_category_user (fic_id, user_login, category_ref ASC)"
         End Get
      End Property


      Private Shared ReadOnly Property TBL_FIC_SETTINGS As String
         Get
            ' Source and refresh settings per fic_id; last_check and last_update may be null.
            Return "CREATE TABLE fic_settings(
                       uri                  VARCHAR(500)         NOT NULL,
                       file_name            VARCHAR(30)          NOT NULL,
                       periodicity          # SMALLINT #         NOT NULL,
                       last_check           # DATETIME #,
                       last_update          # DATETIME #,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_SETTINGS_IX1 As String
         Get
            ' Only one settings row per fic_id.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_settings ON fic_settings (fic_id ASC)"
         End Get
      End Property

      Private Shared ReadOnly Property TBL_FIC_USER_SETTINGS As String
         Get
            ' Per-user settings per fic_id; both numeric settings are NOT NULL, while txt_setting
            ' may be null.
            Return "CREATE TABLE fic_user_settings(
                       activated            # SMALLINT #         NOT NULL,
                       watch                # SMALLINT #         NOT NULL,
                       num_setting_1        # INTEGER #          NOT NULL,
                       num_setting_2        # INTEGER #          NOT NULL,
                       txt_setting          VARCHAR(50),
                       user_login           CHAR(20)             NOT NULL,
                       fic_id               # INTEGER #          NOT NULL
                   )"
         End Get
      End Property
      Private Shared ReadOnly Property TBL_FIC_USER_SETTINGS_IX1 As String
         Get
            ' One settings row per fic_id and user.
            Return "CREATE UNIQUE # CLUSTERED # INDEX pk_fic_user_settings ON fic_user_settings (fic_id, user_login ASC)"
         End Get
      End Property

      ''' <summary>
      ''' metoda rika jestli existuje konkretni tabulka z DB
      ''' </summary>
      ''' <param name="ConnString">connection string</param>
      ''' <param name="JeOracle">pokud je Orcle</param>
      ''' <param name="TableName">název tabulky</param>
      ''' <returns>Boolean</returns>
      Friend Overloads Shared Function DbTableExists(ByVal ConnString As String, ByVal JeOracle As Boolean, ByVal TableName As String) As Boolean
         ' The Oracle query lowercases the catalog name, so TableName must be passed in lowercase
         ' to match, and all_tables also counts tables from other schemas visible to the user. The
         ' non-Oracle query compares the name as given against user tables ('U'). The single ? is
         ' bound by position; the parameter name is not used for matching.
         Using Cn As New OleDbConnection(ConnString)
            Cn.Open()
            Dim Sql As String = ""
            If JeOracle Then
               Sql = "SELECT COUNT(*) FROM all_tables WHERE LOWER(table_name) = ?"
            Else
               Sql = "SELECT COUNT(*) FROM sysobjects WHERE type = 'U' AND name = ?"
            End If
            Using Cmd As New OleDbCommand(Sql, Cn)
               Cmd.Parameters.Add(New OleDbParameter("table_name", OleDbType.VarChar)).Value = TableName
               Try
                  ' Any count above zero means the table exists, which also covers several schemas
                  ' holding the same name. On an error the method returns False, which
                  ' CorrectDbStructures treats as a missing table.
                  Return (CInt(Cmd.ExecuteScalar) > 0)
               Catch ex As Exception
                  Call LogWriter.WriteErrorLog("DatabaseChecker.DbTableExists", ex.ToString)
                  Return False
               End Try
            End Using
         End Using
      End Function

      ''' <summary>
      ''' metoda rika jestli existuje konkretni sloupec dane tabulky z DB
      ''' </summary>
      ''' <param name="ConnString">connection string</param>
      ''' <param name="JeOracle">pokud je Orcle</param>
      ''' <param name="TableName">název tabulky</param>
      ''' <param name="ColumnName">název sloupce</param>
      ''' <returns>Boolean</returns>
      Friend Overloads Shared Function ColumnInDbTableExists(ByVal ConnString As String, ByVal JeOracle As Boolean, ByVal TableName As String, ByVal ColumnName As String) As Boolean
         ' Unlike DbTableExists, the Oracle branch reads user_tab_columns, so only the current
         ' schema is searched. TableName and ColumnName must be lowercase there to match.
         Using Cn As New OleDbConnection(ConnString)
            Cn.Open()
            Dim Sql As String = ""
            If JeOracle Then
               Sql = "SELECT COUNT(*) FROM user_tab_columns WHERE LOWER(table_name) = ? AND LOWER(column_name) = ?"
            Else
               Sql = "SELECT COUNT(*) FROM syscolumns WHERE id = (SELECT id FROM sysobjects WHERE type = 'U' AND name = ?) AND name = ?"
            End If
            Using Cmd As New OleDbCommand(Sql, Cn)
               ' Positional binding: the table parameter must be added before the column parameter
               ' to match the order of the ? markers.
               Cmd.Parameters.Add(New OleDbParameter("table_name", OleDbType.VarChar)).Value = TableName
               Cmd.Parameters.Add(New OleDbParameter("column_name", OleDbType.VarChar)).Value = ColumnName
               Try
                  Return (CInt(Cmd.ExecuteScalar) > 0)
               Catch ex As Exception
                  Call LogWriter.WriteErrorLog("DatabaseChecker.ColumnInDbTableExists", ex.ToString)
                  Return False
               End Try
            End Using
         End Using
      End Function

      ''' <summary>
      ''' metoda spusti script
      ''' </summary>
      ''' <param name="ConnString">connection string</param>
      ''' <param name="Script">script</param>
      Private Overloads Shared Sub ExecuteScript(ByVal ConnString As String, ByVal Script As String)
         ' Runs one DDL statement on its own connection. Errors are only logged, so
         ' CorrectDbStructures continues with the next script.
         Using Cn As New OleDbConnection(ConnString)
            Cn.Open()
            ' Placeholder substitution depends on the shared type fields that CorrectDbStructures
            ' sets beforehand.
            Script = ClearScriptText(Script)
            Using Cmd As New OleDbCommand(Script, Cn)
               Try
                  Cmd.ExecuteNonQuery()
               Catch ex As Exception
                  Call LogWriter.WriteErrorLog("DatabaseChecker.ExecuteScript", ex.ToString)
               End Try
            End Using
         End Using
      End Sub

      ''' <summary>
      ''' metoda orezava text o radky
      ''' </summary>
      ''' <param name="text">script pro orezani</param>
      ''' <returns>orezany script </returns>
      Private Shared Function ClearScriptText(ByVal text As String) As String
         ' Turns a template into one line of dialect SQL. Line breaks become spaces, each "# TYPE
         ' #" marker becomes the stored type name, and runs of spaces are reduced to single
         ' spaces.
         Dim hodnota As String
         hodnota = Replace(text, vbCrLf, Space(1))
         hodnota = Replace(hodnota, "# DATETIME #", DbDateTime)
         hodnota = Replace(hodnota, "# SMALLINT #", DbSmallInt)
         hodnota = Replace(hodnota, "# INTEGER #", DbInteger)
         hodnota = Replace(hodnota, "# LONGTEXT #", DbLongText)
         hodnota = Replace(hodnota, "# CLUSTERED #", DbClusteredIndex)
         ' Each pass replaces pairs of spaces, so a run of 5 spaces becomes 3 spaces, then 2, then
         ' 1. The loop stops once no double space remains, and it always runs at least once.
         Do
            hodnota = Replace(hodnota, Space(2), Space(1))
         Loop Until InStr(hodnota, Space(2)) = 0
         Return hodnota
      End Function

      ''' <summary>
      ''' metoda vraci velikost znaku pro konkretni sloupec (varchar) z konkretni tabulky DB
      ''' </summary>
      ''' <param name="ConnString">connection string</param>
      ''' <param name="JeOracle">pokud je Orcle</param>
      ''' <param name="TableName">název tabulky</param>
      ''' <param name="ColumnName">název sloupce</param>
      ''' <returns>Integer</returns>
      Friend Overloads Shared Function GetDbColumnVarcharLength(ByVal ConnString As String, ByVal JeOracle As Boolean, ByVal TableName As String, ByVal ColumnName As String) As Integer
         ' Oracle returns char_length, a count of characters, while the other branch returns
         ' syscolumns.length. When no row matches, for example because the table or column is
         ' missing, ExecuteScalar yields Nothing and CInt turns it into 0. Errors also return 0,
         ' which callers treat as "do not alter".
         Using Cn As New OleDbConnection(ConnString)
            Cn.Open()
            Dim Sql As String = ""
            If JeOracle Then
               Sql = "SELECT char_length FROM USER_TAB_COLUMNS WHERE LOWER(table_name) = ? AND LOWER(column_name) = ?"
            Else
               Sql = "SELECT length FROM syscolumns WHERE id = (SELECT id FROM sysobjects WHERE name = ? and type = 'U') AND name = ?"
            End If
            Using Cmd As New OleDbCommand(Sql, Cn)
               Cmd.Parameters.Add(New OleDbParameter("table_name", OleDbType.VarChar)).Value = TableName
               Cmd.Parameters.Add(New OleDbParameter("column_name", OleDbType.VarChar)).Value = ColumnName
               Try
                  Return CInt(Cmd.ExecuteScalar)
               Catch ex As Exception
                  Call LogWriter.WriteErrorLog("DatabaseChecker.GetDbColumnVarcharLength", ex.ToString)
                  Return 0
               End Try
            End Using
         End Using
      End Function

      ''' <summary>
      ''' metoda meni velikost zaku pro konkretni sloupec z konkretni tabulky DB
      ''' </summary>
      ''' <param name="ConnString">connection string</param>
      ''' <param name="JeOracle">pokud je Orcle</param>
      ''' <param name="TableName">název tabulky</param>
      ''' <param name="ColumnName">název sloupce</param>
      ''' <param name="Length">velikost sloupce</param>
      Friend Overloads Shared Sub AlterDbColumnVarcharLength(ByVal ConnString As String, ByVal JeOracle As Boolean, ByVal TableName As String, ByVal ColumnName As String, ByVal Length As Integer)
         ' Table and column names are concatenated into the DDL, so they must match the identifier
         ' pattern first. Otherwise the call is logged and nothing is executed.
         If Not IsDbIdentifier(TableName) OrElse Not IsDbIdentifier(ColumnName) Then
            Call LogWriter.WriteErrorLog("DatabaseChecker.AlterDbColumnVarcharLength", "Invalid table or column name")
            Exit Sub
         End If
         Using Cn As New OleDbConnection(ConnString)
            Cn.Open()
            Dim Sql As String = ""
            If JeOracle Then
               ' The Oracle form uses no parameters; Length is inserted as text, for example 50
               ' gives VARCHAR(50).
               Sql = "ALTER TABLE " & TableName & " MODIFY " & ColumnName & " VARCHAR(" & Length.ToString() & ")"
            Else
               ' ALTER COLUMN resets nullability, so the current setting is kept.
               Sql = "IF COLUMNPROPERTY(OBJECT_ID(?), ?, 'AllowsNull') = 0 " &
                     "ALTER TABLE " & TableName & " ALTER COLUMN " & ColumnName & " VARCHAR(" & Length.ToString() & ") NOT NULL " &
                     "ELSE ALTER TABLE " & TableName & " ALTER COLUMN " & ColumnName & " VARCHAR(" & Length.ToString() & ")"
            End If
            ' Parameters are added only for the non-Oracle statement, because only it contains ?
            ' markers, those of COLUMNPROPERTY(OBJECT_ID(?), ?). They are added in
            ' table-then-column order to match.
            Using Cmd As New OleDbCommand(Sql, Cn)
               If Not JeOracle Then
                  Cmd.Parameters.Add(New OleDbParameter("table_name", OleDbType.VarChar)).Value = TableName
                  Cmd.Parameters.Add(New OleDbParameter("column_name", OleDbType.VarChar)).Value = ColumnName
               End If
               Try
                  ' Failures such as data longer than the new size are logged and swallowed, and
                  ' the column keeps its old width.
                  Cmd.ExecuteNonQuery()
               Catch ex As Exception
                  Call LogWriter.WriteErrorLog("DatabaseChecker.AlterDbColumnVarcharLength", ex.ToString)
               End Try
            End Using
         End Using
      End Sub

      ''' <summary>
      ''' metoda overuje, ze nazev tabulky/sloupce je platny identifikator
      ''' </summary>
      ''' <param name="Name">název</param>
      ''' <returns>Boolean</returns>
      Private Shared Function IsDbIdentifier(ByVal Name As String) As Boolean
         ' Requires a leading letter or underscore followed by letters, digits or underscores. For
         ' example, "category_ref" passes, while "fic-category", "1abc", names with spaces or
         ' dots, an empty string and Nothing all fail.
         Return Name IsNot Nothing AndAlso System.Text.RegularExpressions.Regex.IsMatch(Name, "^[A-Za-z_][A-Za-z0-9_]*$")
      End Function

#End Region

   End Class
End Namespace
