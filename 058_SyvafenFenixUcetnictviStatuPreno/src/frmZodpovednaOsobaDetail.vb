' A form for viewing, creating, editing and deactivating one ZodpovednaOsoba record held in ZO. It
' fills text boxes, a Fenix user combo and two grids of assigned and unassigned accounting units
' from ZO, and Ulozit copies the controls back before calling DbUlozit. Every handler shares ZO,
' and every handler that loads or edits data ends in SetFormState, which turns the mode into
' IsChanged for the prompt shown when the form closes. The CSÚIS certificate check box and radio
' buttons become StavCertifikatuCsuis on save. A second toolbar of menu buttons with hand-driven
' tooltips replaces the normal toolbar when the form is started over named pipes.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmZodpovednaOsobaDetail
    ''' <summary>
    ''' Registry of wrappers matched to menu items by reference identity. The first lookup for an
    ''' item creates and stores its wrapper, and later lookups return that same wrapper.
    ''' </summary>
    Private Class ToolStripMenuItemExtendedList
        Private items As New List(Of ToolStripMenuItemExtended)
        Public Function GetMenuItemExtended(ByVal menuItem As System.Windows.Forms.ToolStripMenuItem) As ToolStripMenuItemExtended
            For Each item As ToolStripMenuItemExtended In items
                If item.ToolStripMenuItemControl Is menuItem Then
                    Return item
                End If
            Next
            ' The property setter below copies the item's ToolTipText at this moment, so the
            ' wrapper keeps the text the item had when it was first looked up.
            Dim newMenuItemExtended As New ToolStripMenuItemExtended
            newMenuItemExtended.ToolStripMenuItemControl = menuItem
            items.Add(newMenuItemExtended)
            Return newMenuItemExtended
        End Function
    End Class
    ''' <summary>
    ''' Keeps a menu item together with a saved copy of its tooltip. DeactivateToolTip blanks the
    ''' item's own tooltip so the form's ToolTip component can show the text instead, and
    ''' ActivateToolTip puts the saved text back.
    ''' </summary>
    Private Class ToolStripMenuItemExtended
        Private _toolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Private _ToolTipText As String
        Property ToolStripMenuItemControl As System.Windows.Forms.ToolStripMenuItem
            Get
                Return _toolStripMenuItem
            End Get
            Set(ByVal value As System.Windows.Forms.ToolStripMenuItem)
                _toolStripMenuItem = value
                ' Reads value.ToolTipText, so assigning Nothing throws a NullReferenceException.
                _ToolTipText = value.ToolTipText
            End Set
        End Property
        ReadOnly Property ToolTipText As String
            Get
                Return _ToolTipText
            End Get
        End Property
        Public Sub ActivateToolTip()
            _toolStripMenuItem.ToolTipText = _ToolTipText
        End Sub
        Public Sub DeactivateToolTip()
            _toolStripMenuItem.ToolTipText = String.Empty
        End Sub
    End Class
    ''' <summary>
    ''' fsStillMode means the controls match saved data; the other two modes mean unsaved changes,
    ''' and SetFormState maps them to IsChanged.
    ''' </summary>
    Private Enum FormStateEnum
        fsStillMode = 0
        fsEditMode = 1
        fsAddNewMode = 2
    End Enum
    ''' <summary>
    ''' Shared by every instance of this form. Because lookup compares references, each new form
    ''' instance adds its own wrappers the first time its menu buttons are hovered.
    ''' </summary>
    Private Shared mToolStripMenuItemsExtended As New ToolStripMenuItemExtendedList
    Private mFormStateFlag As FormStateEnum

    ''' <summary>
    ''' Set True only in VytvoritNovy; Ulozit and undo set it back to False. It decides whether
    ''' Ulozit writes the returned id into ZO.
    ''' </summary>
    Private _IsNew As Boolean = False
    Private IsChanged As Boolean = False
    ''' <summary>
    ''' The record being edited. New, undo and deactivate replace it with a different object instead
    ''' of changing it in place.
    ''' </summary>
    Private ZO As New ZodpovednaOsoba

    ''' <summary>
    ''' CryptoAPI call used by mpCertVerify to get a provider handle for a certificate's private
    ''' key. pfCallerFreeProv reports whether the caller must release that handle with
    ''' CryptReleaseContext.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("crypt32.dll", EntryPoint:="CryptAcquireCertificatePrivateKey", SetLastError:=True)>
    Private Shared Function CryptAcquireCertificatePrivateKey(ByVal pCert As IntPtr, ByVal dwFlags As UInteger, ByVal pvReserved As IntPtr, ByRef phCryptProv As IntPtr, ByRef pdwKeySpec As UInteger, ByRef pfCallerFreeProv As Boolean) As Boolean
    End Function

    <System.Runtime.InteropServices.DllImport("advapi32.dll", EntryPoint:="CryptReleaseContext", SetLastError:=True)>
    Private Shared Function CryptReleaseContext(ByVal hProv As IntPtr, ByVal dwFlags As UInteger) As Boolean
    End Function

#Region "Vytvoření / Uložení / Deaktivování"
    ''' <summary>
    ''' NaplnUzivateleFenix runs before ZobrazObjekt so the combo already holds logins when the
    ''' object's login is written into it. Filling the controls fires TextChanged, which sets edit
    ''' mode, so the final SetFormState call decides the starting mode.
    ''' </summary>
    Public Sub New()

        ' Volání je vyžadováno návrhářem.
        InitializeComponent()

        ' Zde se nachází inicializační kód, který přidal Návrhář.
        NaplnUzivateleFenix()
        ZobrazObjekt()
        ZobrazNEPrirazeneUJ()
        ZobrazPrirazeneUJ()
        SetFormState(FormStateEnum.fsAddNewMode)
    End Sub
    ''' <summary>
    ''' Me.New() first runs the whole blank setup, then this constructor loads record Id and shows
    ''' it again. The closing fsStillMode clears the IsChanged that the display steps just raised.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        Me.New()
        ZO = New ZodpovednaOsoba(Id)
        ZobrazObjekt()
        ZobrazPrirazeneUJ()
        ZobrazNEPrirazeneUJ()
        SetFormState(FormStateEnum.fsStillMode)
    End Sub
    ''' <summary>
    ''' Id of the saved record that was shown before VytvoritNovy, so undo can reload it; 0 means
    ''' none is remembered.
    ''' </summary>
    Dim PuvodniIdZO As Integer = 0
    Friend Property IsNew As Boolean
        Get
            Return _IsNew
        End Get
        Set(ByVal value As Boolean)
            _IsNew = value
        End Set
    End Property
    '''<summary>Vytvoří novou zodpovědnou osobu</summary>
    Private Sub VytvoritNovy()
        '---------------------------------------------------------
        ' smaze vsechny hodnoty ze vsech controlu na formulari.
        '---------------------------------------------------------
        If ZO.Id > 0 Then
            ' Stored only when the current object has an id above zero. Pressing new twice in a
            ' row keeps the first remembered id, for example 15, unless the blank object's Id is
            ' above zero.
            PuvodniIdZO = ZO.Id
        End If
        IsNew = True
        Me.Text = "Zodpovědná osoba - <Nová>"
        ZO = New ZodpovednaOsoba

        txtEmail.Text = ""
        txtFunkce.Text = ""
        txtIdKod.Text = ""
        txtJmeno.Text = ""
        txtMobil.Text = ""
        txtPrijmeni.Text = ""
        txtTelefon.Text = ""
        txtLoginRisre.Text = ""
        cboUzivatelFenix.SelectedIndex = -1
        chkSavedDecodeParams.Checked = False
        chkNahradni.Checked = False
        lblNeaktivni.Visible = False

        ' Rebinds both grids to the lists of the new blank object.
        ZobrazPrirazeneUJ()
        ZobrazNEPrirazeneUJ()

        tbcZodpovednaOsoba.SelectedTab = tbcZodpovednaOsoba.TabPages(0)
        txtIdKod.Focus()
        ' Must come last, because clearing the text boxes and the combo fired change handlers that
        ' set edit mode.
        SetFormState(FormStateEnum.fsAddNewMode)
    End Sub
    '''<summary>Uloží Zodpovědnou osobu</summary>
    Private Sub Ulozit()
        ' Checks run in order: Fenix user, then code, then surname. On the first failure the
        ' control gets focus and the method returns before ZO is touched.
        If cboUzivatelFenix.SelectedIndex < 0 Then
            MsgBox("Není vybrán uživatel Fenix", vbExclamation, "Pozor")
            cboUzivatelFenix.Focus()
            Exit Sub
        End If
        If txtIdKod.Text = "" < 0 Then
            MsgBox("Není zadán kód ZO", vbExclamation, "Pozor")
            txtIdKod.Focus()
            Exit Sub
        End If
        If txtPrijmeni.Text = "" < 0 Then
            MsgBox("Není zadáno příjmení ZO", vbExclamation, "Pozor")
            txtPrijmeni.Focus()
            Exit Sub
        End If
        Dim NewID As Integer
        With ZO
            .Email = txtEmail.Text
            .Funkce = txtFunkce.Text
            .IdKod = txtIdKod.Text
            .Jmeno = txtJmeno.Text
            .Mobil = txtMobil.Text
            ' The check box is stored as 1 or 0.
            .Nahradni = IIf(chkNahradni.Checked, 1, 0)
            .Prijmeni = txtPrijmeni.Text
            .Telefon = txtTelefon.Text
            .LoginRisre = txtLoginRisre.Text
            ' Builds the user from the selected login text with an empty second argument.
            ' SelectedItem is not Nothing here, because of the check at the top.
            .UzivatelFx = New UzivatelFenix(cboUzivatelFenix.SelectedItem.ToString, "")
            'doplnu komunikaci s CSU
            If chkCsuisCert.Checked Then
                ' Database mode is saved only when the Db radio is on and a certificate id is
                ' stored. For example, the box checked, the Db radio on and IdCertifikat 0 is
                ' saved as CertifikatLokalni. An unchecked box always becomes
                ' HeslaAIdentifikatoryDb.
                If rbtCsuisCertDb.Checked And .IdCertifikat <> 0 Then
                    .StavCertifikatuCsuis = ZodpovednaOsoba.StavCertifikatuCsuisEnum.CertifikatDb
                Else
                    .StavCertifikatuCsuis = ZodpovednaOsoba.StavCertifikatuCsuisEnum.CertifikatLokalni
                End If
            Else
                .StavCertifikatuCsuis = ZodpovednaOsoba.StavCertifikatuCsuisEnum.HeslaAIdentifikatoryDb
            End If
        End With
        ' DbUlozit returns an id, which is written back into ZO only when the record is new.
        NewID = ZO.DbUlozit

        If IsNew Then ZO.Id = NewID

        ' Runs before IsNew is cleared, so the text can tell a new record from a corrected one.
        MsgBox("Byla " & IIf(IsNew, "uložena NOVÁ", "opravena") & " zodpovědná osoba " & ZO.Jmeno & " " & ZO.Prijmeni & " (IdKód " & ZO.IdKod & ")")
        IsNew = False
        PuvodniIdZO = 0


        ' Shows the saved object again. Its TextChanged events set edit mode, which the closing
        ' SetFormState resets.
        ZobrazObjekt()

        ' When the saved record is the one the signed-in person uses, the updated object and its
        ' accounting units are passed to PrihlasenaOsobaUSP so the session sees the change.
        If PrihlasenaOsobaUSP.ZodpovednaOsoba IsNot Nothing AndAlso PrihlasenaOsobaUSP.ZodpovednaOsoba.Id = ZO.Id Then
            PrihlasenaOsobaUSP.NastavitZO(ZO)
            PrihlasenaOsobaUSP.ZodpovednaOsoba.UcetniJednotky = ZO.UcetniJednotky
        End If
        SetFormState(FormStateEnum.fsStillMode)
    End Sub
    '''<summary>Deaktivuje uživatele</summary>
    Private Sub Deaktivovat()
        ' A new, unsaved record is skipped. DbDeaktivovat gets the current Neaktivni flag, returns
        ' the object that replaces ZO, and the form mode stays unchanged.
        If IsNew Then Exit Sub
        ZO = ZO.DbDeaktivovat(ZO.Neaktivni)
        ZobrazObjekt()
    End Sub
