' Fills a DataGridView with the current user's channel items, grouped under title rows by how many
' weeks or months ago each item was published, and lets a row be marked read or unread. GetList
' loads the items through InfoChannelDataPersistor into the shared listData, and GetHtmlText and
' GetLink later search that list by guid, so GetList must run first. A group header is added only
' while the shared _dateIntervalLevel rises within one GetList pass. Because of this, items must
' arrive newest first; an item older than every group seen so far is the only kind that gets a new
' header. The column index and tag constants define the grid layout that callers read back.
Namespace Fenix.InfoChannel

Class InfoChannelItemListGUI
    ''' <summary>
    ''' This indent is added in GetList and again in AddDataRow, so item text is shown with ten
    ''' leading spaces, while title rows have none.
    ''' </summary>
    Const TextIndent As String = "     "

    ''' <summary>
    ''' Holds the highest group already headed in the current pass: -1 for none, 0 to 3 for weeks
    ''' ago, 4 for last month and 5 for older.
    ''' </summary>
    Private Shared _dateIntervalLevel As Integer
    Private Shared listData As List(Of Item)

    Public Shared Sub GetList(ByVal ConnString As String, ByVal dgv As DataGridView)
        Dim dataPersistor As New InfoChannelDataPersistor
        listData = dataPersistor.GetChannelItems(ConnString, UserSettings.UserLogin)
        If listData.Count > 0 Then
            ' The level is reset to -1 so that the first visible item always gets a header. When
            ' the list is empty, the level is not reset.
            _dateIntervalLevel = -1
            Dim today As Date = DateTime.Today
            For Each recItem In listData
                ' Items are compared by date only. An item becomes visible on its validFrom day
                ' and stays visible through its validTo day, and validTo is ignored when it is not
                ' specified.
                Dim isValid As Boolean = Date.Compare(recItem.validFrom.Date, today) <= 0
                If recItem.validToSpecified Then
                    If Date.Compare(recItem.validTo.Date, today) < 0 Then isValid = False
                End If
                If isValid Then
                    SetDateInterval(dgv, recItem.pubDate)
                    AddDataRow(dgv, TextIndent & recItem.title, recItem.guid, Not recItem.WasOpened)
                End If
            Next
        End If
    End Sub

    'pro omezované intervaly (týdny 0-3, měsíc 1)
    Private Shared Sub SetDateInterval(ByVal dgv As DataGridView, ByVal pubDate As Date)
        Dim actDate As Date = Date.Today
        ' With Monday as the first day of the week, this counts the Mondays crossed rather than
        ' 7-day spans. For example, an item published on a Sunday and seen on the next Monday
        ' gives 1, which means "last week".
        Dim pubdateDif As Long = DateDiff(DateInterval.WeekOfYear, pubDate.Date, actDate, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)

        If pubdateDif = 0 And _dateIntervalLevel < 0 Then
            AddTitleRow(dgv, "Tento týden")
            _dateIntervalLevel = 0
            Exit Sub
        End If

        If pubdateDif = 1 And _dateIntervalLevel < 1 Then
            AddTitleRow(dgv, "Minulý týden")
            _dateIntervalLevel = 1
            Exit Sub
        End If

        If pubdateDif = 2 And _dateIntervalLevel < 2 Then
            AddTitleRow(dgv, "Před dvěma týdny")
            _dateIntervalLevel = 2
            Exit Sub
        End If

        If pubdateDif = 3 And _dateIntervalLevel < 3 Then
            AddTitleRow(dgv, "Před třemi týdny")
            _dateIntervalLevel = 3
            Exit Sub
        End If

        ' This line is reached for items four or more weeks old, or when the week group is already
        ' headed. It counts calendar month boundaries crossed, so an item from 31 January seen on
        ' 1 February gives 1. A result of 0, or a negative result for a future pubDate, adds no
        ' header, and the item stays under the previous one.
        Dim pubdateMonthDif = DateDiff(DateInterval.Month, pubDate.Date, actDate, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)
        If pubdateMonthDif = 1 And _dateIntervalLevel < 4 Then
            AddTitleRow(dgv, "Minulý měsíc")
            _dateIntervalLevel = 4
            Exit Sub
        End If

        If pubdateMonthDif > 1 And _dateIntervalLevel < 5 Then
            AddTitleRow(dgv, "Starší")
            _dateIntervalLevel = 5
        End If
    End Sub

    ''' <summary>
    ''' The data column gets TagRowTitle instead of a guid, which is what separates title rows from
    ''' item rows. The group column gets the expanded flag, which matches the expand icon.
    ''' </summary>
    Private Shared Sub AddTitleRow(ByVal dgv As DataGridView, ByVal rowText As String)
        With dgv
            .Rows.Add()
            Dim rowIndex As Integer = .Rows.Count - 1
            .Rows(rowIndex).Cells(colIndexIcon).Value = My.Resources.dgvRowExpand
            .Rows(rowIndex).Cells(colIndexVisibleText).Value = rowText
            .Rows(rowIndex).Cells(colIndexRowData).Value = TagRowTitle
            .Rows(rowIndex).Cells(colIndexGroupFlags).Value = TagCellExpandTitle
        End With
    End Sub

    ''' <summary>
    ''' The data column holds the item guid that GetHtmlText, GetLink and the Set methods use as
    ''' their key. The flags column holds "1" for unread and "0" for read.
    ''' </summary>
    Private Shared Sub AddDataRow(ByVal dgv As DataGridView, ByVal rowText As String, ByVal ID As String, ByVal NewItem As Boolean)
        With dgv
            .Rows.Add()
            Dim rowIndex As Integer = .Rows.Count - 1
            .Rows(rowIndex).Cells(colIndexIcon).Value = My.Resources.dgvRowNoIcon
            .Rows(rowIndex).Cells(colIndexVisibleText).Value = TextIndent & rowText
            .Rows(rowIndex).Cells(colIndexRowData).Value = ID
            If NewItem Then
                .Rows(rowIndex).Cells(colIndexDataFlags).Value = TagCellNewItem
            Else
                .Rows(rowIndex).Cells(colIndexDataFlags).Value = TagCellOldItem
            End If

        End With
    End Sub


    ''' <summary>
    ''' The grid changes only when the save reports success, so the row never shows a state that was
    ''' not stored. A regular-weight font marks the row as read.
    ''' </summary>
    Public Shared Sub SetItemRowAsOpened(ByVal ConnString As String, ByVal dgv As DataGridView, ByVal rowIndex As Integer, ByVal itemGuid As String)
        Dim itemDataPersistor As New InfoChannelDataPersistor
        If itemDataPersistor.SaveChannelItemUserData(ConnString, itemGuid, True, Nothing) Then
            With dgv.Rows(rowIndex)
                .Cells(colIndexVisibleText).Style.Font = New Font("Verdana", 10)
                .Cells(colIndexDataFlags).Value = TagCellOldItem
            End With
        End If
    End Sub

    ''' <summary>
    ''' This mirrors SetItemRowAsOpened: it stores "not opened" and then sets a bold font and the
    ''' new-item flag.
    ''' </summary>
    Public Shared Sub SetItemRowAsNew(ByVal ConnString As String, ByVal dgv As DataGridView, ByVal rowIndex As Integer, ByVal itemGuid As String)
        Dim itemDataPersistor As New InfoChannelDataPersistor
        If itemDataPersistor.SaveChannelItemUserData(ConnString, itemGuid, False, Nothing) Then
            With dgv.Rows(rowIndex)
                .Cells(colIndexVisibleText).Style.Font = New Font("Verdana", 10, FontStyle.Bold)
                .Cells(colIndexDataFlags).Value = TagCellNewItem
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty guid gives an empty string. Any other guid must belong to an item loaded by the
    ''' most recent GetList call, because the search only covers that cached list.
    ''' </summary>
    Public Shared Function GetHtmlText(ByVal itemGuid As String) As String
        If itemGuid = "" Then
            Return ""
        Else
            Return listData.Find(Function(recItem As Item) recItem.guid = itemGuid).GetHtmlTextString()
        End If
    End Function

    Public Shared Function GetLink(ByVal itemGuid As String) As String
        If itemGuid = "" Then
            Return ""
        Else
            Return listData.Find(Function(recItem As Item) recItem.guid = itemGuid).link
        End If
    End Function

    ''' <summary>
    ''' Collapse/expand and new/old share the values "0" and "1". They stay distinct only because
    ''' they are written to different columns: the group flags column and the data flags column.
    ''' </summary>
    Public Const TagCellCollapseTitle As String = "0"
    Public Const TagCellExpandTitle As String = "1"
    Public Const TagCellNewItem As String = "1"
    Public Const TagCellOldItem As String = "0"
    Public Const TagRowTitle As String = ">"
    Public Const TagRowDescriptionArea As String = "#"

    Public Const colIndexIcon As Integer = 0
    Public Const colIndexVisibleText As Integer = 1
    Public Const colIndexRowData As Integer = 2
    Public Const colIndexGroupFlags As Integer = 3
    Public Const colIndexDataFlags As Integer = 4

End Class

End Namespace
