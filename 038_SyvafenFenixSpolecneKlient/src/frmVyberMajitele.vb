''' <summary>
''' A modal dialog where the user picks a year and then an owner for that year. Both lists come from
''' the database at ConnString, so that field must be set before the form loads. Loading fills the
''' year list and selects a year. That selection raises cboRok_SelectedIndexChanged, which reloads
''' the owner list for that year. OK saves the owner's list position and the year text through
''' Registr, so the next opening can restore them.
''' </summary>
Public Class frmVyberMajitele

    Friend ConnString As String = ""

    Private Sub NaplnitSeznamRoku()
        Dim strSQL As String = "SELECT DISTINCT rok FROM uc_majitel ORDER BY rok"
        Dim defRok As Integer
        Using Konekce As New OleDb.OleDbConnection(ConnString)
            Konekce.Open()
            Using sCmd As New OleDb.OleDbCommand(strSQL, Konekce)
                Using sDr As OleDb.OleDbDataReader = sCmd.ExecuteReader
                    Do While sDr.Read
                        Me.cboRok.Items.Add(sDr(0))
                    Loop
                End Using
            End Using
            Konekce.Close()
        End Using
        ' The default year is the stored LastMajYear, or the current year if nothing is stored
        ' yet.
        defRok = CInt(Registr.CtiReg("Nastav", "LastMajYear", Format(Now, "yyyy"), ""))
        With Me.cboRok
            .Text = CStr(defRok)
            ' If the stored year is not in the list, setting Text leaves SelectedIndex at -1, so
            ' the last year is picked instead. The query sorts years ascending, so that is the
            ' latest one: a stored 2019 with rows 2020 to 2023 selects 2023. Either selection
            ' fires SelectedIndexChanged, which fills the owners.
            If .SelectedIndex < 0 Then
                .SelectedIndex = (.Items.Count - 1)
            End If
        End With
    End Sub

    Private Sub NaplnitSeznamMajitelu(ByVal vRok As Short)
        Dim strSQL As String = "SELECT m.ico,naz_org FROM majitel m,apl_maj a, uc_majitel um WHERE m.ico=a.ico AND m.ico = um.ico AND id_apl=1"
        strSQL &= " AND typ_org IN ('R','P') AND rizeni IN ('M', 'C')"
        ' The year is a Short, so its text is appended to the query directly.
        strSQL &= " AND rok=" & vRok.ToString
        strSQL &= " ORDER BY naz_org"
        Me.cboMajitel.Items.Clear()
        Using Konekce As New OleDb.OleDbConnection(ConnString)
            Konekce.Open()
            Dim lastMajId As Integer
            Using sCmd As New OleDb.OleDbCommand(strSQL, Konekce)
                Using sDr As OleDb.OleDbDataReader = sCmd.ExecuteReader
                    Do While sDr.Read
                        Me.cboMajitel.Items.Add(sDr(0) & " - " & sDr(1))
                    Loop
                End Using
            End Using
            Konekce.Close()
            ' LastMaj holds a list position, not an ico. If the owner list changes between runs,
            ' the same position can point to a different owner.
            lastMajId = CInt(Registr.CtiReg("Nastav", "LastMaj", "0", ""))
            ' The stored position is only applied when it lies within the list. For example, a
            ' stored 5 with three owners leaves nothing selected.
            If Me.cboMajitel.Items.Count > lastMajId Then
                Me.cboMajitel.SelectedIndex = lastMajId
            End If
        End Using
    End Sub

    Private Sub frmVyberMajitele_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NaplnitSeznamRoku()
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SelectedIndex is -1 when no owner is chosen, and that value is stored as is.
        Registr.PisReg("Nastav", "LastMaj", Format(Me.cboMajitel.SelectedIndex, ""), Microsoft.Win32.RegistryValueKind.String, "")
        Registr.PisReg("Nastav", "LastMajYear", Format(Me.cboRok.Text, ""), Microsoft.Win32.RegistryValueKind.String, "")
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cboRok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged
        ' CShort requires the year text to be numeric.
        NaplnitSeznamMajitelu(CShort(Me.cboRok.Text))
    End Sub

    Private Sub cboRok_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboRok.KeyPress
        ' Enter is turned into Tab so focus moves to the next control.
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cboMajitel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMajitel.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
