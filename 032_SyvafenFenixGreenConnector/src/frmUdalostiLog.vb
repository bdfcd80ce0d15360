Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient.Registr
Imports Microsoft.Win32
Imports Syvafen.Fenix.Pohl.Udalosti

Friend Class frmUdalostiLog

#Region "Promenne"


    ''' <summary>
    ''' This is the registry value name under which the minute filter is kept.
    ''' </summary>
    Private Const POCET_MINUT As String = "PocMinut"

    Private _conStrFx As String
    Private _hegCon As Connector
#End Region

#Region "Konstruktor"
    ' Parametr = objekt spolecneho pripojeni, neboli hlavni modul
    ' skrze ktery tento log spravime, ktery otevrel
    Public Sub New(ByVal connector As Connector)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _conStrFx = connector.ConStrFenix
        _hegCon = connector

        'nastav pozici na střed parentu
        Me.StartPosition = FormStartPosition.CenterParent

        ' Setting these values raises ValueChanged, but NaplnZobrazUdalosti returns at once
        ' because the window handle does not exist yet.
        Me.dtpOdData.Value = DateAdd(DateInterval.Day, -7, Now)
        Me.dtpDoData.Value = Now

        'nastav hodnoty enumu do combo boxu
        Me.cboTypUbalosti.DataSource = [Enum].GetValues(GetType(Udalost.ETypUdalosti))
    End Sub
#End Region


#Region "Metody"

    '''''' vsechny zbytecne a neuziteklne sloupce - vsechny schovej, ktere potrebujes, vsechny dej tak, jak chces ty - nazev, sirka, alignment atd
    Private Sub NastavHlavicku()


        With dgvUdalosti
            .AutoGenerateColumns = False
            .RowHeadersVisible = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AllowUserToResizeColumns = True

            ' The column indexes here and in ZobrazDetailUdalosti follow the property order of the
            ' list returned by DejSeznamUdalosti.
            .Columns(0).Visible = False

            With .Columns(1)
                .Width = 60
                .HeaderText = "Datum, čas"
                .DefaultCellStyle.Format = "dd.MM.yyyy HH:mm:ss"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(2)
                .Width = 60
                .HeaderText = "Uživatel"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(3)
                .Width = 60
                .HeaderText = "Počítač"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(4)
                .Width = 75
                .HeaderText = "Typ události"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns(5)
                .HeaderText = "Popis události"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' Content-based sizing replaces the widths set above.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

    End Sub


    'nacte a zobrazi udalosti do datagridu
    Private Sub NaplnZobrazUdalosti()

        ' pokud neni okno vytvorene, tak nelze volat metodu Invoke v tomto okne
        ' vyvolala se vyjimka
        If Me.IsHandleCreated = False Then Exit Sub

        Me.lblInfo.Text = "Probíhá plnění seznamu událostí - prosím vyčkejte ..."
        Me.lblInfo.Visible = True
        ' This paints the label before the blocking load starts.
        Me.Refresh()

        Me.Cursor = Cursors.WaitCursor

        With dgvUdalosti
            ' This must be True before binding, so that columns are regenerated from the new list.
            ' NastavHlavicku then turns it off again.
            .AutoGenerateColumns = True
            If rbtFiltrMinuty.Checked = True Then
                .DataSource = UdalostList.DejSeznamUdalosti(nudMinuty.Value, _
                     cboTypUbalosti.SelectedItem, txtPopisObsahuje.Text)
            Else
                ' The bounds are the start of the chosen first day and midnight after the chosen
                ' end day, ignoring the pickers' hidden time of day, so both days are included whole.
                .DataSource = UdalostList.DejSeznamUdalosti(dtpOdData.Value.Date, DateAdd(DateInterval.Day, 1, dtpDoData.Value.Date), _
                 cboTypUbalosti.SelectedItem, txtPopisObsahuje.Text)
            End If

            NastavHlavicku()

            'pozadi - jedna radka bila, druha zluta
            For i As Integer = 0 To .Rows.Count - 1
                If i Mod 2 = 0 Then .Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                'pokud je to chyba, tak nastav cervene pozadi, jinak zluta
                If Mid(.Rows(i).Cells(4).FormattedValue.ToString, 1, 4) = "ERR_" Then
                    ' This runs after the striping, so an error row is pink even on an even index.
                    .Rows(i).DefaultCellStyle.BackColor = Color.Pink
                End If
            Next


            If .Rows.Count > 0 Then
                ' Column 0 is hidden, and a hidden cell cannot become the current cell, so the
                ' first visible column is used.
                .CurrentCell = .Rows(0).Cells(1)
            End If

        End With

        'tuto metodu je treba volat, protoze jsme nenastavili property Selected v datasourcu!
        ' takze zobrazi popis udalosti - mozna by se nemusela volat, pokud zde aktivuje metodu 
        ' dgvUdalosti_SelectionChanged, tak by se stejne zavolala, ale neni to tak - proto je to zde treba
        ZobrazDetailUdalosti()

        lblInfo.Visible = False

        Me.Cursor = Cursors.Default

    End Sub

    'zobrazi detailni data aktualni udalosti
    Private Sub ZobrazDetailUdalosti()

        ' CurrentRow is Nothing when the grid is empty, and then all detail fields are cleared.
        If Me.dgvUdalosti.CurrentRow IsNot Nothing Then
            With Me.dgvUdalosti.CurrentRow

                txtDatumCas.Text = .Cells(1).FormattedValue.ToString
                txtUzivatel.Text = .Cells(2).FormattedValue.ToString
                txtPocitac.Text = .Cells(3).FormattedValue.ToString
                txtTypUdalosti.Text = .Cells(4).FormattedValue.ToString
                txtPopisUdalosti.Text = .Cells(5).FormattedValue.ToString


            End With
            ' The index is shown 1-based, for example the third of 120 rows shows "3/120".
            lblPocet.Text = Me.dgvUdalosti.CurrentRow.Index + 1 & "/" & Me.dgvUdalosti.Rows.Count.ToString
        Else
            lblPocet.Text = ""
            Me.txtDatumCas.Text = ""
            Me.txtUzivatel.Text = ""
            Me.txtPocitac.Text = ""
            Me.txtTypUdalosti.Text = ""
            Me.txtPopisUdalosti.Text = ""
        End If
    End Sub


    ''''''' zaznamenej nove zvoleny pocet minut filtru z nuppu
    Private Sub frmUdalostiLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The minute count is stored as a string and read back by CtiSpolReg in Load.
        PisSpolReg(POCET_MINUT, nudMinuty.Value.ToString, RegistryValueKind.String, Connector.SUB_KEY)
    End Sub

    Private Sub frmUdalostiLog_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see Escape even when a child control has focus.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    ''''''' nacti ulozeny pocet minut filtru do nuppu
    Private Sub frmUdalostiLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form is not visible yet, so nudMinuty_ValueChanged skips the reload here. A stored
        ' value outside 0 to 1440 is rejected by the control. With no stored value, 10 is used,
        ' not the designer's 5.
        Me.nudMinuty.Value = CtiSpolReg(POCET_MINUT, "10", Connector.SUB_KEY)

        Me.Cursor = Cursors.Default
    End Sub

    ' Save seznamu událostí do TXT souboru
    Private Sub btnUlozit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUlozit.Click

        'otevřít dialog Save File
        Dim sfdSaveLog As New SaveFileDialog()
        'nastavit adresář
        sfdSaveLog.InitialDirectory = CtiReg(My.Application.Info.AssemblyName, "SaveLogPath", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "")
        'nastavit název souboru - cást dle posledního režimu filtrování + datum + čas

        sfdSaveLog.FileName = "GC_" & _
        IIf(rbtFiltrMinuty.Checked, _
               Format(Now, "dd.MM.yyyy_HH.mm"), _
               Format(dtpOdData.Value, "dd.MM.yyyy") & "-" & Format(dtpDoData.Value, "dd.MM.yyyy") _
            ).ToString
        'nastavit vyhledávané typy souborů (filtr)
        sfdSaveLog.Filter = "Textové soubory|*.txt"
        'nastavit titulek dialogu
        sfdSaveLog.Title = "Uložení událostí Green Connectoru:"
        Dim adresar As String
        Dim stw As StreamWriter
        If sfdSaveLog.ShowDialog() = DialogResult.OK Then
            'ziskej nazev adresare, abys mohl zapsat posledni cestu do registru
            adresar = New IO.FileInfo(sfdSaveLog.FileName).DirectoryName
            'otevři soubor
            stw = New StreamWriter(sfdSaveLog.FileName, False)

            If stw IsNot Nothing Then
                'zaznamenej posledni zvolenou cestu pro tvorbu logu do registru
                PisReg(My.Application.Info.AssemblyName, "SaveLogPath", adresar, RegistryValueKind.String, "")

                Me.Cursor = Cursors.WaitCursor

                Me.lblInfo.Text = "Probíhá ukládání seznamu událostí do souboru - prosím vyčkejte ..."
                Me.lblInfo.Visible = True
                Me.Refresh()

                For Each radek As DataGridViewRow In dgvUdalosti.Rows
                    stw.Write(dejRadekUdalosti(radek))
                Next radek
                stw.Close()
                'uvolni soubor z pameti
                stw = Nothing
            End If
            Me.lblInfo.Visible = False

            ' Opening the file is offered only if it exists on disk.
            If New IO.FileInfo(sfdSaveLog.FileName).Exists = True Then
                Me.Cursor = Cursors.Default

                'ptej se uzivatele, jestli si chce zaznamenany soubor ihned zobrazit
                If MsgBox("Log byl uložen do souboru" & vbCrLf & sfdSaveLog.FileName & vbCrLf _
                               & vbCrLf & "Chcete ho nyní otevřít?", vbYesNo Or MsgBoxStyle.Question, "Dotaz") = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor

                    ' The path is quoted so that spaces survive. Shell does not wait for notepad,
                    ' so the cursor is reset straight afterwards.
                    Shell("notepad """ & sfdSaveLog.FileName & """", AppWinStyle.NormalFocus, False, -1)
                End If
            End If
            Me.Cursor = Cursors.Default
        End If

        sfdSaveLog = Nothing
    End Sub

    'vrati vyplneny prazdny textovy retezec reprezentujici cely radek dat aktualne zobrazovanych v datagridu
    Private Function dejRadekUdalosti(ByVal radek As DataGridViewRow) As String
        Dim vysledek As String = ""

        'projdi zadany radek a vyplň veškerý jeho aktivní obsah cells do vystupu
        For Each item As DataGridViewCell In radek.Cells
            ' Every cell is written, including the hidden column 0, and each value is followed by
            ' a pipe. For example, five cells give "a|b|c|d|e|".
            vysledek &= item.FormattedValue.ToString & "|"
        Next

        Return vysledek & vbCrLf 'odřádkuj si to

    End Function

    Private Sub btnVymazUdalosti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVymazUdalosti.Click
        ' The dialog gets the Fenix connection string taken from the connector.
        Dim vymazUdalostiDialog As New frmVymazUdalosti(Me._conStrFx)

        vymazUdalostiDialog.ShowDialog()
        ' The list is reloaded only when the delete dialog returns OK.
        If vymazUdalostiDialog.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.NaplnZobrazUdalosti()
        End If
        vymazUdalostiDialog.Dispose()
    End Sub

    Private Sub cboTypUbalosti_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTypUbalosti.SelectedIndexChanged
        NaplnZobrazUdalosti()
    End Sub

    Private Sub dtpDatumy_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpOdData.ValueChanged, dtpDoData.ValueChanged
        NaplnZobrazUdalosti()
    End Sub

    Private Sub dgvUdalosti_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvUdalosti.SelectionChanged
        ZobrazDetailUdalosti()
    End Sub

    Private Sub rbtFiltrDny_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtFiltrMinuty.CheckedChanged, rbtFiltrDny.CheckedChanged
        ' Only the inputs of the selected filter mode stay enabled.
        Me.nudMinuty.Enabled = Me.rbtFiltrMinuty.Checked
        dtpDoData.Enabled = Me.rbtFiltrDny.Checked
        dtpOdData.Enabled = Me.rbtFiltrDny.Checked
        NaplnZobrazUdalosti()
    End Sub

    Private Sub nudMinuty_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudMinuty.ValueChanged
        ' This is false while the form is hidden, for example during Load, so changing the value
        ' then does not query the events.
        If Me.dgvUdalosti.CanFocus Then
            NaplnZobrazUdalosti()
        End If
    End Sub

    Private Sub txtPopisObsahuje_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPopisObsahuje.GotFocus
        ' The whole text is selected, so typing replaces the previous filter.
        Me.txtPopisObsahuje.SelectAll()
    End Sub

    Private Sub txtPopisObsahuje_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPopisObsahuje.KeyDown
        ' The text filter is applied on Enter, not on each keystroke.
        If e.KeyCode = Keys.Enter Then
            Me.NaplnZobrazUdalosti()
        End If
    End Sub
#End Region
End Class
