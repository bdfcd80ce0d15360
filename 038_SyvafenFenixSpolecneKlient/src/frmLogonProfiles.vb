Imports Syvafen.Fenix.SpolecneKlient.LogonProvider

#Region "Programátorská dokumentace:"
'''<docView>
''' -Popis formuláře pro správu přihlašovacích profilů.
'''
''' -Formulář pracuje ve dvou stavech:
''' 1. Program obsahuje již uložené nějaké profily, zobrazují se v přehledu a
''' lze na ně použít tlačítka nebo DoubleClick k provedení požadované akce.
''' 2. Nebyl nalezen žádný uložený profil, pak je přehled prázdný a lze např.
'''    * Vytvořit nový profil
'''    * Vyhledat ODBC připojení
''' </docView>
#End Region

Public Class frmLogonProfiles
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Friend cboLogonProfil As System.Windows.Forms.ComboBox

#End Region

    ''' <summary>
    ''' Alias to preselect on load. It is compared with the first column of the list.
    ''' </summary>
    Friend PredanyProfil As String
    Private mEmbeddedResourcesHelper As EmbeddedResourcesHelper

    Public Sub New()
        MyBase.New()

        mEmbeddedResourcesHelper = New EmbeddedResourcesHelper

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadPictures()
    End Sub

    Private Sub LoadPictures()
        Me.tsbNovy.Image = mEmbeddedResourcesHelper.GetResourceImage("NewDocument.bmp")
        Me.tsbUlozit.Image = mEmbeddedResourcesHelper.GetResourceImage("Save.bmp")
        Me.tsbSmazat.Image = mEmbeddedResourcesHelper.GetResourceImage("Delete.bmp")
        Me.tsbTest.Image = mEmbeddedResourcesHelper.GetResourceImage("Www.bmp")
        Me.tsbPouzitProfil.Image = mEmbeddedResourcesHelper.GetResourceImage("CheckGrammar.bmp")
        Me.tsbVyhledatOdbc.Image = mEmbeddedResourcesHelper.GetResourceImage("ListaOtevOken.bmp")
        Me.Icon = mEmbeddedResourcesHelper.GetResourceIcon("101_Fenix.ico")
    End Sub

    ''' <docView>
    ''' --Naplnění přehledu se seznamem uložených profilů.
    ''' Sloupec s databázovým heslem (index 5) se v přehledu skryje.
    ''' </docView>
    Private Sub NaplnSeznamProfilu()
        dgvLogonProfiles.DataSource = LogonProfileList.DejSeznamProfilu()
        ' Column order is fixed: 0 alias, 1 provider, 2 server, 3 database, 4 login, 5 password, 6
        ' integrated security, 7 ODBC. SelectionChanged and the ODBC search read cells by these
        ' positions.
        dgvLogonProfiles.Columns(5).Visible = False
    End Sub

    ''' <docView>
    '''
    ''' --Sestavení aktuálního profilu z údajů vyplněných ve formuláři
    ''' </docView>
    Private Function DejAktualniProfil() As LogonProfile
        Return New LogonProfile(txtAlias.Text, _
                LogonProfileList.DejProvideraDleNazvu(cboProvider.Text), _
                txtServer.Text, _
                txtDatabase.Text, _
                txtDbLogin.Text, _
                txtDbHeslo.Text, _
                chkIntegratedSecurity.Checked, chkOdbcCompatible.Checked)
    End Function

    ''' <docView>
    ''' --Uložení profilu. Je-li název profilu prázdný, uživatel je upozorněn.
    ''' Jinak se profil uloží, znovu se načtou řádky profilů v přehledu
    ''' a do komboboxu se načte aktuální seznam profilů.
    ''' </docView>
    Private Sub UlozitProfil()
        ' Only an empty alias is rejected. An alias made only of spaces is saved.
        If txtAlias.Text = "" Then
            MsgBox("Není zadán název profilu, který má být uložen", MsgBoxStyle.Exclamation, "Pozor")
            txtAlias.Focus()
        Else
            'Správce proflů se postará o: případné přidání záznamu nebo jeho aktualizaci dle aliasu
            DejAktualniProfil.Ulozit()
            NaplnSeznamProfilu()

            ' cboLogonProfil must refer to a combo box before a save, because its list is
            ' refreshed here.
            cboLogonProfil.DataSource = LogonProfileList.DejSeznamProfilu
        End If
    End Sub

    ''' <docView>
    ''' --Odstranění profilu po potvrzení uživatelem.
    ''' Poté se znovu načtou řádky profilů v přehledu.
    ''' </docView>
    Private Sub OdstranitProfil()
        If MsgBox( _
        "Opravdu chcete odstranit profil <" & txtAlias.Text & "> ?", _
        MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, _
        "Pozor") = MsgBoxResult.Yes Then
            'Správce proflů se postará o: případné odstranění záznamu
            LogonProfileList.Odstranit(DejAktualniProfil)
            NaplnSeznamProfilu()
        End If
    End Sub

    ''' <docView>
    ''' --Nalezení profilu předaného v proměnné PredanyProfil.
    ''' Řádky přehledu se procházejí a porovnává se alias (první sloupec).
    ''' Nalezený řádek se vybere a nabídne se tak uživateli k dalšímu použití.
    ''' </docView>
    Private Sub NajdiDlePredaneho()
        Dim odkud As Short = -1
        For Each Radka As DataGridViewRow In dgvLogonProfiles.Rows
            odkud += 1
            ' The counter follows the enumeration order, so it equals the index of the matching
            ' row.
            If Radka.Cells(0).Value = PredanyProfil Then
                dgvLogonProfiles.Rows(odkud).Selected = True
                Exit For
            End If
        Next
    End Sub

    ''' <docView>
    ''' --Načte aktuální profil a otestuje jím spojení s databází.
    ''' Při úspěšném spojení se zobrazí potvrzující zpráva.
    ''' </docView>
    Private Sub OtestovatSpojeni()
        Dim ActProf As LogonProfile = DejAktualniProfil()
        If ActProf.OtestovatSpojeni(True) Then
            MsgBox("Tento profil umožňuje navázat platné spojení se serverem " & ActProf.Server, _
            MsgBoxStyle.Information, "OK")
        End If
    End Sub

#Region " Události"


    ''' <summary>
    ''' KeyPreview is on, so Escape cancels the dialog even when a child control has focus.
    ''' </summary>
    Private Sub frmLogonProfiles_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'Keypress
        If e.KeyChar = Chr(Keys.Escape) Then DialogResult = DialogResult.Cancel
    End Sub

    ''' <docView>
    '''
    ''' --Naplnění seznamu profilů, výběr předaného profilu a nastavení
    ''' ochrany polí podle příznaku ODBC.
    ''' </docView>
    Private Sub frmLogonProfiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters. The list must exist before the passed profile is selected, and selecting
        ' it fills chkOdbcCompatible, which decides the protection.
        NaplnSeznamProfilu()
        NajdiDlePredaneho()
        NastavFormProtection(chkOdbcCompatible.Checked)
    End Sub

    ''' <docView>
    '''
    ''' --Příprava formuláře k vytvoření nového profilu
    ''' </docView>
    Private Sub tsbNovy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNovy.Click
        txtAlias.Text = "NovýProfil"
        ' A new profile is never ODBC, so the fields are unlocked. The other fields keep the
        ' values of the previously shown profile.
        chkOdbcCompatible.Checked = False
        NastavFormProtection(chkOdbcCompatible.Checked)
        txtAlias.SelectAll()

        txtAlias.Focus()
    End Sub

    Private Sub tsbUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUlozit.Click
        UlozitProfil()
    End Sub

    Private Sub tsbSmazat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSmazat.Click
        OdstranitProfil()
    End Sub

    Private Sub tsbTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTest.Click
        OtestovatSpojeni()
    End Sub

    ''' <docView>
    '''
    ''' --Použití profilu a uzavření formuláře. ODBC profil musí být nejdříve uložen.
    ''' </docView>
    Private Sub tsbPouzitProfil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPouzitProfil.Click

        ' A value of -1 means the alias is in no stored row. An ODBC profile is used only after it
        ' has been saved; -2, the selected row's own name, lets it through.
        If chkOdbcCompatible.Checked AndAlso indexKontrolyUnikatniJmeno(txtAlias.Text) = -1 Then
            MessageBox.Show("Před použitím ODBC profilu je nutné provést uložení profilu.")
            Exit Sub
        End If

        DialogResult = DialogResult.OK
    End Sub

    ''' <docView>
    '''
    ''' --Dvojklik na přehled uložených profilů vyvolá stejnou činnost,
    ''' jako by bylo stisknuto tlačítko Použít profil.
    ''' </docView>
    Private Sub dgvLogonProfiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLogonProfiles.DoubleClick
        Me.tsbPouzitProfil_Click(sender, e)
    End Sub


    ''' <docView>
    '''
    ''' --Změna vybraného řádku v přehledu uložených profilů. Údaje vybraného
    ''' profilu se načtou do příslušných prvků formuláře.
    ''' </docView>
    Private Sub dgvLogonProfiles_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLogonProfiles.SelectionChanged
        Dim vybranyRadek As Int64 = -1
        If dgvLogonProfiles.CurrentRow IsNot Nothing Then vybranyRadek = dgvLogonProfiles.CurrentRow.Index
        ' When exactly one row is selected, it takes precedence over the current row.
        If dgvLogonProfiles.SelectedRows IsNot Nothing AndAlso dgvLogonProfiles.SelectedRows.Count = 1 Then vybranyRadek = dgvLogonProfiles.SelectedRows(0).Index
        If vybranyRadek >= 0 Then
            Dim theRow As DataGridViewRow = dgvLogonProfiles.Rows(vybranyRadek)
            'Načíst data profilu na kontrolky
            SpojeniDb.NaplnOleDbProviders(cboProvider)
            cboProvider.SelectedIndex = LogonProfileList.DejProvideraDleNazvu(theRow.Cells(1).Value.ToString)
            txtAlias.Text = theRow.Cells(0).Value
            txtServer.Text = theRow.Cells(2).Value
            txtDatabase.Text = theRow.Cells(3).Value
            txtDbLogin.Text = theRow.Cells(4).Value
            txtDbHeslo.Text = theRow.Cells(5).Value
            chkIntegratedSecurity.Checked = theRow.Cells(6).Value
            chkOdbcCompatible.Checked = theRow.Cells(7).Value
            NastavFormProtection(chkOdbcCompatible.Checked)

            theRow = Nothing
        End If
    End Sub
    ''' <docView>
    '''
    ''' --Vyhledání ODBC připojení pro zadaný server a databázi. Již uložené ODBC profily
    ''' se do výběru nezahrnou. Je-li nalezen jediný záznam shodný se zadanými hodnotami,
    ''' převezme se přímo, jinak si jej uživatel vybere v okně se seznamem ODBC připojení.
    ''' </docView>
    Private Sub tsbVyhledatOdbc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbVyhledatOdbc.Click
        Dim serverOdbc As String = ""
        Dim databaseOdbc As String = ""
        Dim providerOdbc As SpojeniDb.ESupportedProviders = SpojeniDb.ESupportedProviders.Unknown

        serverOdbc = txtServer.Text
        databaseOdbc = txtDatabase.Text


        ' Aliases of stored profiles whose ODBC flag (column 7) is set. They are passed to
        ' frmVyberOdbc so those connections are not offered again.
        Dim ulozeneProfiliODBC As IEnumerable(Of String) = From theRow As DataGridViewRow In dgvLogonProfiles.Rows
                                                           Where theRow.Cells(7).Value = True
                                                           Select jmeno = theRow.Cells(0).Value.ToString()
        Dim frmVyberOdbc As New frmVyberOdbc(serverOdbc, databaseOdbc, providerOdbc, ulozeneProfiliODBC.ToList())

        ' The list is filled when frmVyberOdbc is constructed, before it is shown. An empty list
        ' ends here without opening the window.
        If frmVyberOdbc.listViewOdbcPripojeni.Items.Count < 1 Then
            MessageBox.Show("Pro vyplněnou kombinaci Serveru a Databáze nebyl dohledán žádný doposud nepoužitý záznam v registrech.", "Upozornění")
            ' With exactly one match whose server and database equal the form fields, the match is
            ' taken over without showing the selection window.
            frmVyberOdbc.Dispose()
            Exit Sub
        ElseIf frmVyberOdbc.listViewOdbcPripojeni.Items.Count = 1 AndAlso (frmVyberOdbc.GetLogonProfile.Server.Equals(txtServer.Text) And frmVyberOdbc.GetLogonProfile.Databaze.Equals(txtDatabase.Text)) Then
            'V případě, že existuje pouze jeden nalezený profil a tento se rovná z automatu nastaveným
            ' hodnotám v okně, tak ho jen přiřadíme bez nutnosti komplikovaně jej vybírat v okně.
            'I zde se testuje existence totožného uloženého jména.
            Dim jménoVybraného As String = frmVyberOdbc.listViewOdbcPripojeni.Items(0).SubItems(0).Text
            Dim existujeIndex As Object = indexKontrolyUnikatniJmeno(jménoVybraného)

            ' Any negative value allows the assignment. This covers -1 (not stored) and -2 (the
            ' name of the selected row itself). Only a different row holding the name blocks it.
            If existujeIndex < 0 Then
                txtAlias.Text = jménoVybraného
                txtServer.Text = frmVyberOdbc.GetLogonProfile.Server
                txtDatabase.Text = frmVyberOdbc.GetLogonProfile.Databaze
                chkOdbcCompatible.Checked = True
            Else
                MessageBox.Show("Byl dohledán záznam pro ODBC připojení: " + jménoVybraného + ", ale totožné jméno obsauje již uložené připojení na ř. " + existujeIndex.ToString + ". Vyhledaný ODBC záznam nelze přiřadit.", "Upozornění")
            End If

            ' The form is re-protected even if the assignment was refused, so the read-only state
            ' follows the checkbox.
            NastavFormProtection(chkOdbcCompatible.Checked)

            frmVyberOdbc.Dispose()
            Exit Sub
        End If

        frmVyberOdbc.ShowDialog()
        If frmVyberOdbc.DialogResult = DialogResult.OK Then

            Dim jménoVybraného As String = frmVyberOdbc.listViewOdbcPripojeni.SelectedItems(0).SubItems(0).Text
            Dim existujeIndex As Object = indexKontrolyUnikatniJmeno(jménoVybraného)

            If existujeIndex < 0 Then
                txtAlias.Text = jménoVybraného
                txtServer.Text = frmVyberOdbc.GetLogonProfile.Server
                txtDatabase.Text = frmVyberOdbc.GetLogonProfile.Databaze
                chkOdbcCompatible.Checked = True
            Else
                MessageBox.Show("Stejné jméno jaká obsahuje vybrané ODBC připojení: " + jménoVybraného + " již obsauje jiné uložené připojení na ř. č. " + existujeIndex.ToString + ". Vybraný ODBC záznam nelze přiřadit.", "Upozornění")
            End If

        End If
        NastavFormProtection(chkOdbcCompatible.Checked)
        frmVyberOdbc.Dispose()
        frmVyberOdbc = Nothing

    End Sub

    ''' <summary>
    ''' ODBC profiles lock alias, server and database, which come from the registry entry. Login,
    ''' password and provider stay editable.
    ''' </summary>
    Public Sub NastavFormProtection(ByVal odbcCompatible As Boolean)

        Select Case odbcCompatible
            Case True
                txtAlias.ReadOnly = True
                txtServer.ReadOnly = True
                txtDatabase.ReadOnly = True
            Case Else
                txtAlias.ReadOnly = False
                txtServer.ReadOnly = False
                txtDatabase.ReadOnly = False
        End Select

    End Sub

    ''' <docView>
    ''' --Funkce testuje, zda se jméno profilu již nachází v přehledu uložených profilů.
    ''' • 0 a více - jméno bylo dohledáno u jiného než vybraného řádku a vrací se jeho index.
    ''' • -1 - jméno nebylo v přehledu profilů nalezeno.
    ''' • -2 - jméno patří právě vybranému řádku.
    ''' </docView>
    Public Function indexKontrolyUnikatniJmeno(noveJmeno As String) As Int64

        ' Return codes: -1 means the name is not in the list, -2 means it belongs to the selected
        ' row, and 0 or more is the index of a different row that already has it. An empty grid
        ' always gives -1.
        If dgvLogonProfiles.RowCount < 1 Then
            indexKontrolyUnikatniJmeno = -1
            Exit Function
        End If

        Dim existujiciZaznam As DataGridViewRow = (From cust As DataGridViewRow In dgvLogonProfiles.Rows
                                  Where cust.Cells(0).Value = noveJmeno).FirstOrDefault
        'a bylo nalezeno jiné, než vlastní uložené (předpoklad provedení kontroly)

        Dim bylNalezen As Boolean? = (existujiciZaznam?.Index <> dgvLogonProfiles?.SelectedRows()(0).Index) AndAlso existujiciZaznam IsNot Nothing


        If bylNalezen Then
            indexKontrolyUnikatniJmeno = existujiciZaznam?.Index
        Else
            If existujiciZaznam Is Nothing Then
                indexKontrolyUnikatniJmeno = -1
            Else
                indexKontrolyUnikatniJmeno = -2
            End If
        End If


    End Function

#End Region


End Class
