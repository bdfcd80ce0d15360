' Shows a Windows Forms inbox of messages loaded from a web service for a date range, optionally
' limited to one accounting unit, and lets the user open a message's detail or save a C108 request
' into Výkaznictví. Every service call first gets connection data through
' WsPripojovac.DejPripojovaciUdaje, using the certificate field when
' PrihlasenaOsobaUSP.CertifikatCsuisAktivni is set and the name/password fields otherwise. The
' same flag picks between the Inbox54 and Inbox52 envelopes. After the list is bound to the grid,
' NastavHlavicku formats the columns. Detail requests go through ZobrazDetailZpravy, which sends
' C108 rows to UlozitZadankuPKZdoUCV unless Nastaveni.Globalni.VynechatPKZ is set.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports System.Security.Cryptography.X509Certificates

Public Class frmInbox
    ''' <summary>
    ''' Login name and password, used together with LogHeslo when the certificate mode is off; both
    ''' start empty and are passed to DejPripojovaciUdaje before each service call.
    ''' </summary>
    Private LogJmeno As String = ""
    Private LogHeslo As String = ""
    ''' <summary>
    ''' Certificate used instead of LogJmeno/LogHeslo when PrihlasenaOsobaUSP.CertifikatCsuisAktivni
    ''' is set.
    ''' </summary>
    Private CsuisCertifikat As X509Certificate2 = Nothing

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cboStavZpravy.SelectedIndex = 1
        ' With state index 1, the "only index 0" test in ZobrazitSeznamZprav passes False until
        ' the user changes the state combo.
        cboTypZpravy.SelectedIndex = 2
        ' Only a responsible person gets the list of assigned units; otherwise the unit combo
        ' stays unbound.
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then cboUcetniJednotka.DataSource = PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ()
        ' The default filter covers the last 14 days up to the current moment.
        dtpOd.Value = DateAdd(DateInterval.Day, -14, Now)
        dtpDo.Value = Now
        ' The form receives key events before its child controls do.
        Me.KeyPreview = True
    End Sub


    ''' <summary>
    ''' Formats the grid columns after the data has been bound. RowHeadersVisible serves as a "not
    ''' yet formatted" flag: the first run turns it off, so later refreshes leave the column setup
    ''' alone. The indexes assume the bound list has at least nine columns in a fixed order.
    ''' </summary>
    Private Sub NastavHlavicku()
        With dgvInbox
            If Not .RowHeadersVisible Then Exit Sub

            .AutoGenerateColumns = False
            .RowHeadersVisible = False

            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


            ' Column 0 holds the message id that ZobrazDetailZpravy and UlozitZadankuPKZdoUCV read
            ' from Cells(0), so it is hidden but must stay first.
            .Columns(0).Visible = False


            ' Column 7 has no width set, so under Fill mode it takes the space the fixed-width
            ' columns leave over.
            With .Columns(7)
                .HeaderText = "Název - zpráva"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns(1)
                .Width = 40
                .HeaderText = "Ref.Id"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)
                .Width = 75
                .HeaderText = "IČO"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(3)
                .Width = 110
                .HeaderText = "Vytvořeno"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(4)
                .Width = 110
                .HeaderText = "Publikováno"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(5)
                .Width = 50
                .HeaderText = "Stav"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            ' Column 6 is the message type, the cell compared with "C108" when choosing between
            ' showing a detail and saving a request.
            With .Columns(6)
                .Width = 50
                .HeaderText = "Typ"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(8)
                .Width = 60
                .HeaderText = "Návr.kód"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        End With
    End Sub

    Private Sub ZobrazitSeznamZprav()
        ' This check reads ZodpovednaOsoba directly, so it expects a responsible person to be
        ' logged in.
        If PrihlasenaOsobaUSP.ZodpovednaOsoba.UcetniJednotky.Count = 0 Then
            MsgBox("Zodpovědná osoba <" & PrihlasenaOsobaUSP.ZodpovednaOsoba.Prijmeni & " " & PrihlasenaOsobaUSP.ZodpovednaOsoba.Jmeno & "> nemá přiřazené žádné účetní jednotky", MsgBoxStyle.Exclamation, "Nelze zobrazit obsah Inboxu")
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' Connection data is obtained before any UI change, so a cancelled or failed prompt
        ' returns with the grid and cursor untouched.
        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            If Not WsPripojovac.DejPripojovaciUdaje(CsuisCertifikat) Then Exit Sub
        Else
            If Not WsPripojovac.DejPripojovaciUdaje(LogJmeno, LogHeslo) Then Exit Sub
        End If

        Dim objInbox As New WsInbox
        Cursor = Cursors.WaitCursor

        Dim cTriditko As String
        Dim sIco As Decimal
        Dim ResponseObal_52 As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52.EnvelopeType
        Dim ResponseObal_54 As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.EnvelopeType

        If rbtUjVybrana.Checked AndAlso cboUcetniJednotka.SelectedItem IsNot Nothing Then sIco = CType(cboUcetniJednotka.SelectedItem, Bussines.UcetniJednotka).ICO

        lblNacitaSe.Visible = True
        ' The grid is cleared and the form repainted before the blocking service call, so the
        ' "loading" label actually shows.
        dgvInbox.DataSource = Nothing
        dgvInbox.Refresh()
        Refresh()

        cTriditko = ""

        Dim SeznamPrirazenychUJ As List(Of Bussines.UcetniJednotka)
        SeznamPrirazenychUJ = PrihlasenaOsobaUSP.ZodpovednaOsoba.DejSeznamPrirazenychUJ

        ' This second check uses the license-filtered list, which also supplies the unit for the
        ' envelope below, so it must not be empty.
        If SeznamPrirazenychUJ.Count = 0 Then
            MsgBox("Zodpovědná osoba <" & PrihlasenaOsobaUSP.ZodpovednaOsoba.Prijmeni & " " & PrihlasenaOsobaUSP.ZodpovednaOsoba.Jmeno & "> nemá přiřazené žádné účetní jednotky dle licenčního oprávnění pro úlohu Výkaznictví", MsgBoxStyle.Exclamation, "Nelze zobrazit obsah Inboxu")
            lblNacitaSe.Visible = False
            Cursor = Cursors.Default
            Exit Sub
        End If

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            ' The envelope is built for the first assigned unit, with a GUID stripped of hyphens
            ' (32 hex characters) as its identifier.
            ResponseObal_54 = TvurceXML.DejKomunikacniObalku_Inbox54(New Object, PrihlasenaOsobaUSP.ZodpovednaOsoba, Replace(Guid.NewGuid.ToString, "-", ""), New UcetniJednotka(SeznamPrirazenychUJ(0).ICO))

            ' Arguments: the date range, True only when state index 0 is chosen, and the unit
            ' filter. When the combo is enabled, Val reads the leading number of its text, so
            ' "12345678 ..." gives 12345678 and text with no leading number gives 0, the same
            ' value sent when the combo is disabled.
            dgvInbox.DataSource = objInbox.NacistInboxWS(ResponseObal_54, CsuisCertifikat, dtpOd.Value, dtpDo.Value, _
                                            IIf(cboStavZpravy.SelectedIndex = 0, True, False), _
                                            IIf(cboUcetniJednotka.Enabled, Val(cboUcetniJednotka.Text), 0), cTriditko, pgbPrubeh)

        Else
            ResponseObal_52 = TvurceXML.DejKomunikacniObalku_Inbox52(New Object, PrihlasenaOsobaUSP.ZodpovednaOsoba, Replace(Guid.NewGuid.ToString, "-", ""), New UcetniJednotka(SeznamPrirazenychUJ(0).ICO))

            dgvInbox.DataSource = objInbox.NacistInboxWS(ResponseObal_52, LogJmeno, LogHeslo, dtpOd.Value, dtpDo.Value, _
                                            IIf(cboStavZpravy.SelectedIndex = 0, True, False), _
                                            IIf(cboUcetniJednotka.Enabled, Val(cboUcetniJednotka.Text), 0), cTriditko, pgbPrubeh)

        End If
        NastavHlavicku()

        ' This only draws a descending arrow on the column header and does not re-sort the rows;
        ' the order comes from the service.
        dgvInbox.Columns("DatumVytvoreni").HeaderCell.SortGlyphDirection = SortOrder.Descending

        If dgvInbox.RowCount > 0 Then dgvInbox.SelectedRows(0).Selected = True
        lblNacitaSe.Visible = False
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the selected message in a modal frmInboxDetail, filled from the service result. C108
    ''' rows go to the save path instead, unless PKZ handling is turned off.
    ''' </summary>
    Private Sub ZobrazDetailZpravy()
        If dgvInbox.CurrentRow Is Nothing Then
            MsgBox("Není vybrána žádná zpráva", MsgBoxStyle.Exclamation, "Pozor")
            Exit Sub
        End If

        ' The same condition decides the button caption in dgvInbox_SelectionChanged, so the
        ' caption and the action stay in agreement.
        If Not Nastaveni.Globalni.VynechatPKZ AndAlso dgvInbox.CurrentRow.Cells(6).Value = "C108" Then
            UlozitZadankuPKZdoUCV()
            Exit Sub
        End If

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            If Not WsPripojovac.DejPripojovaciUdaje(CsuisCertifikat) Then Exit Sub
        Else
            If Not WsPripojovac.DejPripojovaciUdaje(LogJmeno, LogHeslo) Then Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim objInbox As New WsInbox
        ' The state object is passed into the service call and then handed to the detail form as
        ' IbZpravaStav.
        Dim stav As New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54.StavZpracovaniType
        Dim sError As String = ""

        Dim ZpravaDetail As InboxStavZpracovani

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            ZpravaDetail = objInbox.NacistVybranouZpravuWS(CStr(dgvInbox.CurrentRow.Cells(0).Value), CsuisCertifikat, sError, stav)
        Else
            ZpravaDetail = objInbox.NacistVybranouZpravuWS(CStr(dgvInbox.CurrentRow.Cells(0).Value), LogJmeno, LogHeslo, sError, stav)
        End If

        Dim frmDetail As New frmInboxDetail()
        With frmDetail
            .IbZpravaStav = stav
            .dgvDetaily.DataSource = ZpravaDetail.DetailyZpracovani
            .StartPosition = FormStartPosition.CenterParent
            .txtId.Text = ZpravaDetail.Id
            .txtNazev.Text = ZpravaDetail.Nazev
            .txtPopis.Text = ZpravaDetail.Popis
            .txtTyp.Text = ZpravaDetail.Typ
            .txtRefIdPrenosu.Text = ZpravaDetail.RefIdPrenosu

            ' This blocks the UI thread for 900 ms while the wait cursor is still shown.
            System.Threading.Thread.Sleep(900)

            Cursor = Cursors.Default
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Loads the selected C108 request and stores it in Výkaznictví. Nothing is stored if the load
    ''' returns Nothing or if the same request already exists there.
    ''' </summary>
    Private Sub UlozitZadankuPKZdoUCV()
        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            If Not WsPripojovac.DejPripojovaciUdaje(CsuisCertifikat) Then Exit Sub
        Else
            If Not WsPripojovac.DejPripojovaciUdaje(LogJmeno, LogHeslo) Then Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim objInbox As New WsInbox
        Dim sError As String = ""

        Dim ZpravaDetail As InboxZadankaPKZ

        If PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            ZpravaDetail = objInbox.NacistVybranouZpravuWS_PKZ(CStr(dgvInbox.CurrentRow.Cells(0).Value), CsuisCertifikat, sError)
        Else
            ZpravaDetail = objInbox.NacistVybranouZpravuWS_PKZ(CStr(dgvInbox.CurrentRow.Cells(0).Value), LogJmeno, LogHeslo, sError)
        End If

        If ZpravaDetail Is Nothing Then Exit Sub
        ' A request already stored is reported and skipped, so saving the same message twice does
        ' not create a duplicate.
        If ZpravaDetail.JeUlozenaVeVykaznictvi() Then
            Cursor = Cursors.Default
            MsgBox("Žádanka " & ZpravaDetail.ZadankaIdentifikace & " pro IČO " & ZpravaDetail.IC & " již ve Výkaznictví existuje. Žádanku nelze uložit do Výkaznictví!", MsgBoxStyle.Exclamation, "Nelze uložit žádanku PKZ")
            Exit Sub
        End If
        ' The return value is the only success signal; a failure just shows a message.
        Dim bUlozeno As Boolean = ZpravaDetail.UlozitDoVykaznictvi(Nothing)

        Cursor = Cursors.Default

        If Not bUlozeno Then
            MsgBox("Žádanku " & ZpravaDetail.ZadankaIdentifikace & " pro IČO " & ZpravaDetail.IC & " se nepodařilo uložit do Výkaznictví!", MsgBoxStyle.Exclamation, "Nezdařené uložení žádanky PKZ")
        End If
    End Sub


    ''' <summary>
    ''' Moves the start date by PocetDni and always resets the end to start + 7 days. For example, a
    ''' start on day 1 shifted by 7 becomes day 8 with the end on day 15, so the first shift turns
    ''' the default 14-day window into a 7-day one.
    ''' </summary>
    Private Sub PosunDatumyFiltru(ByVal PocetDni As Integer)
        dtpOd.Value = DateAdd(DateInterval.Day, PocetDni, dtpOd.Value)
        dtpDo.Value = DateAdd(DateInterval.Day, 7, dtpOd.Value)
    End Sub


