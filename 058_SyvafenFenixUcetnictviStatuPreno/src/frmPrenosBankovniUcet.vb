' A Windows Forms window that loads the bank accounts and owners of a chosen IČO into a grid. From
' there the user can export them as XML, either bare or wrapped in an envelope, or send them to
' RISRE through WsRisreConnector028, then wait for the evaluation and poll for it. The evaluation
' appears in a second grid, filtered by the radio buttons, and a third grid shows the messages for
' the selected result row. _RisreBanUcetList is the batch every button works on and must be loaded
' first, by IČO selection or from the stored-batch dialog. _RisreBanUcetListVysledek holds the
' evaluated result, and ShowFormState switches labels and buttons between the idle and waiting
' states.
Imports Syvafen.Fenix.Risre.Bussines
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmPrenosBankovniUcet
#Region "Privates"
    ''' <summary>
    ''' Year passed to DejSeznamIcOSS to fill cboIco. The constructor sets it once, to the last item
    ''' of DejSeznamRoku, or to the current calendar year when that list is empty.
    ''' </summary>
    Private _rok As Integer

    ''' <summary>
    ''' Batch shown in dgvPolozky and used by export and sending. NactiAktualniStavUctu replaces it
    ''' with the current account state, and the stored-batch dialog replaces it with a saved batch.
    ''' </summary>
    Private _RisreBanUcetList As RisreBanUcetList
    ''' <summary>
    ''' Evaluated result bound to dgvVysledek after filtering. Nothing leaves the result grid empty.
    ''' NaplnSeznam and the send button reset it, and the wait routine or a correctly processed
    ''' stored batch sets it.
    ''' </summary>
    Private _RisreBanUcetListVysledek As RisreBanUcetList

    ''' <summary>
    ''' Set by the abort button while a wait loop runs. The loops call Application.DoEvents, which
    ''' lets the click through, then read the flag on each pass and ask for confirmation. It is
    ''' reset to False on "No" and when a wait starts.
    ''' </summary>
    Private InterruptJobRequest As Boolean = False

    ''' <summary>
    ''' True only between Load and the first Activated, so the first-row setup in the Activated
    ''' handler runs once.
    ''' </summary>
    Private _IsLoaded As Boolean = False

    ''' <summary>
    ''' Chooses which branch of ShowFormState runs.
    ''' </summary>
    Private Enum ShowFormStateAction
        UpdateStateInfo
        ShowProcessInfo
        HideProcessInfo
    End Enum
#End Region

    ''' <summary>
    '''     Konstruktor formuláře
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim mySeznamRoku As List(Of Short) = RisreHlavickaStavList.DejSeznamRoku()
        ' With no year available the form falls back to today's year, so DejSeznamIcOSS still gets
        ' a valid argument.
        If mySeznamRoku.Count = 0 Then
            _rok = DateTime.Today.Year
        Else
            _rok = mySeznamRoku(mySeznamRoku.Count - 1)
        End If
        ' Selecting index 0 loads the accounts of the first IČO through
        ' cboIco_SelectedIndexChanged when the index changes. With an empty IČO list nothing is
        ' loaded and _RisreBanUcetList stays Nothing.
        cboIco.DataSource = RisreHlavickaStavList.DejSeznamIcOSS(_rok)
        If cboIco.Items.Count > 0 Then
            cboIco.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Writes the batch as the XML built by DataBankaUcetVlastnikDoXmlProRisrePortal, with no
    ''' envelope and no responsible person, to a file the user picks.
    ''' </summary>
    Private Sub btnUlozitSouborIISSP_Click(sender As Object, e As EventArgs) Handles btnUlozitSouborIISSP.Click

        ' Passed to the XML builder. Whatever it holds when the dialog opens becomes the suggested
        ' file name, so an empty value suggests just ".xml".
        Dim myIdDavkyRisre As String = String.Empty

        ' Column index 1 is the Číslo column bound to cislo, as set up in NaplnSeznam. The send
        ' and envelope paths sort the same way before building their XML.
        dgvPolozky.Sort(dgvPolozky.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        Dim myXmlDbuv As String = _RisreBanUcetList.DataBankaUcetVlastnikDoXmlProRisrePortal(myIdDavkyRisre)

        ' An empty string from the builder is taken to mean there is nothing to export, so no
        ' dialog is shown.
        If myXmlDbuv = String.Empty Then
            MsgBox("Seznam je prázdný" & Chr(160) & "!", MsgBoxStyle.Exclamation, "Nepřípustná operace")
            Exit Sub
        End If

        ' The My Documents lookup can throw, and an empty string then becomes the registry default
        ' instead.
        Dim myDefaultFolder As String = String.Empty
        Try
            myDefaultFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            myDefaultFolder = String.Empty
        End Try

        ' The start folder comes from the registry value SaveRisreDbuvPath under the assembly
        ' name. btnUlozitXmlObalku uses the same value, so both exports remember one shared last
        ' folder.
        Dim saveFileDialog1 As New SaveFileDialog With {.InitialDirectory = SpolecneKlient.Registr.CtiReg(My.Application.Info.AssemblyName, "SaveRisreDbuvPath", myDefaultFolder, ""),
                                                        .FileName = myIdDavkyRisre + ".xml",
                                                        .Filter = "XML soubory|*.xml",
                                                        .Title = "Uložení výstupní dávky bankovních účtů a jejich vlastníků:"}

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The chosen file's folder is written back to SaveRisreDbuvPath so that the next save
            ' dialog opens there.
            Dim myNewDirectory As String = (New System.IO.FileInfo(saveFileDialog1.FileName)).DirectoryName
            ' Append is False, so an existing file with the same name is overwritten.
            Dim myWriter = New System.IO.StreamWriter(saveFileDialog1.FileName, False)
            If (myWriter IsNot Nothing) Then
                SpolecneKlient.Registr.PisReg(My.Application.Info.AssemblyName, "SaveRisreDbuvPath", myNewDirectory, Microsoft.Win32.RegistryValueKind.String, "")
                myWriter.Write(myXmlDbuv)
                myWriter.Close()
                myWriter = Nothing
            End If
        End If
        saveFileDialog1 = Nothing
    End Sub

    ''' <summary>
    ''' Any IČO change reloads that IČO's current account state, replacing a stored batch that was
    ''' on screen and clearing the results.
    ''' </summary>
    Private Sub cboIco_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIco.SelectedIndexChanged
        NactiAktualniStavUctu()
    End Sub

    Private Sub dgvPolozky_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPolozky.SelectionChanged
        ' Shows the current row position of the item grid in lblPocetDavky.
        lblPocetDavky.Text = mdiMain.DejPoziciRadku(dgvPolozky, "")
    End Sub

    Private Sub dgvVysledek_SelectionChanged(sender As Object, e As EventArgs) Handles dgvVysledek.SelectionChanged
        ' NaplnSeznamVysledek disables dgvVysledekHlaseni while it rebinds, so the selection
        ' events fired during rebinding skip the message rebuild. At its end it re-enables the
        ' grid and calls this handler once.
        If dgvVysledekHlaseni.CanFocus Then

            lblPocetVysledek.Text = mdiMain.DejPoziciRadku(dgvVysledek, "")
            NaplnSeznamVysledekHlaseni()
        End If

    End Sub

    ''' <summary>
    ''' Sends the loaded batch. It clears the previous result first, and when an envelope comes back
    ''' it waits for and loads the evaluation. The result grid is always rebuilt at the end, so it
    ''' stays empty if no result arrived.
    ''' </summary>
    Private Sub btnOdeslatDavku_Click(sender As Object, e As EventArgs) Handles btnOdeslatDavku.Click
        Dim myRisreConnector As WsRisreConnector028 = New WsRisreConnector028
        _RisreBanUcetListVysledek = Nothing

        ' For an empty batch only the message is shown. The result grid is still refreshed, and it
        ' is empty because the result was cleared above.
        If (_RisreBanUcetList.Count = 0) Then
            MsgBox("Seznam je prázdný" & Chr(160) & "!", MsgBoxStyle.Exclamation, "Nepřípustná operace")
        Else
            Dim myDbuvUlozenaObalka As RisreObalkaBankaUcetVlastnik = OdeslatAUlozitAktualniDavku()
            If myDbuvUlozenaObalka IsNot Nothing Then
                NacistAUlozitVysledekDavkyZInboxu(myDbuvUlozenaObalka)
            End If
        End If
        NaplnSeznamVysledek()
    End Sub

    ''' <summary>
    ''' Builds a full envelope around the batch with the logged-in responsible person and the
    ''' accounting unit, and saves it through the same dialog and registry flow as
    ''' btnUlozitSouborIISSP.
    ''' </summary>
    Private Sub btnUlozitXmlObalku_Click(sender As Object, e As EventArgs) Handles btnUlozitXmlObalku.Click
        If _RisreBanUcetList.Count = 0 Then
            MsgBox("Seznam je prázdný" & Chr(160) & "!", MsgBoxStyle.Exclamation, "Nepřípustná operace")
            Exit Sub
        End If

        Dim myDefaultFolder As String = String.Empty
        Try
            myDefaultFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            myDefaultFolder = String.Empty
        End Try

        Dim myZodpovednaOsoba As ZodpovednaOsoba = Nothing
        Dim myUcetniJednotka As UcetniJednotka = Nothing

        ' Val turns the selected IČO into a number, giving 0 for text that does not start with
        ' digits.
        Dej_ZO_UJ(Val(cboIco.SelectedItem), myZodpovednaOsoba, myUcetniJednotka)
        ' Dej_ZO_UJ has already warned that the logged-in person is not a responsible person, so
        ' the export just stops.
        If (myZodpovednaOsoba Is Nothing) Then
            Exit Sub
        End If

        Dim myIdDavkyRisre As String = String.Empty

        dgvPolozky.Sort(dgvPolozky.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        ' myIdDavkyRisre is handed to the envelope builder, and its value afterwards names the
        ' suggested file.
        Dim myXMLObalky As String = New WsRisreConnector028().SestavitObalkuSeZpravouDbuvDoXml(
                                                              _RisreBanUcetList,
                                                              myZodpovednaOsoba,
                                                              myUcetniJednotka,
                                                              myIdDavkyRisre
                                                              )

        Dim saveFileDialog1 As New SaveFileDialog With {.InitialDirectory = SpolecneKlient.Registr.CtiReg(My.Application.Info.AssemblyName, "SaveRisreDbuvPath", myDefaultFolder, ""),
                                                        .FileName = myIdDavkyRisre + ".xml",
                                                        .Filter = "XML soubory|*.xml",
                                                        .Title = "Uložení výstupní dávky bankovních účtů a jejich vlastníků:"}

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim myNewDirectory As String = (New System.IO.FileInfo(saveFileDialog1.FileName)).DirectoryName
            Dim myWriter = New System.IO.StreamWriter(saveFileDialog1.FileName, False)
            If (myWriter IsNot Nothing) Then
                SpolecneKlient.Registr.PisReg(My.Application.Info.AssemblyName, "SaveRisreDbuvPath", myNewDirectory, Microsoft.Win32.RegistryValueKind.String, "")
                myWriter.Write(myXMLObalky)
                myWriter.Close()
                myWriter = Nothing
            End If
        End If
        saveFileDialog1 = Nothing
    End Sub

    ''' <summary>
    ''' All four filter buttons rebuild the result grid. A radio switch raises CheckedChanged on
    ''' both the old and the new button, so one switch rebuilds twice with the same final filter.
    ''' </summary>
    Private Sub rbtResultErrors_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResultErrors.CheckedChanged
        NaplnSeznamVysledek()
    End Sub

    Private Sub rbtResultErrorsWarnings_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResultErrorsWarnings.CheckedChanged
        NaplnSeznamVysledek()
    End Sub

    Private Sub rbtResultErrorsWarningsInformations_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResultErrorsWarningsInformations.CheckedChanged
        NaplnSeznamVysledek()
    End Sub

    Private Sub rbtResultAllItems_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResultAllItems.CheckedChanged
        NaplnSeznamVysledek()
    End Sub

    Private Sub btnPrerusitZpracovani_Click(sender As Object, e As EventArgs) Handles btnPrerusitZpracovani.Click
        ' Only raises the flag. The running wait loop acts on it after its next sleep and
        ' DoEvents.
        InterruptJobRequest = True
    End Sub

    ''' <summary>
    ''' Opens the list of stored batches for the IČO. On OK with a positive ID it loads that batch
    ''' and acts on its processing state.
    ''' </summary>
    Private Sub btnSeznamUlozenychDavek_Click(sender As Object, e As EventArgs) Handles btnSeznamUlozenychDavek.Click
        Dim myFormIdRequest As frmSeznamPrenosBankovniUcet = New frmSeznamPrenosBankovniUcet(Val(cboIco.SelectedItem))
        myFormIdRequest.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        myFormIdRequest.ShowDialog()
        txtFocus.Select()
        If myFormIdRequest.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim myIdDavka As Integer = myFormIdRequest.IdDavka
            If myIdDavka > 0 Then
                _RisreBanUcetList = RisreBanUcetList.DejSeznamBanUctu(myIdDavka)
                NaplnSeznam()
                ' Sent, completed-after-evaluation and returned-for-completion batches have no
                ' fetched result yet, so the form waits and polls again. For a communication error
                ' the result grid stays empty, because NaplnSeznam cleared the result. Any other
                ' state leaves the state panel as it was.
                Select Case _RisreBanUcetList.UlozenaObalka.StavZpracovani
                    Case RisreHlavickaStav.EStavZpracovani.OdeslanoDoRisre, RisreHlavickaStav.EStavZpracovani.DoplnenoPoVyhodnoceni, RisreHlavickaStav.EStavZpracovani.VracenoKDoplneni
                        Dim myDbuvUlozenaObalka As RisreObalkaBankaUcetVlastnik = _RisreBanUcetList.UlozenaObalka
                        If Not myDbuvUlozenaObalka Is Nothing Then
                            NacistAUlozitVysledekDavkyZInboxu(myDbuvUlozenaObalka)
                            NaplnSeznamVysledek()
                            ShowFormState(ShowFormStateAction.UpdateStateInfo)
                        End If
                    Case RisreHlavickaStav.EStavZpracovani.ChybaKomunikace
                        NaplnSeznamVysledek()
                        ShowFormState(ShowFormStateAction.UpdateStateInfo)
                    Case RisreHlavickaStav.EStavZpracovani.SpravneZpracovano
                        ' For a correctly processed batch the loaded list itself serves as the
                        ' result, and DejVysledekPodleStavuZpracovani filters it.
                        _RisreBanUcetListVysledek = _RisreBanUcetList
                        NaplnSeznamVysledek()
                        ShowFormState(ShowFormStateAction.UpdateStateInfo)
                End Select
            End If
        End If
        myFormIdRequest = Nothing
    End Sub

    Private Sub btnNacistAktualniStav_Click(sender As Object, e As EventArgs) Handles btnNacistAktualniStav.Click
        ' Manual reload of the current account state for the selected IČO.
        NactiAktualniStavUctu()
    End Sub

    ''' <summary>
    ''' Rebinds dgvPolozky to _RisreBanUcetList. It clears the result first so that results never
    ''' sit beside a different batch. AutoGenerateColumns is False and Columns.Clear runs before
    ''' binding, so each reload defines its columns once.
    ''' </summary>
    Private Sub NaplnSeznam()
        _RisreBanUcetListVysledek = Nothing
        NaplnSeznamVysledek()

        Me.Cursor = Cursors.WaitCursor

        txtFinancniMisto.Clear()

        With dgvPolozky
            .AutoGenerateColumns = False
            .Columns.Clear()
            .DataSource = _RisreBanUcetList
            ' Column 0 is FinancniMisto and column 1 is cislo. The code reads cell (0,0) below and
            ' sorts by index 1, so this order must be kept. Chr(160) is a non-breaking space in
            ' the headers.
            UiTools.PridejSloupec(dgvPolozky, "Fin. místo", "FinancniMisto", 70, DataGridViewContentAlignment.MiddleLeft, False)
            UiTools.PridejSloupec(dgvPolozky, "Číslo", "cislo", 40, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozky, Chr(160) & "Stát", "Stat", 50, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozky, "Kód", "Kod", 60, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozky, "Číslo účtu", "CisloUctu", 120, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, "IBAN", "IBAN", 170, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, Chr(160) & "Typ" & Chr(160) & "vl.", "VlastnikTyp", 55, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozky, "IČO vlastníka", "VlastnikIco", 90, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, "DIČ vlastníka", "VlastnikDic", 90, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, "Název vlastníka", "VlastnikNazev", 250, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, "Nepodnik." & Chr(160) & "vl.", "VlastnikNepodnikajici", 80, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozky, "Jméno vlastníka", "VlastnikJmeno", 120, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, "Příjmení vlastníka", "VlastnikPrijmeni", 140, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozky, "Datum narození vlastníka", "VlastnikDatumNarozeni", 80, DataGridViewContentAlignment.MiddleLeft, False)
            UiTools.PridejSloupec(dgvPolozky, "Dat." & Chr(160) & "nar. vlastníka", "VlastnikDatNarGridView", 80, DataGridViewContentAlignment.MiddleLeft, True)
            If dgvPolozky.Rows.Count > 0 Then
                ' The text box shows the FinancniMisto of the first row only, taken from column 0.
                txtFinancniMisto.Text = dgvPolozky(0, 0).Value.ToString
            End If
        End With

        ' CanFocus is False while the form is not yet shown, for example when the constructor
        ' triggers the load. The Activated handler then selects the first row instead.
        If dgvPolozky.CanFocus Then
            UiTools.SetFirstRow(dgvPolozky)
            dgvPolozky_SelectionChanged(Nothing, Nothing)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebinds dgvVysledek with the same columns as the item grid plus Zpracovano at index 1, which
    ''' shifts cislo to index 2. DejDataSourceVysledekHlaseni reads index 2.
    ''' </summary>
    Private Sub NaplnSeznamVysledek()
        Me.Cursor = Cursors.WaitCursor

        ' Empties and disables the message grid so that selection events raised by the rebinding
        ' below do nothing.
        dgvVysledekHlaseni.DataSource = Nothing

        dgvVysledekHlaseni.Enabled = False

        With dgvVysledek
            .AutoGenerateColumns = False
            .Columns.Clear()
            .DataSource = DejDataSourceVysledek()
            UiTools.PridejSloupec(dgvVysledek, "Fin. místo", "FinancniMisto", 70, DataGridViewContentAlignment.MiddleLeft, False)
            UiTools.PridejSloupec(dgvVysledek, "Zpracováno", "Zpracovano", 74, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvVysledek, "Číslo", "cislo", 40, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvVysledek, Chr(160) & "Stát", "Stat", 50, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvVysledek, "Kód", "Kod", 60, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvVysledek, "Číslo účtu", "CisloUctu", 120, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, "IBAN", "IBAN", 170, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, Chr(160) & "Typ" & Chr(160) & "vl.", "VlastnikTyp", 55, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvVysledek, "IČO vlastníka", "VlastnikIco", 90, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, "DIČ vlastníka", "VlastnikDic", 90, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, "Název vlastníka", "VlastnikNazev", 250, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, "Nepodnik." & Chr(160) & "vl.", "VlastnikNepodnikajici", 80, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvVysledek, "Jméno vlastníka", "VlastnikJmeno", 120, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, "Příjmení vlastníka", "VlastnikPrijmeni", 140, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledek, "Datum narození vlastníka", "VlastnikDatumNarozeni", 80, DataGridViewContentAlignment.MiddleLeft, False)
            UiTools.PridejSloupec(dgvVysledek, "Dat." & Chr(160) & "nar. vlastníka", "VlastnikDatNarGridView", 80, DataGridViewContentAlignment.MiddleLeft, True)
        End With

        dgvVysledekHlaseni.Enabled = True

        If dgvVysledek.CanFocus Then
            UiTools.SetFirstRow(dgvVysledek)
        End If

        ' Called even when the grid cannot focus, so the position label and the message grid
        ' always match the new binding, empty included.
        dgvVysledek_SelectionChanged(Nothing, Nothing)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns Nothing when there is no result, which leaves the grid empty. Otherwise the radio
    ''' buttons are checked from widest to narrowest filter, and if none is checked the filter keeps
    ''' the enum's default value.
    ''' </summary>
    Private Function DejDataSourceVysledek() As Object
        If _RisreBanUcetListVysledek Is Nothing Then
            DejDataSourceVysledek = Nothing
        Else
            Dim myFilterVysledekLevel As RisreBanUcetList.DataFilterVysledekLevel

            If rbtResultAllItems.Checked Then
                myFilterVysledekLevel = RisreBanUcetList.DataFilterVysledekLevel.Vse
            ElseIf rbtResultErrorsWarningsInformations.Checked Then
                myFilterVysledekLevel = RisreBanUcetList.DataFilterVysledekLevel.ChybyVarovaniaUpozorneni
            ElseIf rbtResultErrorsWarnings.Checked Then
                myFilterVysledekLevel = RisreBanUcetList.DataFilterVysledekLevel.ChybyVarovania
            ElseIf rbtResultErrors.Checked Then
                myFilterVysledekLevel = RisreBanUcetList.DataFilterVysledekLevel.PouzeChyby
            End If

            DejDataSourceVysledek = _RisreBanUcetListVysledek.DejVysledekPodleStavuZpracovani(myFilterVysledekLevel)
        End If
    End Function

    ''' <summary>
    ''' Rebinds the message grid to the Typ, ID and Text of the messages for the selected result
    ''' row.
    ''' </summary>
    Private Sub NaplnSeznamVysledekHlaseni()
        Me.Cursor = Cursors.WaitCursor

        dgvVysledekHlaseni.DataSource = Nothing

        With dgvVysledekHlaseni
            .AutoGenerateColumns = False
            .Columns.Clear()
            .DataSource = DejDataSourceVysledekHlaseni()
            UiTools.PridejSloupec(dgvVysledekHlaseni, "Typ", "TypPopis", 80, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledekHlaseni, "ID hlášení", "ID", 110, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvVysledekHlaseni, "Text", "Text", 600, DataGridViewContentAlignment.MiddleLeft, True)
        End With

        If dgvVysledekHlaseni.CanFocus Then
            UiTools.SetFirstRow(dgvVysledekHlaseni)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Function DejDataSourceVysledekHlaseni() As Object
        ' Nothing is returned when the result grid has no rows or no current row.
        If dgvVysledek.Rows.Count > 0 Then
            If dgvVysledek.CurrentRow Is Nothing Then
                DejDataSourceVysledekHlaseni = Nothing
            Else
                ' Cell 2 is cislo in the result grid. The account is found by its number and not
                ' by row position, so filtered views still match. For example, a cell value of
                ' "12" finds the account with number 12.
                Dim myLineNumber As Integer = Val(dgvVysledek.CurrentRow.Cells(2).Value.ToString)
                Dim myRisreBanUcet As RisreBanUcet = _RisreBanUcetListVysledek.FindItemByCislo(myLineNumber)
                If myRisreBanUcet Is Nothing Then
                    DejDataSourceVysledekHlaseni = Nothing
                Else
                    DejDataSourceVysledekHlaseni = myRisreBanUcet.ZpracovaniVysledekPolozkaList
                End If
            End If
        Else
            DejDataSourceVysledekHlaseni = Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns through ByRef. ZO is the logged-in person's responsible-person record, with a
    ''' warning when there is none. UJ is built from the IČO even then, so callers check only ZO.
    ''' </summary>
    Private Sub Dej_ZO_UJ(
                         ByVal Ico As Decimal,
                         ByRef ZO As ZodpovednaOsoba,
                         ByRef UJ As UcetniJednotka
                         )

        ZO = PrihlasenaOsobaUSP.ZodpovednaOsoba
        If ZO Is Nothing Then
            MsgBox("Přihlášená osoba není zodpovědnou osobou", MsgBoxStyle.Exclamation, "Pozor")
        End If
        UJ = New UcetniJednotka(Ico)
    End Sub

    ''' <summary>
    ''' Returns Nothing when there is no responsible person or the connector gives no response. Any
    ''' response yields a new envelope keyed by the request ID. When TypMaximum is "E" that envelope
    ''' is marked ChybaKomunikace with the current time, yet the caller still goes on to wait for a
    ''' result.
    ''' </summary>
    Private Function OdeslatAUlozitAktualniDavku() As RisreObalkaBankaUcetVlastnik
        Dim myRisreConnector As WsRisreConnector028 = New WsRisreConnector028
        Dim myRequestId As String = String.Empty
        Dim myXmlDbuv As String = String.Empty

        Dim myZodpovednaOsoba As ZodpovednaOsoba = Nothing
        Dim myUcetniJednotka As UcetniJednotka = Nothing

        Dej_ZO_UJ(Val(cboIco.SelectedItem), myZodpovednaOsoba, myUcetniJednotka)

        If myZodpovednaOsoba Is Nothing Then
            Return Nothing
        End If

        ' No abort button here; the send call runs on the UI thread.
        ShowFormState(ShowFormStateAction.ShowProcessInfo, "Probíhá odeslání dávky do RISRE ...")

        dgvPolozky.Sort(dgvPolozky.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        ' myRequestId and myXmlDbuv are handed to the connector, and myRequestId afterwards keys
        ' the new envelope.
        Dim myDavkaOdpovedType As Syvafen.Fenix.Risre.Bussines.WsRisre028.DavkaOdpovedType =
                                    myRisreConnector.OdeslatDavkuDBUV(
                                                       _RisreBanUcetList,
                                                       myZodpovednaOsoba,
                                                       myUcetniJednotka,
                                                       myRequestId,
                                                       myXmlDbuv
                                                     )
        If myDavkaOdpovedType Is Nothing Then
            ShowFormState(ShowFormStateAction.HideProcessInfo)
            MsgBox("Odeslání dávky do RISRE se nezdařilo!" & Chr(160) & "!", MsgBoxStyle.Exclamation, "Chyba")
            Return Nothing
        Else
            Dim myDbuvUlozenaObalka As RisreObalkaBankaUcetVlastnik = New RisreObalkaBankaUcetVlastnik(myRequestId)
            If CType(myDavkaOdpovedType.ZpracovaniVysledek.TypMaximum, Syvafen.Fenix.Risre.Bussines.WsRisre028.TextType).Value = "E" Then
                If Not myDbuvUlozenaObalka Is Nothing Then
                    myDbuvUlozenaObalka.SetStavZpracovani(RisreHlavickaStav.EStavZpracovani.ChybaKomunikace)
                    myDbuvUlozenaObalka.NastavDatumNacteni(Now)
                End If
            End If
            ShowFormState(ShowFormStateAction.HideProcessInfo)
            OdeslatAUlozitAktualniDavku = myDbuvUlozenaObalka
        End If

    End Function

    ''' <summary>
    ''' Waits until the expected processing time plus 20 seconds, showing a countdown. It then polls
    ''' the inbox every 5 seconds. On a result it stores the result in the envelope, marks the
    ''' envelope SpravneZpracovano, attaches it to the batch and builds the result list. An abort
    ''' leaves everything unchanged.
    ''' </summary>
    Private Sub NacistAUlozitVysledekDavkyZInboxu(DbuvUlozenaObalka As RisreObalkaBankaUcetVlastnik)
        Dim myRisreConnector As WsRisreConnector028 = New WsRisreConnector028
        ' A snapshot of the batch taken on entry. DoEvents in the loops lets other handlers
        ' replace _RisreBanUcetList during the wait, and the envelope is attached to this
        ' snapshot.
        Dim myRisreBanUcetList As RisreBanUcetList = _RisreBanUcetList

        Dim myZodpovednaOsoba As ZodpovednaOsoba = Nothing
        Dim myUcetniJednotka As UcetniJednotka = Nothing

        Dej_ZO_UJ(Val(cboIco.SelectedItem), myZodpovednaOsoba, myUcetniJednotka)

        If myZodpovednaOsoba Is Nothing Then
            Exit Sub
        End If

        Dim myOkamzikOdeslaniDavky As DateTime
        ' With no expected processing time stored, the countdown starts from now.
        If (DbuvUlozenaObalka.OkamzikOcekZpracovani Is Nothing) Then
            myOkamzikOdeslaniDavky = Now()
        Else
            myOkamzikOdeslaniDavky = DbuvUlozenaObalka.OkamzikOcekZpracovani.Value
        End If

        Dim myIdDavkyRisre As String = DbuvUlozenaObalka.IdDavkyRisre

        ShowFormState(ShowFormStateAction.ShowProcessInfo, "Čekání na vyhodnocení dávky z RISRE ...", True)

        InterruptJobRequest = False

        ' Zobrazeni prubezneho indikatoru :
        myOkamzikOdeslaniDavky = DateAdd(DateInterval.Second, 20, myOkamzikOdeslaniDavky)
        ' Example: expected at 10:00:00, target 10:00:20 and now 10:00:05 gives 15 seconds, so the
        ' bar starts at 15 and counts down. A target already past gives 0, and the loop below is
        ' skipped.
        Dim myRemainingTime As Integer = DateDiff(DateInterval.Second, Date.Now, myOkamzikOdeslaniDavky)
        If myRemainingTime < 0 Then
            myRemainingTime = 0
        End If
        pgbPrubeh.Maximum = myRemainingTime
        pgbPrubeh.Value = myRemainingTime

        While Date.Now <= myOkamzikOdeslaniDavky
            ' Sleep blocks the UI thread. The refreshes and DoEvents keep the form painted and let
            ' the abort click set InterruptJobRequest.
            Threading.Thread.Sleep(1000)
            btnPrerusitZpracovani.Refresh()
            Me.Refresh()
            Application.DoEvents()
            ' Cyklus ceka : , test prerušení : 
            myRemainingTime = DateDiff(DateInterval.Second, Date.Now, myOkamzikOdeslaniDavky)
            If myRemainingTime < 0 Then
                myRemainingTime = 0
            End If
            pgbPrubeh.Value = myRemainingTime
            If (InterruptJobRequest) Then
                ' DefaultButton2 makes "No" the default, so pressing Enter does not abort.
                Dim response As MsgBoxResult = MsgBox("Opravdu chcete přerušit příjem vyhodnocení dávky?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Dotaz")
                If response = MsgBoxResult.Yes Then
                    ShowFormState(ShowFormStateAction.HideProcessInfo)
                    Exit Sub
                Else
                    InterruptJobRequest = False
                End If
            End If
        End While

        ShowFormState(ShowFormStateAction.ShowProcessInfo, "Příjem vyhodnocení dávky z RISRE ...", True)

        Dim myDavkaBankaUcetVlastnikVysledekType As Syvafen.Fenix.Risre.Bussines.WsRisre028.DavkaBankaUcetVlastnikVysledekType = Nothing

        ' Stays True until a call changes it. The loop ends only on a result, on a confirmed
        ' abort, or when myDopln is False after a call.
        Dim myDopln As Boolean = True

        While myDopln

            myDavkaBankaUcetVlastnikVysledekType =
                    myRisreConnector.NacistInboxRisreDavkaBankaUcetVlastnikVysledek(
                             myIdDavkyRisre,
                             myZodpovednaOsoba,
                             myUcetniJednotka,
                             myDopln
                             )
            If myDavkaBankaUcetVlastnikVysledekType IsNot Nothing Then
                Exit While
            Else
                ' With no result and myDopln False the loop ends without a result, and nothing is
                ' stored.
                If myDopln Then
                    ' 5 sekund cekani : 
                    Threading.Thread.Sleep(5000)
                    btnPrerusitZpracovani.Refresh()
                    Me.Refresh()
                    Application.DoEvents()
                    ' test prerušení : 
                    If (InterruptJobRequest) Then
                        Dim response As MsgBoxResult = MsgBox("Opravdu chcete přerušit příjem vyhodnocení dávky?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Dotaz")
                        If response = MsgBoxResult.Yes Then
                            ShowFormState(ShowFormStateAction.HideProcessInfo)
                            Exit Sub
                        Else
                            InterruptJobRequest = False
                        End If
                    End If
                End If
            End If
        End While

        ShowFormState(ShowFormStateAction.HideProcessInfo)
        If Not myDavkaBankaUcetVlastnikVysledekType Is Nothing Then
            If Not DbuvUlozenaObalka Is Nothing Then
                DbuvUlozenaObalka.NastavAUlozVysledek(myDavkaBankaUcetVlastnikVysledekType)
                ' The envelope is marked correctly processed whenever any result object arrived,
                ' whatever that result contains.
                DbuvUlozenaObalka.SetStavZpracovani(RisreHlavickaStav.EStavZpracovani.SpravneZpracovano)
                DbuvUlozenaObalka.NastavDatumNacteni(Now)

                myRisreBanUcetList.UlozenaObalka = DbuvUlozenaObalka
            End If
            ' The result list is built whenever a result arrived and the same list is still loaded,
            ' even if no envelope was passed in.
            If myRisreBanUcetList Is _RisreBanUcetList Then
                _RisreBanUcetListVysledek = myRisreBanUcetList.ZpracujVysledek(myDavkaBankaUcetVlastnikVysledekType)
            End If
        End If
        ShowFormState(ShowFormStateAction.HideProcessInfo)
        ' Brings labels and buttons back in line with the batch after HideProcessInfo has
        ' re-enabled all three action buttons.
        ShowFormState(ShowFormStateAction.UpdateStateInfo)
    End Sub

    ''' <summary>
    ''' UpdateStateInfo has three branches. With no batch, everything is blank and disabled. A batch
    ''' with a stored envelope shows that envelope's data and disables export and sending. An unsent
    ''' current state shows now as its time and enables them. ShowProcessInfo and HideProcessInfo
    ''' toggle the waiting UI and the action buttons.
    ''' </summary>
    Private Sub ShowFormState(
                             action As ShowFormStateAction,
                             Optional ByVal ProcessInfoText As String = "",
                             Optional ByVal ShowAbortButton As Boolean = False
                             )
        Select Case action
            Case ShowFormStateAction.UpdateStateInfo
                lblInfo.Visible = False
                btnPrerusitZpracovani.Visible = False
                pnlDavkaInfo.Visible = True
                If _RisreBanUcetList Is Nothing Then
                    btnNacistAktualniStav.Visible = True
                    lblObalkaVytvoreno.Text = "-"
                    lblZodpovednaOsobaLogin.Text = PrihlasenaOsobaUSP.ZodpovednaOsoba.UzivatelFx.Login
                    lblStavZpracovani.Text = "-"
                    btnUlozitSouborIISSP.Enabled = False
                    btnUlozitXmlObalku.Enabled = False
                    btnOdeslatDavku.Enabled = False
                ElseIf _RisreBanUcetList.JeUlozenaObalka Then
                    btnNacistAktualniStav.Visible = True
                    lblObalkaVytvoreno.Text = _RisreBanUcetList.UlozenaObalka.ObalkaVytvoreno.ToString
                    lblZodpovednaOsobaLogin.Text = _RisreBanUcetList.UlozenaObalka.DejZodpovednouOsobu.UzivatelFx.Login
                    lblStavZpracovani.Text = _RisreBanUcetList.UlozenaObalka.StavZpracovaniText
                    btnUlozitSouborIISSP.Enabled = False
                    btnUlozitXmlObalku.Enabled = False
                    btnOdeslatDavku.Enabled = False
                Else
                    btnNacistAktualniStav.Visible = True
                    lblObalkaVytvoreno.Text = Now.ToString
                    If PrihlasenaOsobaUSP.ZodpovednaOsoba Is Nothing Then
                        lblZodpovednaOsobaLogin.Text = "ZO:<žádná>"
                    Else
                        ' For the unsent current state a missing responsible person is shown as
                        ' "ZO:<žádná>" instead of a login.
                        lblZodpovednaOsobaLogin.Text = PrihlasenaOsobaUSP.ZodpovednaOsoba.UzivatelFx.Login
                    End If
                    lblStavZpracovani.Text = "(aktuální stav, neodesláno)"
                    btnUlozitSouborIISSP.Enabled = True
                    btnUlozitXmlObalku.Enabled = True
                    btnOdeslatDavku.Enabled = True
                End If
            Case ShowFormStateAction.ShowProcessInfo
                Me.Cursor = Cursors.WaitCursor
                txtFocus.Select()
                pnlDavkaInfo.Visible = False
                ' Pads the info text with five non-breaking spaces.
                lblInfo.Text = ProcessInfoText & StrDup(5, Chr(160))
                lblInfo.Visible = True
                ' Only the inbox wait passes True, so only that wait offers the abort button.
                btnPrerusitZpracovani.Visible = ShowAbortButton
                btnUlozitSouborIISSP.Enabled = False
                btnUlozitXmlObalku.Enabled = False
                btnOdeslatDavku.Enabled = False
            Case ShowFormStateAction.HideProcessInfo
                pnlDavkaInfo.Visible = True
                lblInfo.Text = ""
                lblInfo.Visible = False
                btnPrerusitZpracovani.Visible = False
                btnUlozitSouborIISSP.Enabled = True
                btnUlozitXmlObalku.Enabled = True
                btnOdeslatDavku.Enabled = True
                ' Resets the countdown bar set by NacistAUlozitVysledekDavkyZInboxu.
                pgbPrubeh.Value = 0
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub NactiAktualniStavUctu()
        ' CDec(Val(...)) turns the selected IČO into a Decimal, 0 for text that does not start
        ' with digits. NaplnSeznam then clears any previous result.
        _RisreBanUcetList = RisreBanUcetList.DejSeznamBanUctu(CDec(Val(cboIco.SelectedItem)))
        NaplnSeznam()
        ShowFormState(ShowFormStateAction.UpdateStateInfo)
    End Sub

    Private Sub frmPrenosBankovniUcet_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Arms the one-time first-row setup for the first Activated event.
        _IsLoaded = True
    End Sub
    Private Sub frmPrenosBankovniUcet_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' On the first activation the grids can focus, so the first row is selected and the labels
        ' and messages are filled. Clearing the flag keeps later activations from moving the
        ' user's selection.
        If _IsLoaded Then
            If dgvPolozky.CanFocus Then
                UiTools.SetFirstRow(dgvPolozky)
                dgvPolozky_SelectionChanged(Nothing, Nothing)
            End If
            dgvVysledek_SelectionChanged(Nothing, Nothing)
            _IsLoaded = False
        End If
    End Sub

    Private Sub frmPrenosBankovniUcet_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Character 27 is Escape, and receiving it through the form's KeyPress closes the window.
        If e.KeyChar = ChrW(27) Then
            Me.Close()
        End If
    End Sub


End Class
