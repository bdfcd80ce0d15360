' Stores a downloaded information channel and each user's view state in a database through OleDb,
' and reads them back for display. SaveChannelData drives the import: in one ReadCommitted
' transaction it upserts categories, then the channel row, then each item with its category links.
' After the commit it purges expired items and records the check and update times. Every statement
' is keyed by GlobalSettings.ChannelId, and the Saved flags on GlobalSettings and UserSettings
' choose between INSERT and UPDATE. OleDb placeholders are positional, so each command's
' parameters must be added in the order of its question marks; failures are logged and returned as
' False, Nothing or -1.
Imports System.Data.OleDb


Namespace Fenix.InfoChannel
    ''' <summary>
    '''  Propojení s aplikací Fénix, jenž se děje skrze databázi
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class InfoChannelDataPersistor

        Private _chnlVersion As String

        ''' <summary>
        ''' uložení aktuálních dat InfoChanelelu
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <param name="infoChannel">uložená data InfoChanelelu v instanci </param>
        ''' <returns>výsledek</returns>
        ''' <remarks></remarks>
        Public Function SaveChannelData(ByVal ConnString As String, ByVal infoChannel As HeliosFenixInfoChannel) As Boolean
            ' Imports a downloaded channel in a fixed order: categories, then the channel row,
            ' then items. All three run on one connection and one transaction, so a failure at any
            ' step rolls back everything written so far and returns False. Expiry cleanup and the
            ' time stamps run only after the commit, each on its own connection, and their results
            ' do not change the True returned here.
            Dim sql As String = ""
            Try
                ' The check time is recorded before anything else, so it is stored even when the
                ' import below fails; while GlobalSettings.Saved is False this call inserts the
                ' whole settings row through SaveGlobalSettings.
                SaveLastCheck(ConnString)

                Me._chnlVersion = infoChannel.version

                'typ Channel
                'valná většina údajů Channelu není ukládána
                With infoChannel.channel

                    Dim tran As OleDbTransaction = Nothing

                    Using con As OleDbConnection = New OleDbConnection(ConnString)
                        con.Open()
                        ' Every helper that receives con and tran joins this ReadCommitted
                        ' transaction, and each command run on con while it is open has its
                        ' Transaction property set to it.
                        tran = con.BeginTransaction(IsolationLevel.ReadCommitted)

                        'Save categories
                        If Not SaveChannelCategoriesData(infoChannel.categories, con, tran) Then
                            ' A failed category save rolls back before the channel row is touched.
                            tran.Rollback()
                            Return False
                        End If

                        'Save general channel data
                        Dim channelCount As Integer = DbChannelCount(con, tran)
                        ' DbChannelCount returns -1 on a query error, 0 when this channel id has
                        ' no row yet, which leads to an insert, and a positive count when the row
                        ' exists, which leads to an update.
                        If channelCount < 0 Then
                            tran.Rollback()
                            Return False
                        ElseIf channelCount = 0 Then
                            'Insert new channel into db
                            sql = "INSERT INTO fic_channel (title, link, html_text, pub_date, last_build_date, fic_id) VALUES (?, ?, ?, ?, ?, ?)"
                        Else
                            'Update channel data in db
                            sql = "UPDATE fic_channel SET title = ?, link = ?, html_text = ?, pub_date = ?, last_build_date = " & _
                             "? WHERE fic_id = ?"
                        End If
                        ' Both statements list fic_id last, so the same six parameters added in
                        ' the same order serve either the INSERT or the UPDATE.
                        Using cmd As OleDbCommand = New OleDbCommand(sql, con)
                            cmd.Transaction = tran
                            cmd.Parameters.Add(New OleDbParameter("title", OleDbType.VarChar)).Value = .title
                            cmd.Parameters.Add(New OleDbParameter("link", OleDbType.VarChar)).Value = .link
                            ' The HTML body is stored as long text produced by GetHtmlTextString.
                            cmd.Parameters.Add(New OleDbParameter("html_text", OleDbType.LongVarChar)).Value = .GetHtmlTextString()
                            cmd.Parameters.Add(New OleDbParameter("pub_date", OleDbType.Date)).Value = .pubDate
                            cmd.Parameters.Add(New OleDbParameter("last_build_date", OleDbType.Date)).Value = .lastBuildDate
                            ' The channel row is keyed by the configured channel id, not by any
                            ' identifier in the downloaded data.
                            cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                            Try
                                cmd.ExecuteNonQuery()
                            Catch e As Exception
                                LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelData (1) ", e.ToString)
                                tran.Rollback()
                                Return False
                            End Try
                        End Using

                        'Save chanel items data
                        If Not SaveChannelItemData(.item, con, tran) Then
                            ' Items are saved last, and any item failure discards the categories
                            ' and channel row written above as well.
                            tran.Rollback()
                            Return False
                        End If

                        ' The commit happens inside the Using block; if an exception escapes
                        ' before this line, the outer handler logs it and returns False without
                        ' committing.
                        tran.Commit()
                        con.Close()
                    End Using
                End With

                ' Cleanup runs after the commit on a separate connection. It removes items whose
                ' validity ended more than two months ago, including any that were just written
                ' with such a date.
                DeleteOldItems(ConnString)
                ' The check time is recorded a second time, then the update time, so both reflect
                ' a completed import.
                SaveLastCheck(ConnString)
                SaveLastUpdate(ConnString)

            Catch ex As Exception
                ' Any other exception, such as a failed Open or BeginTransaction, ends here and is
                ' reported as False.
                LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelData (2) ", ex.ToString)
                Return False
            End Try

            Return True
        End Function


        ''' <summary>
        ''' zjištění počtu kanálů v db 
        ''' </summary>
        ''' <param name="con">aktivní DB připojení</param>
        ''' <param name="tran">aktivní databázová transakce</param>
        ''' <returns>celé číslo - -1 v případě nějaké chyby</returns>
        ''' <remarks></remarks>
        Private Function DbChannelCount(ByVal con As OleDbConnection, ByVal tran As OleDbTransaction) As Integer
            ' Counts the fic_channel rows for the current channel id inside the caller's
            ' transaction; -1 tells the caller the query failed, which no real count can produce.
            Using cmd As OleDbCommand = New OleDbCommand("SELECT COUNT(*) FROM fic_channel WHERE fic_id = ?", con)
                cmd.Transaction = tran
                cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                Try
                    Return CInt(cmd.ExecuteScalar())
                Catch e As Exception
                    LogWriter.WriteErrorLog("InfoChannelDataPersistor.DbChannelCount", e.ToString)
                    Return -1
                End Try
            End Using
        End Function


        ''' <summary>
        ''' uložení poslední kontroly stáhnutí dat chanelelu
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveLastCheck(ByVal ConnString As String) As Boolean
            ' The in-memory time is set even if the write below fails, so GlobalSettings.LastCheck
            ' can be ahead of the database.
            GlobalSettings.LastCheck = Now

            ' When a settings row exists, only last_check is updated. Otherwise the whole row is
            ' inserted, carrying the new LastCheck, and Saved becomes True so later calls take
            ' this branch.
            If GlobalSettings.Saved Then
                Using con As New OleDbConnection(ConnString)
                    con.Open()
                    Using cmd As OleDbCommand = New OleDbCommand("UPDATE fic_settings SET last_check = ? WHERE fic_id = ?", con)
                        cmd.Parameters.Add(New OleDbParameter("last_check", OleDbType.Date)).Value = GlobalSettings.LastCheck
                        cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                        Try
                            cmd.ExecuteNonQuery()
                        Catch e As Exception
                            LogWriter.WriteErrorLog("InfoChannelDataPersistor.SaveLastCheck", e.ToString)
                            ' A failed update is logged and reported as False; the in-memory time
                            ' is not restored.
                            Return False
                        End Try
                    End Using
                    con.Close()
                End Using
                Return True
            Else
                Return SaveGlobalSettings(ConnString)
            End If
        End Function


        ''' <summary>
        ''' uložení poslední aktualizace dat chanelelu
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveLastUpdate(ByVal ConnString As String) As Boolean
            ' Follows the same pattern as SaveLastCheck for the update time: set it in memory
            ' first, then write only last_update, or insert the whole row when none exists.
            GlobalSettings.LastUpdate = Now

            If GlobalSettings.Saved Then
                Using con As New OleDbConnection(ConnString)
                    con.Open()
                    Using cmd As OleDbCommand = New OleDbCommand("UPDATE fic_settings SET last_update = ? WHERE fic_id = ?", con)
                        cmd.Parameters.Add(New OleDbParameter("last_update", OleDbType.Date)).Value = GlobalSettings.LastUpdate
                        cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                        Try
                            cmd.ExecuteNonQuery()
                        Catch e As Exception
                            LogWriter.WriteErrorLog("InfoChannelDataPersistor.SaveLastUpdate", e.ToString)
                            Return False
                        End Try
                    End Using
                    con.Close()
                End Using
                Return True
            Else
                Return SaveGlobalSettings(ConnString)
            End If
        End Function


        ''' <summary>
        ''' uložení globálního nastavení přenašečů informací... 
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveGlobalSettings(ByVal ConnString As String) As Boolean
            'update only data representing global settings
            Using con As New OleDbConnection(ConnString)
                ' Writes all global settings fields at once. Saved decides between updating the
                ' existing row for this channel id and inserting a new one.
                con.Open()
                Using cmd As OleDbCommand = New OleDbCommand("", con)
                    If GlobalSettings.Saved Then
                        ' Both statements end with fic_id, so one parameter sequence serves both.
                        cmd.CommandText = "UPDATE fic_settings SET uri = ?, file_name = ?, periodicity = ?, last_check = ?, last_update " & _
                        "= ? WHERE fic_id = ?"
                    Else
                        cmd.CommandText = "INSERT INTO fic_settings (uri, file_name, periodicity, last_check, last_update, fic_id) " & _
                        "VALUES (?, ?, ?, ?, ?, ?)"
                    End If
                    cmd.Parameters.Add(New OleDbParameter("uri", OleDbType.VarChar)).Value = GlobalSettings.URI
                    cmd.Parameters.Add(New OleDbParameter("file_name", OleDbType.VarChar)).Value = GlobalSettings.FileName
                    cmd.Parameters.Add(New OleDbParameter("periodicity", OleDbType.SmallInt)).Value = GlobalSettings.Periodicity
                    ' Unset nullable times are written as database nulls rather than as a default
                    ' date.
                    cmd.Parameters.Add(New OleDbParameter("last_check", OleDbType.Date)).Value = If(GlobalSettings.LastCheck.HasValue, CObj(GlobalSettings.LastCheck.Value), DBNull.Value)
                    cmd.Parameters.Add(New OleDbParameter("last_update", OleDbType.Date)).Value = If(GlobalSettings.LastUpdate.HasValue, CObj(GlobalSettings.LastUpdate.Value), DBNull.Value)
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    Try
                        cmd.ExecuteNonQuery()
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveGlobalSettings", e.ToString)
                        Return False
                    End Try
                End Using
                con.Close()
            End Using
            ' Saved is set only after a successful write, so a failed insert leaves the next call
            ' trying INSERT again.
            GlobalSettings.Saved = True
            Return True
        End Function


        ''' <summary>
        ''' načtení globálního nastavení přenašečů informací... 
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ReadGlobalSettings(ByVal ConnString As String) As Boolean
            ' Loads the global settings from fic_settings into GlobalSettings. The query has no
            ' WHERE clause, so only the first row returned is used.
            Using con As New OleDbConnection(ConnString)
                con.Open()
                Dim sql As String = "SELECT uri, file_name, periodicity, last_check, last_update, fic_id FROM fic_settings"
                Using cmd As OleDbCommand = New OleDbCommand(sql, con)
                    Try
                        Using reader As OleDbDataReader = cmd.ExecuteReader()
                            With reader
                                If .Read() Then
                                    GlobalSettings.URI = .Item(0).ToString()
                                    GlobalSettings.FileName = .Item(1).ToString()
                                    ' A periodicity of zero read from the database is replaced
                                    ' with the default value.
                                    GlobalSettings.Periodicity = CShort(.Item(2))
                                    If GlobalSettings.Periodicity = 0 Then
                                        GlobalSettings.Periodicity = DefaultSettings.DefaultPeriodicity
                                    End If
                                    ' Null times become Nothing, so SaveGlobalSettings later
                                    ' writes them back as nulls.
                                    If IsDBNull(.Item(3)) Then GlobalSettings.LastCheck = Nothing Else GlobalSettings.LastCheck = CDate(.Item(3))
                                    If IsDBNull(.Item(4)) Then GlobalSettings.LastUpdate = Nothing Else GlobalSettings.LastUpdate = CDate(.Item(4))
                                    GlobalSettings.ChannelId = CInt(.Item(5))
                                    ' Saved = True records that a row exists, which makes the
                                    ' later save methods update instead of insert.
                                    GlobalSettings.Saved = True
                                Else
                                    ' With no settings row, defaults for the default channel are
                                    ' loaded and Saved stays False, so the first save inserts
                                    ' them.
                                    GlobalSettings.URI = DefaultSettings.GetChannelUri(DefaultSettings.DefaultChannelID)
                                    GlobalSettings.FileName = DefaultSettings.HeliosFenixInfoChannelFileName
                                    GlobalSettings.Periodicity = DefaultSettings.DefaultPeriodicity
                                    GlobalSettings.LastCheck = Nothing
                                    GlobalSettings.LastUpdate = Nothing
                                    GlobalSettings.ChannelId = DefaultSettings.DefaultChannelID
                                    GlobalSettings.Saved = False
                                End If
                            End With
                        End Using
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.readGlobalSettings", e.ToString)
                        ' On a read error GlobalSettings may already hold some newly read values;
                        ' the method returns False.
                        Return False
                    End Try
                End Using
                con.Close()
            End Using
            Return True
        End Function


        ''' <summary>
        ''' uložení osobního nastavení... 
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveUserSettings(ByVal ConnString As String) As Boolean
            'update only data representing user settings
            Using con As New OleDbConnection(ConnString)
                ' Inserts or updates this user's row for the current channel, depending on
                ' UserSettings.Saved; user_login together with fic_id identifies the row.
                con.Open()
                Using cmd As OleDbCommand = New OleDbCommand("", con)
                    If UserSettings.Saved Then
                        cmd.CommandText = "UPDATE fic_user_settings SET activated = ?, watch = ?, num_setting_1 = ?, num_setting_2 " & _
                        "= ?, txt_setting = ? WHERE user_login = ? AND fic_id = ?"
                    Else
                        cmd.CommandText = "INSERT INTO fic_user_settings (activated, watch, num_setting_1, num_setting_2, " & _
                        "txt_setting, user_login, fic_id) VALUES (?, ?, ?, ?, ?, ?, ?)"
                    End If
                    ' Booleans are stored as SmallInt 1 or 0; IIf returns an Object that holds the
                    ' Short chosen.
                    cmd.Parameters.Add(New OleDbParameter("activated", OleDbType.SmallInt)).Value = IIf(UserSettings.Activated, CShort(1), CShort(0))
                    cmd.Parameters.Add(New OleDbParameter("watch", OleDbType.SmallInt)).Value = IIf(UserSettings.Watch, CShort(1), CShort(0))
                    cmd.Parameters.Add(New OleDbParameter("num_setting_1", OleDbType.Integer)).Value = UserSettings.NumSetting1
                    cmd.Parameters.Add(New OleDbParameter("num_setting_2", OleDbType.Integer)).Value = UserSettings.NumSetting2
                    cmd.Parameters.Add(New OleDbParameter("txt_setting", OleDbType.VarChar)).Value = UserSettings.TxtSetting
                    ' The login is bound as fixed-length Char, as in every query here that matches
                    ' on user_login.
                    cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = UserSettings.UserLogin
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    Try
                        cmd.ExecuteNonQuery()
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveUserSettings", e.ToString)
                        Return False
                    End Try
                End Using
                con.Close()
            End Using
            ' Saved is set only after a successful write, so a failed insert is retried as an
            ' insert.
            UserSettings.Saved = True
            Return True
        End Function


        ''' <summary>
        ''' načtení osobního nastavení... 
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ReadUserSettings(ByVal ConnString As String) As Boolean
            ' Reads the current user's settings for the current channel into UserSettings, using
            ' the login already stored there.
            Using con As New OleDbConnection(ConnString)
                con.Open()
                Dim sql As String = "SELECT activated, watch, num_setting_1, num_setting_2, txt_setting FROM " & _
                "fic_user_settings WHERE user_login = ? AND fic_id = ?"
                Using cmd As OleDbCommand = New OleDbCommand(sql, con)
                    cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = UserSettings.UserLogin
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    Try
                        Using reader As OleDbDataReader = cmd.ExecuteReader()
                            With reader
                                If .Read Then
                                    ' CBool turns the stored SmallInt back into a Boolean: 0 gives
                                    ' False and any other number gives True.
                                    UserSettings.Activated = CBool(.Item(0))
                                    UserSettings.Watch = CBool(.Item(1))
                                    UserSettings.NumSetting1 = CInt(.Item(2))
                                    UserSettings.NumSetting2 = CInt(.Item(3))
                                    ' A null text setting is read as an empty string.
                                    If IsDBNull(.Item(4)) Then
                                        UserSettings.TxtSetting = ""
                                    Else
                                        UserSettings.TxtSetting = CStr(.Item(4))
                                    End If
                                    UserSettings.Saved = True
                                Else
                                    ' Without a row the defaults are: not activated, watching on,
                                    ' both numbers 0, empty text, and Saved False so that
                                    ' SaveUserSettings will insert.
                                    UserSettings.Activated = False
                                    UserSettings.Watch = True
                                    UserSettings.NumSetting1 = 0
                                    UserSettings.NumSetting2 = 0
                                    UserSettings.TxtSetting = ""
                                    UserSettings.Saved = False
                                End If
                            End With
                        End Using
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.readUserSettings", e.ToString)
                        Return False
                    End Try
                End Using
                con.Close()
            End Using
            Return True
        End Function


        ''' <summary>
        ''' uložení obsahu jednotlivých informačních zpráv
        ''' </summary>
        ''' <param name="channelItems">pole informačních zpráv - </param>
        ''' <param name="con">db propojení</param>
        ''' <param name="tran">databázová transakce</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveChannelItemData(ByVal channelItems() As Item, ByVal con As OleDbConnection, ByVal tran As OleDbTransaction) As Boolean
            ' Saves each downloaded item in turn, deciding from whether its guid is already stored
            ' and from its action. A stored item marked delete is removed with its dependent rows.
            ' Any other stored item is updated. An unstored item marked delete is skipped. Any
            ' other unstored item is inserted. Each updated or inserted item then has its category
            ' links rebuilt. The first failure returns False so the caller rolls back.
            Dim dbPubDate As Date
            Dim itemInDb As Boolean

            ' One command is reused for every statement, so its parameters are cleared before each
            ' new CommandText.
            Using cmd As OleDbCommand = New OleDbCommand("", con)
                cmd.Transaction = tran

                'Read pub_time of current item from database
                For Each i As Item In channelItems
                    ' The stored pub_date is fetched both to learn whether the guid exists and to
                    ' compare dates in the update case.
                    cmd.CommandText = "SELECT pub_date FROM fic_channel_item WHERE fic_id = ? AND guid = ?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = i.guid
                    Try
                        Using reader As OleDbDataReader = cmd.ExecuteReader()
                            With reader
                                If .Read() Then
                                    ' dbPubDate keeps its value across loop passes, but it is read
                                    ' only when itemInDb is True for the current item.
                                    dbPubDate = CDate(.Item(0))
                                    itemInDb = True
                                Else
                                    itemInDb = False
                                End If
                            End With
                        End Using
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelItemData (1) ", e.ToString)
                        Return False
                    End Try

                    'Set proper command for saving items content
                    If itemInDb Then
                        ' An empty CommandText marks that no save statement follows for this item.
                        If i.action = action.delete Then
                            cmd.CommandText = ""
                            If Not Me.DeleteChannelItemData(i.guid, con, tran) Then
                                Return False
                            End If

                        Else
                            cmd.CommandText = "UPDATE fic_channel_item SET title = ?, link = ?, html_text = ?, pub_date = ?, valid_from = " & _
                                "?, valid_to = ? WHERE fic_id = ? AND guid = ?"
                            'pri akci update s novejsim datem nez v DB se zrusi priznak otevreni zpravy uzivateli
                            If i.action = action.update AndAlso i.pubDate > dbPubDate Then
                                ' Example: the stored pub_date is yesterday and the incoming
                                ' update carries today, so every user's opened mark for the item
                                ' is cleared. An equal or older date, or an action other than
                                ' update, leaves the marks alone, while the content is still
                                ' updated.
                                If Not Me.RefreshChannelItemData(i.guid, con, tran) Then
                                    Return False
                                End If

                            End If
                        End If

                    ElseIf i.action = action.delete Then
                        ' A delete for an item that was never stored needs no statement.
                        cmd.CommandText = ""
                    Else
                        ' The insert uses the same column order as the update, ending with fic_id
                        ' and guid, so the parameter list below fits both.
                        cmd.CommandText = "INSERT INTO fic_channel_item (title, link, html_text, pub_date, valid_from, valid_to, " & _
                                "fic_id, guid) VALUES (?, ?, ?, ?, ?, ?, ?, ?)"
                    End If

                    'Save item content to database
                    If cmd.CommandText <> "" Then
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("title", OleDbType.VarChar)).Value = i.title
                        cmd.Parameters.Add(New OleDbParameter("link", OleDbType.VarChar)).Value = i.link
                        cmd.Parameters.Add(New OleDbParameter("html_text", OleDbType.LongVarChar)).Value = i.GetHtmlTextString()
                        cmd.Parameters.Add(New OleDbParameter("pub_date", OleDbType.Date)).Value = i.pubDate
                        cmd.Parameters.Add(New OleDbParameter("valid_from", OleDbType.Date)).Value = i.validFrom
                        ' Without a valid-to date the column is written as null. The item is then
                        ' never picked by the expiry purge, and GetNewMessageCount treats it as
                        ' open-ended.
                        If i.validToSpecified Then
                            cmd.Parameters.Add(New OleDbParameter("valid_to", OleDbType.Date)).Value = i.validTo
                        Else
                            cmd.Parameters.Add(New OleDbParameter("valid_to", OleDbType.Date)).Value = DBNull.Value
                        End If
                        cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                        cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = i.guid
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelItemData (2) ", ex.ToString)
                            Return False
                        End Try

                        'Delete and insert all fic_channel_item_category specific to this item
                        cmd.CommandText = "DELETE FROM fic_channel_item_category WHERE guid = ? AND fic_id = ?"
                        ' Because every link for the guid is deleted before the current
                        ' categoryRef entries are inserted, a category dropped from the download
                        ' also disappears from the item's links.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = i.guid
                        cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelItemData (3) ", ex.ToString)
                            Return False
                        End Try
                        ' Each category reference string becomes one link row for this item and
                        ' channel.
                        For Each c As String In i.categoryRef
                            cmd.CommandText = "INSERT INTO fic_channel_item_category (guid, category_ref, fic_id) VALUES (?, ?, ?)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = i.guid
                            cmd.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = c
                            cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelItemData (4) ", ex.ToString)
                                Return False
                            End Try
                        Next
                    End If
                Next
            End Using

            Return True
        End Function

        Private Function SaveChannelCategoriesData(ByVal channelCategories() As category, ByVal con As OleDbConnection, _
        ByVal tran As OleDbTransaction) As Boolean
            ' Upserts each downloaded category by fic_id and category_ref: a COUNT decides between
            ' UPDATE and INSERT of its name and configurable flag. Categories missing from the
            ' download are left in fic_category.
            Dim catExists As Boolean

            Using cmd As OleDbCommand = New OleDbCommand("", con)
                cmd.Transaction = tran
                For Each c As category In channelCategories
                    cmd.CommandText = "SELECT COUNT(*) FROM fic_category WHERE fic_id = ? AND category_ref = ?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    cmd.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = c.categoryRef
                    Try
                        ' Val reads the scalar count as a number; any value above zero means the
                        ' category row exists.
                        catExists = Val(cmd.ExecuteScalar()) > 0
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelCategoriesData (1) ", e.ToString)
                        Return False
                    End Try

                    If catExists Then
                        cmd.CommandText = "UPDATE fic_category SET category_name = ?, configurable = ? WHERE fic_id = ? AND category_ref = ?"
                    Else
                        cmd.CommandText = "INSERT INTO fic_category (category_name, configurable, fic_id, category_ref) VALUES (?, ?, ?, ?)"
                    End If
                    ' Both statements put fic_id and category_ref last, in that order, so the same
                    ' four parameters serve either one.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OleDbParameter("category_name", OleDbType.VarChar)).Value = c.categoryName
                    ' Configurable is stored as SmallInt 1 or 0.
                    cmd.Parameters.Add(New OleDbParameter("configurable", OleDbType.SmallInt)).Value = IIf(c.configurable, CShort(1), CShort(0))
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    cmd.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = c.categoryRef
                    Try
                        cmd.ExecuteNonQuery()
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelCategoriesData (2) ", e.ToString)
                        Return False
                    End Try
                Next
            End Using

            Return True
        End Function


        ''' <summary>
        ''' uložení do db, že uživatekl označil položku jako viděnou. . 
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <param name="itemGuid">identifikátor zprávy</param>
        ''' <param name="opened">hodnota zobrazení zprávy uživatelem</param>
        ''' <param name="flag">hodnota, zda má nebo nemá uživatel tuto zprávu zpracovanou</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveChannelItemUserData(ByVal ConnString As String, ByVal itemGuid As String, ByVal opened As Boolean, Optional ByVal flag As Integer? = Nothing) As Boolean
            ' Records one user's view state for one item. A COUNT checks for a row keyed by guid,
            ' UserSettings.UserLogin and channel id, then the same command updates or inserts
            ' opened and flag. It runs on its own connection without a transaction.
            Dim sql As String

            Using con As New OleDbConnection(ConnString)
                con.Open()

                'Check for data existence in db
                sql = "SELECT COUNT(*) FROM fic_channel_item_user WHERE guid = ? AND user_login = ? AND fic_id = ?"
                Using cmd As OleDbCommand = New OleDbCommand(sql, con)
                    cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = itemGuid
                    cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = UserSettings.UserLogin
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    Dim dataExist As Boolean = False
                    Try
                        ' Val reads the count; zero leaves dataExist False, which leads to an
                        ' insert.
                        dataExist = Val(cmd.ExecuteScalar()) > 0
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelItemUserData (1) ", e.ToString)
                        Return False
                    End Try

                    'Insert or update user data based on their existence
                    If dataExist Then
                        sql = "UPDATE fic_channel_item_user SET opened = ?, flag = ? WHERE guid = ? AND user_login = ? AND fic_id " & _
                          "= ?"
                    Else
                        sql = "INSERT INTO fic_channel_item_user (opened, flag, guid, user_login, fic_id) VALUES(?, ?, ?, ?, ?)"
                    End If
                    cmd.CommandText = sql
                    ' The count query's parameters are cleared because the new statement has five
                    ' placeholders in a different order.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OleDbParameter("opened", OleDbType.SmallInt)).Value = IIf(opened, CShort(1), CShort(0))
                    ' An omitted flag is stored as null; on an update this also clears any flag
                    ' set earlier.
                    cmd.Parameters.Add(New OleDbParameter("flag", OleDbType.Integer)).Value = If(flag.HasValue, CObj(flag.Value), DBNull.Value)
                    cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = itemGuid
                    cmd.Parameters.Add(New OleDbParameter("user_login", OleDbType.Char)).Value = UserSettings.UserLogin
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId

                    Try
                        cmd.ExecuteNonQuery()
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.saveChannelItemUserData (2) ", e.ToString)
                        Return False
                    End Try
                End Using
                con.Close()
            End Using

            Return True
        End Function


        ''' <summary>
        ''' Načtení vztahující se k od uživatelského jména uživatele
        ''' </summary>
        ''' <param name="ConnString">Connection string</param>
        ''' <param name="userLogin">If empty, all items are returned, else only those whose categories the user does not omit</param>
        ''' <returns>lista kanálů</returns>
        ''' <remarks></remarks>
        Public Function GetChannelItems(ByVal ConnString As String, Optional ByVal userLogin As String = "") As List(Of Item)
            ' Returns the channel's items as a new list. With no login, every item for the channel
            ' is read and opened is a constant 0. With a login, only items that have at least one
            ' category the user has not omitted are read, joined to that user's opened mark.
            ' Returns Nothing on a read error and an empty list when nothing matches.
            Dim aItem As New List(Of Item)
            Dim i As Item = Nothing
            Dim sql As String = ""
            Using con As New OleDbConnection(ConnString)

                con.Open()

                Using cmd As OleDbCommand = New OleDbCommand(sql, con)
                    ' An empty login, which is the default, selects the unfiltered query.
                    If userLogin = "" Then
                        sql = "SELECT title, link, guid, html_text, pub_date, valid_from, valid_to, 0 AS opened FROM fic_channel_item WHERE fic_id = ?"

                        cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    Else
                        '' pokud je _watch False, načte i nahrané zprávy tágované v systémových číselnících. Jinak načte jen ty definované vyjma tĕch v tabulce k vynechání
                        sql = "SELECT title, link, fci.guid, html_text, pub_date, valid_from, valid_to, opened FROM fic_channel_item fci" & _
                        " LEFT OUTER JOIN fic_channel_item_user fciu ON(fciu.guid = fci.guid AND fciu.fic_id = fci.fic_id AND fciu.user_login = ?)" & _
                        " WHERE fci.fic_id = ? AND fci.guid IN(SELECT i.guid FROM fic_channel_item i" & _
                        " INNER JOIN fic_channel_item_category c ON(c.fic_id = i.fic_id AND c.guid = i.guid)" & _
                        " WHERE i.fic_id = fci.fic_id AND NOT EXISTS(SELECT * FROM fic_category_user cu" & _
                        " WHERE cu.fic_id = c.fic_id AND cu.category_ref = c.category_ref AND cu.omit_watch <> 0 AND cu.user_login = ?)" & _
                        " GROUP BY i.guid) ORDER BY pub_date"

                        ' The three placeholders are the join login, the channel id and the
                        ' subquery login, so the login is bound twice. Example: an item linked to
                        ' categories A and B, where the user has omit_watch set on A, still passes
                        ' through B. An item linked only to A, or with no category links at all,
                        ' leaves no row after the inner join and is excluded.
                        cmd.Parameters.Add(New OleDbParameter("user_login_1", OleDbType.Char)).Value = userLogin
                        cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                        cmd.Parameters.Add(New OleDbParameter("user_login_2", OleDbType.Char)).Value = userLogin
                    End If

                    ' CommandText is assigned only after the branch has chosen the SQL; the
                    ' command was created with an empty string.
                    cmd.CommandText = sql

                    Try
                        Using reader As OleDbDataReader = cmd.ExecuteReader
                            With reader
                                While .Read()

                                    i = New Item

                                    ' Nulls in the optional text columns become empty strings;
                                    ' guid and pub_date are read without a null check.
                                    If IsDBNull(.Item(0)) Then
                                        i.title = ""
                                    Else
                                        i.title = .Item(0).ToString()
                                    End If

                                    If IsDBNull(.Item(1)) Then
                                        i.link = ""
                                    Else
                                        i.link = .Item(1).ToString()
                                    End If

                                    i.guid = .Item(2).ToString()

                                    If IsDBNull(.Item(3)) Then
                                        i.htmlText = Nothing
                                    Else
                                        ' The stored text is turned back into UTF-8 bytes for
                                        ' htmlText.
                                        i.htmlText = System.Text.Encoding.UTF8.GetBytes(.Item(3).ToString())
                                    End If

                                    i.pubDate = CDate(.Item(4))

                                    If IsDBNull(.Item(5)) Then
                                        i.validFrom = Nothing
                                    Else
                                        i.validFrom = CDate(.Item(5))
                                    End If

                                    ' validToSpecified records whether valid_to was null, which is
                                    ' the same flag SaveChannelItemData uses to decide whether to
                                    ' write null.
                                    If IsDBNull(.Item(6)) Then
                                        i.validTo = Nothing
                                        i.validToSpecified = False
                                    Else
                                        i.validTo = CDate(.Item(6))
                                        i.validToSpecified = True
                                    End If

                                    ' A missing user row gives a null opened column and leaves
                                    ' WasOpened as Nothing. Otherwise 0 maps to False and any
                                    ' other number to True, and the unfiltered query's constant 0
                                    ' always gives False.
                                    If IsDBNull(.Item(7)) Then
                                        i.WasOpened = Nothing
                                    Else
                                        i.WasOpened = CBool(.Item(7))
                                    End If

                                    ' Each row is inserted at the front, so the list comes out in
                                    ' reverse read order. Because the login query sorts by
                                    ' pub_date ascending, its newest item ends up first. The
                                    ' unfiltered query has no ORDER BY, so its result is the
                                    ' database's order reversed.
                                    aItem.Insert(0, i)
                                End While
                            End With
                        End Using

                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.getChanelItems", e.ToString)
                        ' Nothing, rather than an empty list, signals a failed read.
                        Return Nothing
                    End Try
                    con.Close()
                End Using
            End Using
            Return aItem
        End Function


        ''' <summary>
        ''' smazání infoStranky z db
        ''' </summary>
        ''' <param name="itemGuid">identifikátor zprávy</param>
        ''' <param name="con">db propojení</param>
        ''' <param name="tran">databázová transakce</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DeleteChannelItemData(ByVal itemGuid As String, ByVal con As OleDbConnection, ByVal tran As OleDbTransaction) As Boolean
            ' Removes one item and its dependent rows inside the caller's transaction. The
            ' parameters are added only once because all three statements use the same fic_id then
            ' guid placeholders.
            Using cmd As OleDbCommand = New OleDbCommand("", con)
                cmd.Transaction = tran
                cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = itemGuid
                ' The order is the item row, then its category links, then the user view rows. A
                ' failure logs the step number and returns False, leaving the earlier deletes to
                ' be undone by the caller's rollback.
                For i As Integer = 1 To 3
                    Select Case i
                        Case 1
                            cmd.CommandText = "DELETE FROM fic_channel_item WHERE fic_id = ? AND guid = ?"
                        Case 2
                            cmd.CommandText = "DELETE FROM fic_channel_item_category WHERE fic_id = ? AND guid = ?"
                        Case 3
                            cmd.CommandText = "DELETE FROM fic_channel_item_user WHERE fic_id = ? AND guid = ?"
                    End Select
                    Try
                        cmd.ExecuteNonQuery()
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.deleteChannelItemData (" & i.ToString & ") ", e.ToString)
                        Return False
                    End Try
                Next
            End Using
            Return True
        End Function


        ''' <summary>
        ''' zrušení flagu hotová práce u infoStranky v db
        ''' </summary>
        ''' <param name="itemGuid"></param>
        ''' <param name="con"></param>
        ''' <param name="tran"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function RefreshChannelItemData(ByVal itemGuid As String, ByVal con As OleDbConnection, ByVal tran As OleDbTransaction) As Boolean
            ' Clears the opened mark on every user row for this item in this channel, so all users
            ' see it as unread again; flag values are left unchanged. It runs inside the
            ' item-saving transaction.
            Using cmd As OleDbCommand = New OleDbCommand("", con)
                cmd.Transaction = tran
                ' Opened is added first to match its placeholder position ahead of fic_id and
                ' guid.
                cmd.Parameters.Add(New OleDbParameter("opened", OleDbType.SmallInt)).Value = CType(0, Int16)
                cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                cmd.Parameters.Add(New OleDbParameter("guid", OleDbType.VarChar)).Value = itemGuid
                cmd.CommandText = "UPDATE fic_channel_item_user SET opened = ? WHERE fic_id = ? AND guid = ?"
                Try
                    cmd.ExecuteNonQuery()
                Catch e As Exception
                    LogWriter.WriteErrorLog("InfoChannelDataPersistor.refreshChannelItemData", e.ToString)
                    Return False
                End Try
            End Using

            Return True
        End Function


        ''' <summary>
        ''' smazání zpráv, jejichž platnost skončila před více než dvěma měsíci
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteOldItems(ByVal ConnString As String) As Boolean
            ' Purges items whose valid_to is more than two months in the past. The guids are
            ' collected and the reader closed first, then each item is deleted through
            ' DeleteChannelItemData in a single transaction, so either every expired item goes or
            ' none does.
            Dim success As Boolean = False
            Using con As New OleDbConnection(ConnString)
                con.Open()
                Using cmd As OleDbCommand = New OleDbCommand("", con)
                    ' Example: on the 15th of a month the cutoff is the 15th two months earlier,
                    ' and an item valid to the 14th of that month is removed. DateAdd keeps the
                    ' day where it exists and otherwise uses the last day of the target month. A
                    ' null valid_to never compares below the cutoff, so those items are kept.
                    Dim termFrom As Date = DateAdd(DateInterval.Month, -2, Date.Today)
                    cmd.CommandText = "SELECT guid FROM fic_channel_item WHERE fic_id = ? AND valid_to < ?"
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    cmd.Parameters.Add(New OleDbParameter("valid_to", OleDbType.Date)).Value = termFrom
                    Dim tran As OleDbTransaction = Nothing
                    Try
                        Dim guids As List(Of String) = New List(Of String)()

                        Using reader As OleDbDataReader = cmd.ExecuteReader
                            With reader
                                While .Read()
                                    guids.Add(.Item(0).ToString())
                                End While
                            End With
                        End Using
                        ' Success is already True when nothing has expired, so an empty purge
                        ' counts as done without opening a transaction.
                        success = True
                        If guids.Count > 0 Then
                            tran = con.BeginTransaction(IsolationLevel.ReadCommitted)
                            For Each guid As String In guids
                                If Not DeleteChannelItemData(guid, con, tran) Then
                                    success = False
                                    Exit For
                                End If
                            Next
                            If success Then
                                tran.Commit()
                            Else
                                ' The first failed delete stops the loop and rolls back every
                                ' delete made before it.
                                tran.Rollback()
                            End If
                        End If
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.deleteOldItems", e.ToString)
                        ' A rollback is attempted only if a transaction was started; an error
                        ' while reading the guids happens before there is one.
                        If tran IsNot Nothing Then tran.Rollback()
                        Return False
                    End Try
                    con.Close()
                End Using
            End Using
            Return success
        End Function


        ''' <summary>
        ''' vrací počet záznamů v systému vhodných k zobrazení uživateli
        ''' </summary>
        ''' <param name="ConnString">connection string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetNewMessageCount(ByVal ConnString As String) As Integer
            ' Counts the items the current user has not opened that are valid today. An item
            ' counts when valid_from is today or earlier, valid_to is null or today or later, it
            ' has at least one category the user does not omit, and it has no user row or opened
            ' equal to 0. Returns -1 on a query error.
            Using con As New OleDbConnection(ConnString)
                con.Open()
                Using cmd As OleDbCommand = New OleDbCommand("", con)
                    '' pokud je _watch False, načte i nahrané zprávy tágované v systémových číselnících. Jinak načte jen ty definované vyjma tĕch v tabulce k vynechání
                    cmd.CommandText = "SELECT COUNT(*) FROM fic_channel_item fci" & _
                        " LEFT OUTER JOIN fic_channel_item_user fciu ON(fciu.guid = fci.guid AND fciu.fic_id = fci.fic_id AND fciu.user_login = ?)" & _
                        " WHERE fci.fic_id = ? AND fci.valid_from <= ? AND (fci.valid_to IS NULL OR fci.valid_to >= ?) AND fci.guid IN(SELECT i.guid FROM fic_channel_item i" & _
                        " INNER JOIN fic_channel_item_category c ON(c.fic_id = i.fic_id AND c.guid = i.guid)" & _
                        " WHERE i.fic_id = fci.fic_id AND NOT EXISTS(SELECT * FROM fic_category_user cu" & _
                        " WHERE cu.fic_id = c.fic_id AND cu.category_ref = c.category_ref AND cu.omit_watch <> 0 AND cu.user_login = ?)" & _
                        " GROUP BY i.guid) AND (opened IS NULL OR opened = 0)"
                    ' The five positional placeholders are the login for the join, the channel id,
                    ' today twice for the validity bounds, and the login again for the omit check.
                    ' Example: an item valid since last week with no valid_to, linked to a
                    ' category the user does not omit and never opened, is counted. Once
                    ' SaveChannelItemUserData stores opened as 1, it drops out.
                    cmd.Parameters.Add(New OleDbParameter("user_login_1", OleDbType.Char)).Value = UserSettings.UserLogin
                    cmd.Parameters.Add(New OleDbParameter("fic_id", OleDbType.Integer)).Value = GlobalSettings.ChannelId
                    cmd.Parameters.Add(New OleDbParameter("valid_from", OleDbType.Date)).Value = Today
                    cmd.Parameters.Add(New OleDbParameter("valid_to", OleDbType.Date)).Value = Today
                    cmd.Parameters.Add(New OleDbParameter("user_login_2", OleDbType.Char)).Value = UserSettings.UserLogin
                    Try
                        Return CInt(cmd.ExecuteScalar)
                    Catch e As Exception
                        LogWriter.WriteErrorLog("InfoChannelDataPersistor.GetNewMessageCount", e.ToString)
                        Return -1
                    End Try
                End Using
            End Using
        End Function


        ''' <summary>
        ''' log událotí do db z Fénixu 
        ''' </summary>
        ''' <param name="UserName">Uživatelské jméno, které se zapisuje do logu</param>
        ''' <param name="ConStrFenix">DB spojení</param>
        ''' <param name="Description">Popis události</param>
        ''' <remarks></remarks>
        Friend Sub LogFenixEvent(ByVal UserName As String, ByVal ConStrFenix As String, ByVal Description As String)
            ' Writes one informational row to sau_logfenix in its own transaction over the given
            ' connection string. No error leaves this method: after a rollback attempt, each one
            ' is logged through LogWriter.
            Dim transact As OleDbTransaction = Nothing
            Using connFenix As New OleDbConnection(ConStrFenix)
                Try
                    ' The uloha value comes from the running assembly name: the 14-character
                    ' prefix tested below is dropped when present, and the rest is cut to 8
                    ' characters. Example: that prefix followed by "Abcdefghij" gives "Abcdefgh",
                    ' and a name without the prefix keeps its first 8 characters.
                    Dim table As String = My.Application.Info.AssemblyName
                    If Left$(table, 14) = "Syvafen.Fenix." Then
                        table = Mid$(table, 15)
                    End If
                    table = Left$(table, 8)


                    'definice DB objektů
                    connFenix.Open()
                    transact = connFenix.BeginTransaction(IsolationLevel.ReadCommitted)
                    ' The next key is taken on the same connection and transaction as the insert
                    ' that uses it.
                    Dim intKlic As Integer = CInt(Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetNextID("sau_logfenix", "klic", connFenix, transact))
                    Using cmd As OleDbCommand = New OleDbCommand("INSERT INTO sau_logfenix (klic ,popis ,uloha ,login_uziv ,info ,datum ,cas, " & _
                                                                "vazba_typ)VALUES (?,?,?, ?,?,?, ?, ?)", connFenix, transact)
                        cmd.Parameters.Add(New OleDbParameter("@klic", OleDbType.Integer)).Value = intKlic
                        ' The description is cut to 250 characters.
                        cmd.Parameters.Add(New OleDbParameter("@popis", OleDbType.VarChar)).Value = Left$(Description, 250)
                        cmd.Parameters.Add(New OleDbParameter("@uloha", OleDbType.Char)).Value = table
                        ' A space is appended before cutting to 20 characters, so an empty user
                        ' name is stored as one space and a long one is truncated.
                        cmd.Parameters.Add(New OleDbParameter("@login_uziv", OleDbType.VarChar)).Value = Left$(UserName & " ", 20)
                        cmd.Parameters.Add(New OleDbParameter("@info", OleDbType.Char)).Value = "I"
                        cmd.Parameters.Add(New OleDbParameter("@datum", OleDbType.Date)).Value = Now
                        ' The datum column gets the full current timestamp and cas gets the time
                        ' as 24-hour text; each reads Now separately.
                        cmd.Parameters.Add(New OleDbParameter("@cas", OleDbType.Char)).Value = Now.ToString("HH:mm:ss")
                        cmd.Parameters.Add(New OleDbParameter("@vazba_typ", OleDbType.VarChar)).Value = "Syvafen.Fenix.InfoChannel"
                        cmd.ExecuteNonQuery()
                        transact.Commit()
                    End Using
                    connFenix.Close()
                    Exit Sub
                Catch ex As Exception
                    ' The rollback sits in its own Try, so a failure there cannot replace the
                    ' original exception, which is the one that gets logged.
                    Try
                        If transact IsNot Nothing Then
                            transact.Rollback()
                        End If
                    Catch
                    End Try
                    LogWriter.WriteErrorLog("InfoChannelDataPersistor.LogFenixEvent", ex.ToString)
                    Exit Sub
                End Try
            End Using
        End Sub

    End Class

End Namespace
