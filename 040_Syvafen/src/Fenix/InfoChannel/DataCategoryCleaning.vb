Imports System.Data.OleDb

Namespace Fenix.InfoChannel
''' <summary>
''' Merges categories whose names differ only by case, then deletes a fixed list of categories.
''' Every method opens its own connection from the stored connection string.
''' </summary>
Friend Class DataCategoryCleaning
    'vycisteni tabulek fic_category, fic_channel_item_category a fic_category_user ve verzi 7.8.0.0
    Private Class DataCategoryItem

        Private _category_name As String
        Private _category_ref As String
        Private _configurable As Boolean
        Private _fic_id As Integer
        Private _category_ref_level As Integer
        ''' <summary>
        ''' Merge marker. Empty means not paired yet. "-" means the category is kept as the merge
        ''' target. Any other value is the category_ref this category is merged into.
        ''' </summary>
        Private _new_category_ref As String

        Public Property category_name() As String
            Get
                Return _category_name
            End Get
            Set(ByVal value As String)
                _category_name = value
            End Set
        End Property

        Public Property category_ref() As String
            Get
                Return _category_ref
            End Get
            Set(ByVal value As String)
                _category_ref = value
            End Set
        End Property

        Public Property configurable() As Boolean
            Get
                Return _configurable
            End Get
            Set(ByVal value As Boolean)
                _configurable = value
            End Set
        End Property

        Public Property fic_id() As Integer
            Get
                Return _fic_id
            End Get
            Set(ByVal value As Integer)
                _fic_id = value
            End Set
        End Property

        Public Property category_ref_level() As Integer
            Get
                Return _category_ref_level
            End Get
            Set(ByVal value As Integer)
                _category_ref_level = value
            End Set
        End Property

        Public Property new_category_ref() As String
            Get
                Return _new_category_ref
            End Get
            Set(ByVal value As String)
                _new_category_ref = value
            End Set
        End Property

    End Class


    Private _connString As String

    Sub New(ByVal ConnString As String)
        _connString = ConnString
    End Sub

    ''' <summary>
    ''' provede vycisteni tabulek fic_category, fic_channel_item_category a fic_category_user ve verzi 7.8.0.0
    ''' kategorie se stejnym nazvem jsou slouceny, nasledne jsou smazany nechtene kategorie
    ''' funkce nedela nic, kdyz data neexistuji
    ''' </summary>
    Public Function DoCleanCategories() As Boolean

        ' If the read fails, nothing is changed and False is returned.
        Dim categories As List(Of DataCategoryItem) = readCategories()
        If categories Is Nothing Then
            Return False
        End If

        ' Every ordered pair is compared. A redirected category is not paired again; a kept one may
        ' be paired again, so all categories with the same name end in one merge target.
        For Each cat As DataCategoryItem In categories
            For Each cat2 As DataCategoryItem In categories

                If Not cat Is cat2 Then
                    ' Names are compared case-insensitively, so "News" and "news" count as
                    ' duplicates.
                    If cat.category_name.ToLower() = cat2.category_name.ToLower() _
                             AndAlso (cat.new_category_ref = String.Empty Or cat2.new_category_ref = String.Empty) _
                             AndAlso (cat.new_category_ref = String.Empty Or cat.new_category_ref = "-") _
                             AndAlso (cat2.new_category_ref = String.Empty Or cat2.new_category_ref = "-") Then
                        'je treba provest slouceni
                        'pozor: pri slucovani se kategorie nejvyssi hladiny hlubsi

                        If cat.category_ref_level = cat2.category_ref_level Then
                            'hlubsi je ta, ktera ma vyssi fic_id, podle toho se slouceni provede
                            If cat.fic_id > cat2.fic_id Then
                                ' Same level: the category with the higher fic_id is kept and the
                                ' other is redirected to it.
                                cat.new_category_ref = "-"
                                cat2.new_category_ref = cat.category_ref
                            Else
                                cat2.new_category_ref = "-"
                                cat.new_category_ref = cat2.category_ref
                            End If

                        Else
                            ' Different levels: the higher level is kept. For example, with levels
                            ' 1 and 4, the level-4 category stays and the level-1 one is merged
                            ' into it.
                            If cat.category_ref_level > cat2.category_ref_level Then
                                cat.new_category_ref = "-"
                                cat2.new_category_ref = cat.category_ref
                            ElseIf cat.category_ref_level < cat2.category_ref_level Then
                                cat2.new_category_ref = "-"
                                cat.new_category_ref = cat2.category_ref
                            End If
                        End If
                        If cat.new_category_ref = "-" Then
                            redirectMerged(categories, cat2)
                        Else
                            redirectMerged(categories, cat)
                        End If
                    End If
                End If
            Next
        Next

        For Each cat As DataCategoryItem In categories

            ' Only redirected categories are processed; kept ones ("-") and unpaired ones are
            ' skipped.
            If Not cat.new_category_ref = String.Empty And cat.new_category_ref <> "-" Then
                ' Each merge commits in its own transaction, so earlier merges stay even if a
                ' later one fails.
                doReplaceCategory(cat)
            End If
        Next

        ' The overall result reflects only the deletion step.
        Return DeleteImproperCategories()

    End Function

    ''' <summary>
    ''' categories redirected to the merged one are redirected to its new target
    ''' </summary>
    Private Sub redirectMerged(ByVal categories As List(Of DataCategoryItem), ByVal merged As DataCategoryItem)
        For Each c As DataCategoryItem In categories
            If c.new_category_ref = merged.category_ref Then
                c.new_category_ref = merged.new_category_ref
            End If
        Next
    End Sub

    ''' <summary>
    ''' zamení vsude v DB kategorii s danou referencí jinou kategorií
    ''' inkluzivní fic_category_user - odstrani vsechny dotycene zaznamy, ktere by mely duplicitní klíc
    ''' nebo by ukazovaly na neexistující kategorii
    ''' </summary>
    Private Function doReplaceCategory(ByVal cat As DataCategoryItem) As Boolean
        Dim sqlText As String = ""
        Try

            Dim transaction As OleDbTransaction = Nothing
            Using OleDbConnection As OleDbConnection = New System.Data.OleDb.OleDbConnection(_connString)

                ' All changes below share one transaction, so any failing step rolls back the
                ' whole merge of this category.
                OleDbConnection.Open()

                'zacneme transakci
                transaction = OleDbConnection.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)


                'zjistime, zda existuje kategorie, na kterou se prepojuji uzivatele, v tabulce fic_category_user
                Dim ExistsCategory As Boolean = False
                'radek pro debugger
                sqlText = "SELECT COUNT(*) FROM fic_category_user WHERE category_ref = ?"
                Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)

                    oleDbCommand.Parameters.Add(New OleDbParameter("new_category_ref", OleDbType.VarChar)).Value = cat.new_category_ref
                    oleDbCommand.Transaction = transaction
                    'radek pro debugger
                    Try
                        ' COUNT(*) greater than zero gives True.
                        ExistsCategory = CBool(oleDbCommand.ExecuteScalar())
                    Catch ex As Exception
                        Call LogWriter.WriteErrorLog("DataCategoryCleaning.doReplaceCategory (1) ", ex.ToString())
                        transaction.Rollback()
                        Return False
                    End Try
                End Using

                ' The target already has user rows, so moving the old rows of users who have the
                ' target already would create duplicate keys. Those rows are deleted; the rest are
                ' moved below.
                If ExistsCategory Then
                    'je treba smazat uzivatele nahrazovane kategorie, kteri uz maji cilovou kategorii
                    'radek pro debugger
                    sqlText = "DELETE FROM fic_category_user WHERE category_ref = ? AND EXISTS (SELECT * FROM fic_category_user t WHERE t.category_ref = ? AND t.fic_id = fic_category_user.fic_id AND t.user_login = fic_category_user.user_login)"
                    Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)

                        oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = cat.category_ref
                        oleDbCommand.Parameters.Add(New OleDbParameter("new_category_ref", OleDbType.VarChar)).Value = cat.new_category_ref
                        oleDbCommand.Transaction = transaction
                        'radek pro debugger
                        Try
                            oleDbCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            Call LogWriter.WriteErrorLog("DataCategoryCleaning.doReplaceCategory (2) ", ex.ToString())
                            transaction.Rollback()
                            Return False
                        End Try
                    End Using

                End If

                'je treba nahradit kategorii nahrazovanou kategorii v tabulce fic_category_user
                'radek pro debugger
                sqlText = "UPDATE fic_category_user SET category_ref = ? WHERE category_ref = ?"
                Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)

                    oleDbCommand.Parameters.Add(New OleDbParameter("new_category_ref", OleDbType.VarChar)).Value = cat.new_category_ref
                    oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = cat.category_ref
                    oleDbCommand.Transaction = transaction
                    'radek pro debugger
                    Try
                        oleDbCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Call LogWriter.WriteErrorLog("DataCategoryCleaning.doReplaceCategory (3) ", ex.ToString())
                        transaction.Rollback()
                        Return False
                    End Try
                End Using

                'nahrazuje se kategorie v tabulce fic_channel_item_category
                'radek pro debugger
                sqlText = "UPDATE fic_channel_item_category SET category_ref = ? WHERE category_ref = ?"
                ' Item links are moved in both branches.
                Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)

                    oleDbCommand.Parameters.Add(New OleDbParameter("new_category_ref", OleDbType.VarChar)).Value = cat.new_category_ref
                    oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = cat.category_ref
                    oleDbCommand.Transaction = transaction
                    'radek pro debugger
                    Try
                        oleDbCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Call LogWriter.WriteErrorLog("DataCategoryCleaning.doReplaceCategory (4) ", ex.ToString())
                        transaction.Rollback()
                        Return False
                    End Try
                End Using

                'mazani kategorie v tabulce fic_category
                'radek pro debugger
                sqlText = "DELETE FROM fic_category WHERE category_ref = ?"
                ' The category row is deleted last, after all links have been moved off it.
                Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)
                    oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = cat.category_ref
                    oleDbCommand.Transaction = transaction
                    'radek pro debugger
                    Try
                        oleDbCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Call LogWriter.WriteErrorLog("DataCategoryCleaning.doReplaceCategory (5) ", ex.ToString())
                        transaction.Rollback()
                        Return False
                    End Try
                End Using

                transaction.Commit()
                OleDbConnection.Close()
            End Using
        Catch ex As Exception
            ' This also catches failures to open, begin or commit. No explicit rollback is issued
            ' here.
            Call LogWriter.WriteErrorLog("DataCategoryCleaning.doReplaceCategory (6) ", ex.ToString())
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' nacita data z tabulky fic_category, vraci se seznam kategorii pro dalsi zpracovani
    ''' pokud neni mozno ziskat datove polozky, vraci se Nothing
    ''' </summary>
    Private Function readCategories() As List(Of DataCategoryItem)

        Dim categories As New List(Of DataCategoryItem)
        Dim cat As DataCategoryItem = Nothing
        'radek pro debugger
        Dim sqlText As String = ""
        ' A failure to open the connection is not caught here and reaches the caller.
        Using connection As OleDbConnection = New OleDbConnection(_connString)
            connection.Open()
            Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, connection)
                'radek pro debugger
                sqlText = "SELECT category_name, category_ref, configurable, fic_id FROM fic_category"
                oleDbCommand.CommandText = sqlText
                Try
                    Using reader As OleDbDataReader = oleDbCommand.ExecuteReader()
                        With reader
                            While .Read()
                                cat = New DataCategoryItem
                                cat.category_name = .Item(0).ToString()
                                cat.category_ref = .Item(1).ToString()
                                ' A NULL in configurable or fic_id makes the cast throw, so the
                                ' whole read returns Nothing.
                                cat.configurable = CBool(.Item(2))
                                cat.fic_id = CInt(.Item(3))
                                ' The level depends on category_ref and category_name, so both
                                ' must be set first.
                                cat.category_ref_level = setCategoryRefLevel(cat)
                                cat.new_category_ref = String.Empty
                                ' Rows end up in reverse read order. This decides which pair is
                                ' formed first when a name occurs more than twice.
                                categories.Insert(0, cat) 'doplni tak, aby implicitni nastaveni ref_level =1 bylo dole
                            End While
                        End With
                    End Using
                Catch ex As Exception
                    Call LogWriter.WriteErrorLog("DataCategoryCleaning.readCategories", ex.ToString())
                    connection.Close()
                    Return Nothing
                End Try
            End Using
            connection.Close()
        End Using

        Return categories

    End Function

    ''' <summary>
    ''' vraci hladinu kategorie
    ''' 1 Obecne kategorie
    ''' 2 Kategorie prirazene uzivatelim (nemaji definováný category_ref a pouzívají jako ref zadanou string kategorii)
    ''' 3 Soukromé kategorie prirazene za behu
    ''' 4 Vsechny ostatni
    ''' </summary>
    Private Function setCategoryRefLevel(ByVal cat As DataCategoryItem) As Integer

        ' The checks run in order, so the first match wins. A three-character ref equal to its
        ' upper-case form ("ABC", "A1B") is level 1 even if it also equals the name.
        If cat.category_ref.Length = 3 AndAlso cat.category_ref = cat.category_ref.ToUpper() Then
            Return 1
        End If

        If cat.category_ref = "ALTEVO" Then
            Return 1
        End If

        ' Level 2 is reached only when the ref is not already level 1.
        If cat.category_ref = cat.category_name Then
            Return 2
        End If

        If cat.category_ref.StartsWith("klic_s00") Then
            Return 3
        End If

        Return 4

    End Function

    ''' <summary>
    '''  mazani nechtenych kategorie: podle verze pozadovaneho vycisteni dat, pole viz deklarace,
    ''' funkce nedela nic, kdyz data neexistuji.
    ''' </summary>
    Private Function DeleteImproperCategories() As Boolean
        Dim DeletedCategories As String() = {"Cat1", "cat2", "ref"}
        ' This matters only if the list above is emptied.
        If DeletedCategories.Length = 0 Then
            Return True
        End If

        Try
            'radek pro debugger
            Dim sqlText As String

            Dim transaction As OleDbTransaction = Nothing
            ' All deletions share one transaction; a failure on any category rolls back the
            ' deletions of the others too.
            Using OleDbConnection As OleDbConnection = New System.Data.OleDb.OleDbConnection(_connString)

                OleDbConnection.Open()

                'zacneme transakci
                transaction = OleDbConnection.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)

                For Each CategoryRef As String In DeletedCategories

                    'zjistime, zda existuje kategorie urcena smazani ve fic_channel_item_category
                    Dim ExistsCategory As Boolean = True
                    'radek pro debugger
                    sqlText = "SELECT COUNT(*) FROM fic_channel_item_category WHERE category_ref = ?"
                    Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)

                        oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = CategoryRef
                        oleDbCommand.Transaction = transaction
                        'radek pro debugger
                        Try
                            ' COUNT(*) greater than zero gives True.
                            ExistsCategory = CBool(oleDbCommand.ExecuteScalar())
                        Catch ex As Exception
                            Call LogWriter.WriteErrorLog("DataCategoryCleaning.DeleteImproperCategories (1) ", _
                                                         String.Format("category_ref =""{0}""{1}{2}", CategoryRef, Environment.NewLine, ex.ToString()))
                            transaction.Rollback()
                            Return False
                        End Try
                    End Using

                    'kategorie byla nalezena ve fic_channel_item_category, preskakuje se
                    If ExistsCategory Then
                        ' A category still used by items is left whole: its users and its row both
                        ' stay.
                        Continue For
                    End If

                    'je treba smazat uzivatele odpovidajici nahrazovane kategorii
                    'radek pro debugger
                    sqlText = "DELETE FROM fic_category_user WHERE category_ref = ?"
                    ' User links are removed before the category row so no user row points to a
                    ' missing category.
                    Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)

                        oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = CategoryRef
                        oleDbCommand.Transaction = transaction
                        'radek pro debugger
                        Try
                            oleDbCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            Call LogWriter.WriteErrorLog("DataCategoryCleaning.DeleteImproperCategories (2) ", _
                                                         String.Format("category_ref =""{0}""{1}{2}", CategoryRef, Environment.NewLine, ex.ToString()))
                            transaction.Rollback()
                            Return False
                        End Try
                    End Using

                    'mazani kategorie v tabulce fic_category
                    'radek pro debugger
                    sqlText = "DELETE FROM fic_category WHERE category_ref = ?"
                    Using oleDbCommand As OleDbCommand = New OleDbCommand(sqlText, OleDbConnection)
                        oleDbCommand.Parameters.Add(New OleDbParameter("category_ref", OleDbType.VarChar)).Value = CategoryRef
                        oleDbCommand.Transaction = transaction
                        'radek pro debugger
                        Try
                            oleDbCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            Call LogWriter.WriteErrorLog("DataCategoryCleaning.DeleteImproperCategories (3) ", _
                                                         String.Format("category_ref =""{0}""{1}{2}", CategoryRef, Environment.NewLine, ex.ToString()))
                            transaction.Rollback()
                            Return False
                        End Try
                    End Using

                Next

                ' Commit happens once, after every listed category has been handled.
                transaction.Commit()
                OleDbConnection.Close()
            End Using
        Catch ex As Exception
            Call LogWriter.WriteErrorLog("DataCategoryCleaning.DeleteImproperCategories (4) ", ex.ToString())
            Return False
        End Try

        Return True

    End Function

End Class
End Namespace