#End Region

#Region "Zobrazení"
    ''' <summary>Zobrazí vybraného uživatele</summary>
    Private Sub ZobrazObjekt()
        ' Copies ZO into the controls and does not change the form mode. Callers set the mode
        ' afterwards, because these assignments fire the change handlers.
        With ZO
            Me.Text = "Zodpovědná osoba - " & .Prijmeni & " " & .Jmeno


            txtEmail.Text = .Email
            txtFunkce.Text = .Funkce
            txtIdKod.Text = .IdKod
            txtJmeno.Text = .Jmeno
            txtMobil.Text = .Mobil
            txtPrijmeni.Text = .Prijmeni
            txtTelefon.Text = .Telefon
            ' LoginRisre is the only field passed through DbFunkce.NaString before display.
            txtLoginRisre.Text = DbFunkce.NaString(.LoginRisre)

            lblNeaktivni.Visible = .Neaktivni

            'Naplnění uživatele fenix
            If Not .UzivatelFx Is Nothing Then
                ' Sets the combo's Text rather than SelectedIndex, so it depends on the login list
                ' filled by NaplnUzivateleFenix.
                cboUzivatelFenix.Text = .UzivatelFx.Login
            End If
            chkSavedDecodeParams.Checked = .DetectIfPersonalCodesStoredInDB
            chkNahradni.Checked = .Nahradni
            'Csuis komunikace
            chkCsuisCert.Checked = .CertifikatCsuisAktivni
            ' The check box above handles only Click, so setting it from code shows no
            ' confirmation. These radio assignments do raise CheckedChanged, which sets edit mode.
            rbtCsuisCertLocal.Checked = (.StavCertifikatuCsuis = ZodpovednaOsoba.StavCertifikatuCsuisEnum.CertifikatLokalni)
            rbtCsuisCertDb.Checked = (.StavCertifikatuCsuis = ZodpovednaOsoba.StavCertifikatuCsuisEnum.CertifikatDb)
            lblCertName.Text = String.Empty
            ' The label is filled only when a certificate id is stored and the certificate loads,
            ' in the form "subject (exp.date)"; otherwise it stays empty.
            If .IdCertifikat <> 0 Then
                Dim cert As System.Security.Cryptography.X509Certificates.X509Certificate2 = Certifikat.GetCertFromDb("ZO_CSUIS", .IdCertifikat)
                If Not cert Is Nothing Then
                    lblCertName.Text = cert.Subject & " (exp." & cert.NotAfter.ToShortDateString & ")"
                End If
            End If
        End With
        'zpracování aktivace prvků dle zvolené technologie komunikace s CSÚIS
        AktivovatPodleVolbyCertifikatu()
    End Sub

    ''' <summary>Naplní combo uživatelů Fenixu</summary>
    Private Sub NaplnUzivateleFenix()
        ' Lists the trimmed login_uziv values in login order; only column 0 is added to the combo.
        cboUzivatelFenix.Items.Clear()
        Dim sql As String = "SELECT login_uziv, id_uziv FROM uzivatel ORDER BY login_uziv"
        Using con As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmd As New OleDb.OleDbCommand(sql, con)
                Using cur As OleDbDataReader = cmd.ExecuteReader
                    With cur
                        Do While .Read
                            cboUzivatelFenix.Items.Add(Trim(CStr(.Item(0))))
                        Loop
                    End With
                End Using
            End Using
            con.Close()
        End Using
    End Sub

    ''' <summary>Naplní grid nepřiřazenými UJ uživatele</summary>
    <Obsolete("Nepoužívat - na hrazuje metoda ZobrazNEPrirazeneUJ()", True)>
    Private Sub NaplnUJ()
        ' Marked Obsolete with the error flag set, so any call to this method fails to compile;
        ' ZobrazNEPrirazeneUJ takes its place.
        Dim sql As String = "SELECT ico AS [IČ], naz_org AS [Název] FROM majitel"
        Using da As New OleDb.OleDbDataAdapter(sql, ConnectionKeeper.ConnString)
            Dim dt As New DataTable
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
            With dgvNeprirazeneUJ
                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                .DataSource = dt
                .RowHeadersWidth = 4
                .Columns(0).Width = 62
                .Columns(1).Width = 230
            End With
        End Using
    End Sub
    ''' <summary>Zobrazení běžné a historické uživatelé UJ</summary>
    Private Sub ZobrazPrirazeneUJ()
        With dgvPrirazeneUJ
            ' Clearing DataSource first makes the grid read the list again, even when ZO returns
            ' the same list object after an in-place change.
            .DataSource = Nothing
            .AutoGenerateColumns = True
            .RowHeadersVisible = False
            .DataSource = ZO.UcetniJednotky
            .Refresh()
        End With
    End Sub

    ''' <summary>Zobrazení běžné a historické uživatelé UJ</summary>
    Friend Sub ZobrazNEPrirazeneUJ()
        ' Mirrors ZobrazPrirazeneUJ but binds ZO.NeprirazeneUJ, so the two grids always show the
        ' two lists of the same ZO.
        With dgvNeprirazeneUJ
            .DataSource = Nothing
            .AutoGenerateColumns = True
            .RowHeadersVisible = False
            .DataSource = ZO.NeprirazeneUJ
            .Refresh()
        End With
    End Sub

    ''' <summary>Vract Ca, oddělený čárkou</summary>
    ''' <param name="SeznamIC">List účetních jednotek</param>
    Private Function ListOfIc2String(ByVal SeznamIC As List(Of Decimal)) As String
        ' Joins the values with commas. For example, 123 and 456 give "123,456", and an empty list
        ' gives "".
        Dim retVal As String
        retVal = ""
        For Each IC As Decimal In SeznamIC
            retVal &= IC.ToString & ","
        Next
        ' Removes the trailing comma left by the loop; skipped when the list was empty.
        If Len(retVal) > 0 Then retVal = Strings.Left(retVal, Len(retVal) - 1)
        Return retVal
    End Function
#End Region

#Region "Control eventy"
    Private Sub frmZodpovednaOsobaDetail_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Asks only when there are unsaved changes. No closes and discards them, Cancel keeps the
        ' form open, and Yes saves. If Ulozit stopped at a validation check, IsChanged stays True
        ' and closing is cancelled.
        If IsChanged = True Then
            Dim mMsg As String
            If mFormStateFlag = FormStateEnum.fsAddNewMode Then
                mMsg = "Nová zodpovědná osoba není uložená." & vbNewLine & _
                       "Chcete ji před zavřením uložit?"
            Else
                mMsg = "Zodpovědná osoba má neuložené změny." & vbNewLine & _
                "Chcete je před zavřením uložit?"
            End If
            ' vbDefaultButton3 makes Cancel the default answer.
            Select Case MsgBox(mMsg, vbQuestion + vbDefaultButton3 + vbYesNoCancel, "Pozor")
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                Case MsgBoxResult.Yes
                    Ulozit()
                    If IsChanged Then e.Cancel = True
            End Select
        End If
    End Sub
    Private Sub frmZodpovednaOsobaDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvNeprirazeneUJ.BackgroundColor = System.Drawing.Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)
        dgvPrirazeneUJ.BackgroundColor = System.Drawing.Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)

        ' When NamedPipesCmdStart is set, the menu-button toolbar replaces the normal toolbar;
        ' only one of the two is visible.
        If ApplicationConsoleStarter.NamedPipesCmdStart Then
            tspToolbar.Visible = False
            tspToolbarMenuBtns.Visible = True
        Else
            tspToolbarMenuBtns.Visible = False
            tspToolbar.Visible = True
        End If
    End Sub
    Private Sub frmZodpovednaOsobaDetail_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub frmZodpovednaOsobaDetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape sets DialogResult to Cancel, F2 saves and F3 starts a new record, using the same
        ' methods as the toolbar.
        Select Case e.KeyCode
            Case Keys.Escape
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Case Keys.F2 'ulozit
                Ulozit()
            Case Keys.F3 'pridat
                VytvoritNovy()
        End Select
    End Sub


    Private Sub btnUjPridat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUjPridat.Click
        ' Reads the first cell of each selected row as Decimal, passes the list to ZO, rebinds
        ' both grids and marks the form edited.
        Dim selectedRows As New List(Of Decimal)
        For Each selectedRow As DataGridViewRow In Me.dgvNeprirazeneUJ.SelectedRows
            selectedRows.Add(selectedRow.Cells(0).Value)
        Next
        ZO.PridatUcetniJednotky(selectedRows)
        ZobrazNEPrirazeneUJ()
        ZobrazPrirazeneUJ()
        SetFormState(FormStateEnum.fsEditMode)
    End Sub
    Private Sub dgvNeprirazeneUJ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvNeprirazeneUJ.DoubleClick
        ' Reuses the add handler, so a double-click adds every selected row, not only the row that
        ' was clicked.
        btnUjPridat_Click(sender, e)
    End Sub

    Private Sub btnUjVyjmout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUjVyjmout.Click
        ' The reverse of adding: the selected assigned units are removed from ZO, and both grids
        ' are rebound from the object.
        Dim selectedRows As New List(Of Decimal)
        For Each selectedRow As DataGridViewRow In Me.dgvPrirazeneUJ.SelectedRows
            selectedRows.Add(selectedRow.Cells(0).Value)
        Next
        ZO.OdebratUcetniJednotky(selectedRows)
        ZobrazPrirazeneUJ()
        ZobrazNEPrirazeneUJ()
        SetFormState(FormStateEnum.fsEditMode)
    End Sub
    Private Sub dgvPrirazeneUJ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPrirazeneUJ.DoubleClick
        btnUjVyjmout_Click(sender, e)
    End Sub

    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobil.TextChanged, txtLoginRisre.TextChanged, txtJmeno.TextChanged, txtIdKod.TextChanged, txtFunkce.TextChanged, txtEmail.TextChanged, txtPrijmeni.TextChanged, txtTelefon.TextChanged
        ' Also fires when code loads or clears the boxes, which is why the loading methods finish
        ' with their own SetFormState.
        SetFormState(FormStateEnum.fsEditMode)
    End Sub
    Private Sub cboUzivatelFenix_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUzivatelFenix.SelectedIndexChanged
        ' Fires too when VytvoritNovy sets SelectedIndex to -1.
        SetFormState(FormStateEnum.fsEditMode)
    End Sub
#End Region


    Private Sub tsbNovy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNovy.Click
        VytvoritNovy()

    End Sub

    Private Sub tsbUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUlozit.Click
        Ulozit()
    End Sub

    Private Sub tsbDeaktivovat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeaktivovat.Click
        Deaktivovat()

    End Sub

    Private Sub tsbUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUndo.Click
        ' Reloads the remembered record, or the current record when none is remembered, and drops
        ' all changes made in memory, including changes to the unit grids. When the current record
        ' was never saved and nothing is remembered, ZodpovednaOsoba(0) is loaded.
        IsNew = False
        If PuvodniIdZO = 0 Then PuvodniIdZO = ZO.Id
        ZO = New ZodpovednaOsoba(PuvodniIdZO)
        PuvodniIdZO = 0
        ZobrazObjekt()
        ZobrazPrirazeneUJ()
        ZobrazNEPrirazeneUJ()
        SetFormState(FormStateEnum.fsStillMode)
    End Sub

    Private Sub frmZodpovednaOsobaDetail_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "ZodpovednaOsobaDetail.htm")
    End Sub

    Private Sub btnGoToDecode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoToDecode.Click
        ' Decoding needs a saved record. After the dialog closes with any result but Cancel, the
        ' check box is refreshed from ZO.DetectIfPersonalCodesStoredInDB.
        If ZO.Id = 0 Then
            MsgBox("Uživatel Fenix není uložen, pro neuložený záznam nelze dekódovat osobní přístupové údaje!",
                    vbExclamation, "Pozor")
        Else
            Dim newForm As New frmDekodovatIdentifikacniUdaje(ZO.Id)
            If newForm.ShowDialog <> DialogResult.Cancel Then
                chkSavedDecodeParams.Checked = ZO.DetectIfPersonalCodesStoredInDB
                chkSavedDecodeParams.Refresh()
                Me.Refresh()
            End If
        End If
    End Sub

#Region "Nastaveni stavu prvku dialogu"

    '''<summary>Nastaví zadaný stav, dle všeho ostatního také zkontroluje nastavení změny.</summary>
    Private Sub SetFormState(ByVal vFormStateFlag As FormStateEnum)
        ' fsStillMode sets IsChanged to False and the other modes set it to True. The
        ' decode-parameter controls are disabled in every mode before the certificate controls are
        ' updated.
        mFormStateFlag = vFormStateFlag
        Select Case mFormStateFlag
            Case FormStateEnum.fsStillMode
                IsChanged = False
            Case Else
                IsChanged = True
        End Select
        grbSavedDecodeParams.Enabled = False
        chkSavedDecodeParams.Enabled = False
        btnGoToDecode.Enabled = False

        AktivovatPodleVolbyCertifikatu()
    End Sub
    '''<summary>Doplňuje komunikaci s CSÚIS - zpracování aktivace prvků dle zvolené technologie komunikace</summary>
    Private Sub AktivovatPodleVolbyCertifikatu()
        ' The certificate group, its two radios and the select button are enabled only while the
        ' check box is checked; the decode-parameter group and its button are disabled in both
        ' branches.
        If chkCsuisCert.Checked Then
            grbCsuisCert.Enabled = True
            rbtCsuisCertLocal.Enabled = True
            rbtCsuisCertDb.Enabled = True
            btnVyberCertCsuis.Enabled = True
            grbSavedDecodeParams.Enabled = False
            chkSavedDecodeParams.Enabled = False
            btnGoToDecode.Enabled = False
        Else
            grbCsuisCert.Enabled = False
            rbtCsuisCertLocal.Enabled = False
            rbtCsuisCertDb.Enabled = False
            btnVyberCertCsuis.Enabled = False
            grbSavedDecodeParams.Enabled = False
            chkSavedDecodeParams.Enabled = False
            btnGoToDecode.Enabled = False
        End If

    End Sub

#End Region

#Region "MenuBtns handle"
    Private Sub tsbMnuNovy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMnuNovy.Click
        ' Each menu button calls its toolbar handler, so both toolbars share one code path.
        tsbNovy_Click(sender, e)
    End Sub

    Private Sub tsbMnuNovy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuNovy.MouseEnter
        ' On hover the item's own tooltip is blanked and its saved text is shown through
        ' ttpToolTip. On leave, the handler below restores the item's text and clears ttpToolTip.
        ToolStripMenuBtn_SetToolTip(mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuNovy))
    End Sub

    Private Sub tsbMnuNovy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuNovy.MouseLeave
        mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuNovy).ActivateToolTip()
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMnuUlozit.Click
        tsbUlozit_Click(sender, e)
    End Sub

    Private Sub tsbMnuUlozit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuUlozit.MouseEnter
        ToolStripMenuBtn_SetToolTip(mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuUlozit))
    End Sub

    Private Sub tsbMnuUlozit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuUlozit.MouseLeave
        mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuUlozit).ActivateToolTip()
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuDeaktivovat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMnuDeaktivovat.Click
        tsbDeaktivovat_Click(sender, e)
    End Sub

    Private Sub tsbMnuDeaktivovat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuDeaktivovat.MouseEnter
        ToolStripMenuBtn_SetToolTip(mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuDeaktivovat))
    End Sub

    Private Sub tsbMnuDeaktivovat_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuDeaktivovat.MouseLeave
        mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuDeaktivovat).ActivateToolTip()
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMnuUndo.Click
        tsbUndo_Click(sender, e)
    End Sub

    Private Sub tsbMnuUndo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuUndo.MouseEnter
        ToolStripMenuBtn_SetToolTip(mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuUndo))
    End Sub

    Private Sub tsbMnuUndo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMnuUndo.MouseLeave
        mToolStripMenuItemsExtended.GetMenuItemExtended(Me.tsbMnuUndo).ActivateToolTip()
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub ToolStripMenuBtn_SetToolTip(ByVal tsbMnuItem As ToolStripMenuItemExtended)
        ' Blanking the item's tooltip first stops it from showing next to the text shown by
        ' ttpToolTip.
        tsbMnuItem.DeactivateToolTip()
        ttpToolTip.SetToolTip(Me.tspToolbarMenuBtns, tsbMnuItem.ToolTipText)
        ttpToolTip.IsBalloon = False
        ttpToolTip.Show(tsbMnuItem.ToolTipText, Me)
    End Sub

    Private Sub ToolStripMenuBtn_ReSetToolTip()
        ' RemoveAll removes every text registered on ttpToolTip, not only the text for the
        ' menu-button toolbar.
        ttpToolTip.IsBalloon = True
        ttpToolTip.RemoveAll()
    End Sub

#End Region

    ''' <summary>
    ''' Asks for confirmation only in fsStillMode. In the edit modes the change goes through without
    ''' a dialog.
    ''' </summary>
    Private Sub chkCsuisCert_Click(sender As Object, e As EventArgs) Handles chkCsuisCert.Click
        'požádám o potvrzení pokud je formulář ve stavu uložených dat a uživatel mění stav fungování celé ZO
        If mFormStateFlag = FormStateEnum.fsStillMode Then
            ' Checked is read before the handler's own toggle below, so False leads to the message
            ' about switching to certificate mode. Answering No exits before anything changes.
            If chkCsuisCert.Checked = False Then
                If MsgBox("Chystáte se nastavit přepnutí aktuální Zodpovědné osoby na" & Chr(160) & "režim komunikace s CSÚIS pomocí certifikátu. " &
                "Pro úspěšné využívání tohoto nového způsobu komunikace je třeba provést registraci certifikátu v Portálu CSÚIS pro aktuální Zodpovědnou osobu (nevratná změna). " & vbNewLine & vbNewLine &
                    "Chcete pokračovat a provést změnu nastavení?",
                vbQuestion + vbCritical + vbDefaultButton2 + vbYesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            Else
                If MsgBox("Chystáte se zrušit přepnutí aktuální Zodpovědné osoby z režimu komunikace s CSÚIS pomocí certifikátu na původní režim. " &
               "Pokud byla aktuální Zodpovědná osoba již převedena v Portálu CSÚIS na komunikaci pomocí certifikátu, jde o nevratnou změnu a ke staršímu režimu komumikace se již nelze vrátit. " & vbNewLine & vbNewLine &
                    "Chcete přesto pokračovat a provést změnu nastavení?",
               vbQuestion + vbCritical + vbDefaultButton2 + vbYesNo, Me.Text) = MsgBoxResult.No Then Exit Sub

            End If
        End If
        ' The handler flips the check box itself, then marks the form edited and updates which
        ' controls are enabled.
        CType(sender, CheckBox).Checked = Not CType(sender, CheckBox).Checked
        'změna checkboxu,došlo ke změně stavu formuláře
        SetFormState(FormStateEnum.fsEditMode)
        'zpracování aktivace prvků dle zvolené technologie komunikace s CSÚIS
        AktivovatPodleVolbyCertifikatu()
        ' When certificate mode is turned on with neither radio selected, the local radio becomes
        ' the default, and its CheckedChanged marks the form edited.
        If CType(sender, CheckBox).Checked Then
            If Not rbtCsuisCertLocal.Checked And Not rbtCsuisCertDb.Checked Then
                rbtCsuisCertLocal.Checked = True
            End If
        End If
    End Sub

    Private Sub btnVyberCertCsuis_Click(sender As Object, e As EventArgs) Handles btnVyberCertCsuis.Click
        'otevřít dialog s odpovídajícím titulkem, a minimální vlastností obsahujíc label (OID), a nastaví ho do databáze
        Dim newCertId As Integer = Certifikat.NastavCertifikatDoDbAVratId("ZO_CSUIS", ZO.Id)
        If newCertId = 0 Then
            If ZO.IdCertifikat = 0 Then
                rbtCsuisCertLocal.Checked = True
            End If
        Else
            'Reload certificate
            rbtCsuisCertDb.Checked = True
            ' The new id is kept only in ZO here and reaches the database through Ulozit. The
            ' label is then reloaded from the stored certificate.
            ZO.IdCertifikat = newCertId
            Dim cert As System.Security.Cryptography.X509Certificates.X509Certificate2 = Certifikat.GetCertFromDb("ZO_CSUIS", newCertId)
            If Not cert Is Nothing Then
                lblCertName.Text = cert.Subject & " (exp." & cert.NotAfter.ToShortDateString & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both radios raise this event when one of them changes, including when ZobrazObjekt sets them
    ''' from code.
    ''' </summary>
    Private Sub rbtCsuisCertDb_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCsuisCertDb.CheckedChanged
        'změna buttonoptiony,došlo ke změně stavu formuláře
        SetFormState(FormStateEnum.fsEditMode)
    End Sub

    Private Sub rbtCsuisCertLocal_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCsuisCertLocal.CheckedChanged
        'změna buttonoptiony,došlo ke změně stavu formuláře
        SetFormState(FormStateEnum.fsEditMode)
    End Sub

    Private Sub btnVerifyCert_Click(sender As Object, e As EventArgs) Handles btnVerifyCert.Click
    End Sub
    ''' <summary>
    ''' Gets the certificate from the database when the Db radio is on, otherwise from Podepisovac.
    ''' It checks the chain, the expiry date and private-key use, adds a message for each failed
    ''' step to err, and shows one summary message box.
    ''' </summary>
    Private Sub mpCertVerify()
        Dim clientCert As System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim err As String = String.Empty
        If rbtCsuisCertDb.Checked Then
            'z DB
            clientCert = Certifikat.GetCertFromDb("ZO_CSUIS", ZO.IdCertifikat)
        Else
            'lokální
            clientCert = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát:")
        End If
        Try
            ' If clientCert is Nothing, this first member access throws, and the outer Catch adds
            ' the general error text.
            If clientCert.Verify = False Then
                err &= "Ověření certifikátu neproběhlo úspěšně. Zkontolujte vlastnosti a cestu k certifikátu!" & vbNewLine & vbNewLine
            End If
            ' Compares against midnight of today. For example, a NotAfter of today at 15:00 is
            ' later than midnight, so it is not reported as expired.
            If clientCert.NotAfter < Today() Then
                err &= "Platnost certifikátu již vypršela, jeho použití nebude možné!" & vbNewLine & vbNewLine
            End If
            'Create a string with the text to sign.
            Dim unsignedString As [String] = "1234567890"
            ' Convert the unsigned string to bytes.
            Dim unsignedBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(unsignedString)

            ' Get the RSA private key from the certificate.
            Dim rsaKey As System.Security.Cryptography.RSA = System.Security.Cryptography.X509Certificates.RSACertificateExtensions.GetRSAPrivateKey(clientCert)
            ' Sign the data using the RSA private key.
            If rsaKey Is Nothing Then
                ' Get the CSP private key from the certificate.
                Dim hProv As IntPtr = IntPtr.Zero
                ' Used when GetRSAPrivateKey returns Nothing. Exceptions thrown in this block go
                ' to the outer Catch and produce the general error message, while Finally still
                ' runs first.
                Dim keySpec As UInt32 = 0
                Dim acquire As Boolean = False
                Try
                    ' Get the CSP private key from the certificate.
                    If Not CryptAcquireCertificatePrivateKey(clientCert.Handle, 0, IntPtr.Zero, hProv, keySpec, acquire) Then
                        Throw New InvalidOperationException("Nelze získat privátní klíč z certifikátu.")
                    End If
                    ' RSACryptoServiceProvider
                    If System.Security.Cryptography.X509Certificates.RSACertificateExtensions.GetRSAPrivateKey(clientCert) Is Nothing Then
                        Throw New InvalidOperationException("Nelze získat RSA privátní klíč.")
                    End If
                Finally
                    ' Release the CSP if we acquired it.
                    If acquire AndAlso hProv <> IntPtr.Zero Then
                        CryptReleaseContext(hProv, 0)
                    End If
                End Try
            Else
                ' Only whether SignData succeeds matters; the signature is thrown away, and a
                ' failure adds its own message instead of the general one.
                Try
                    ' Use the RSA key for signing.
                    rsaKey.SignData(unsignedBytes, System.Security.Cryptography.HashAlgorithmName.SHA256, System.Security.Cryptography.RSASignaturePadding.Pkcs1)
                Catch ex As Exception
                    err &= "Test použití certifikátu neproběhl úspěšně!" & vbNewLine & vbNewLine
                End Try
            End If

        Catch ex As Exception
            err &= "Při ověřování platnosti certifikátu došlo k chybě!" & vbNewLine & vbNewLine
        End Try
        ' An empty err means every step passed.
        If err = String.Empty Then
            MsgBox("Ověření platnosti certifikátu proběhlo úspěšně.", vbInformation, "Ověření platnosti certifikátu")
        Else
            ' Each message ends with two vbNewLine pairs. Cutting the last two characters removes
            ' one pair, so "X" followed by two pairs becomes "X" followed by one.
            err = Mid(err, 1, Len(err) - 2)
            MsgBox(err, vbExclamation, "Ověření platnosti certifikátu")
        End If
    End Sub

End Class