#Region "Udalosti"

    ''' <summary>
    ''' Saves the form's state when it closes.
    ''' </summary>
    Private Sub frmInbox_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        FormStateSaver.Ulozit(Me)
    End Sub

    Private Sub frmInbox_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Helper.ZobrazTema(Me, "Inbox.htm")
    End Sub

    Private Sub frmInbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dgvInbox.BackgroundColor = System.Drawing.Color.FromArgb(Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni.Lokalni.GridBackColor)
    End Sub

    ''' <summary>
    ''' The combo's Enabled state is also what ZobrazitSeznamZprav tests to decide whether to filter
    ''' by unit.
    ''' </summary>
    Private Sub rbtUj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtUjVsechny.CheckedChanged, rbtUjVybrana.CheckedChanged
        cboUcetniJednotka.Enabled = rbtUjVybrana.Checked
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ZobrazitSeznamZprav()
    End Sub


    Private Sub btnDetailZpravy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailZpravy.Click
        ZobrazDetailZpravy()
    End Sub

    ''' <summary>
    ''' A double-click follows the same path as the detail button, including the C108 save branch.
    ''' </summary>
    Private Sub dgvInbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvInbox.DoubleClick
        btnDetailZpravy_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The position label is refreshed on row add, row removal and selection change, so it stays
    ''' current after every rebind.
    ''' </summary>
    Private Sub dgvInbox_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvInbox.RowsAdded
        lblPoziceInbox.Text = mdiMain.DejPoziciRadku(dgvInbox, "pozice")
    End Sub

    Private Sub dgvInbox_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvInbox.RowsRemoved
        lblPoziceInbox.Text = mdiMain.DejPoziciRadku(dgvInbox, "pozice")
    End Sub

    Private Sub dgvInbox_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvInbox.SelectionChanged
        lblPoziceInbox.Text = mdiMain.DejPoziciRadku(dgvInbox, "pozice")
        ' When PKZ handling is off, the caption is never changed here.
        If Not Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni.Globalni.VynechatPKZ Then
            If dgvInbox.CurrentRow Is Nothing Then
                btnDetailZpravy.Text = "  &Zobrazit zprávu ..."
                Exit Sub
            End If
            If dgvInbox.CurrentRow.Cells(6).Value = "C108" Then
                btnDetailZpravy.Text = "Uložit do Výkaznictví"
            Else
                btnDetailZpravy.Text = "  &Zobrazit zprávu ..."
            End If
        End If
    End Sub

    Private Sub lblWeekNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWeekNext.Click
        PosunDatumyFiltru(7)
    End Sub

    Private Sub lblWeekPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWeekPrevious.Click
        PosunDatumyFiltru(-7)
    End Sub

    ''' <summary>
    ''' Restores the default cursor when the pointer leaves either week arrow.
    ''' </summary>
    Private Sub lblWeekNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWeekNext.MouseLeave, lblWeekPrevious.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The pan cursors show which way the week shift moves the date filter.
    ''' </summary>
    Private Sub lblWeekNext_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblWeekNext.MouseMove
        Cursor = Cursors.PanEast
    End Sub

    Private Sub lblWeekPrevious_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblWeekPrevious.MouseMove
        Cursor = Cursors.PanWest
    End Sub

#End Region


End Class
