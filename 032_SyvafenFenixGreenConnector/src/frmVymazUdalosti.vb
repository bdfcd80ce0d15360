' A confirmation dialog that deletes heg_log rows older than a cutoff chosen with radio buttons,
' then shows the deleted count and logs it. The form runs its own DELETE over the Fenix connection
' string passed to its constructor.
Imports System.Data.OleDb


''' <summary>
''' Formulář pro výmaz starých událostí z logu.
''' </summary>
Friend Class frmVymazUdalosti
    Private _conStrFx As String = ""
    
    Friend Sub New(ByVal conStrFx As String)

        ' Toto volání je vyžadováno Návrhářem.
        InitializeComponent()

        ' Přidejte jakékoli inicializace za volání InitializeComponent().
        _conStrFx = conStrFx
    End Sub

    Private Sub VymazUdalosti()
        ' If none of the three options is checked, the cutoff stays at the current moment, so
        ' every row dated before now is deleted.
        Dim datumOd As DateTime = Now
        If rbtVymazDen.Checked = True Then
            datumOd = DateAdd(DateInterval.Day, -1, Now)
        ElseIf rbtVymazTyden.Checked = True Then
            datumOd = DateAdd(DateInterval.Day, -7, Now)
        ElseIf rbtVymazMesic.Checked = True Then
            ' With the month option run at 14:00, rows dated before 14:00 on the same day of the
            ' previous month are removed.
            datumOd = DateAdd(DateInterval.Month, -1, Now)
        End If

        Using connFx As OleDbConnection = New OleDbConnection(_conStrFx)
            connFx.Open()
            Using cmd As OleDbCommand = New OleDbCommand("DELETE heg_log WHERE datum<?", connFx)
                cmd.Parameters.Add(New OleDbParameter("datum", OleDbType.Date)).Value = datumOd
                Dim DelCount As Integer
                DelCount = cmd.ExecuteNonQuery()
                MsgBox("Počet odmazaných událostí: " & DelCount.ToString, MsgBoxStyle.Information, "Info")
                Connector.LogToDb(Udalost.ETypUdalosti.Neurčeno, "Bylo odmazáno " & DelCount.ToString & " událostí z logu (od data " & datumOd.ToString("dd.MM.yyyy HH:mm") & ")")
            End Using
        End Using
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. The dialog result is set to OK only after the deletion
    ''' returns, so an exception from VymazUdalosti leaves the dialog result unset.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If MsgBox("Opravdu chcete vymazat událsoti ve zvoleném rozsahu?", MsgBoxStyle.Question _
                                                                        Or MsgBoxStyle.YesNo _
                                                                        Or MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.Yes Then
            VymazUdalosti()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
