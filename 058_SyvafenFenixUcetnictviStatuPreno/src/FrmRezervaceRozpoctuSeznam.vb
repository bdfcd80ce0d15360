' Lists budget reservations for one year through a chain of grids. The selected accounting units
' (by IČO) decide which budget managers appear. The selected managers, together with the state,
' book, EKIS number and RIS identifier filters, decide which reservations appear, and the current
' reservation decides the item grid. Selection changes travel down that chain through the
' SelectionChanged handlers, and the flags JeDgvUcJedSelChange and JeDgvSpravciRozpoctuSelChange
' are switched off while a grid is rebuilt, so passing selections cause no reloads. Action buttons
' call OdesilacRisre031 or OdesilacRisre and then reload the list with the same reservations
' selected, or build XML batches that are stored in the database, written to a file and logged.
Imports Syvafen.Fenix.Risre.Bussines
Imports Syvafen.Fenix.SpolecneKlient

Public Class frmRezervaceRozpoctuSeznam

    ''' <summary>
    ''' IČO compared with the shown reservation's Ico in NastavHlavickuPolozek; only a matching
    ''' reservation gets the extra AE, Stř and Zp item columns.
    ''' </summary>
    Const ICO_CTU As String = "70106975"

    ''' <summary>
    ''' Gate for dgvSpravciRozpoctu_SelectionChanged: while False, selecting or deselecting managers
    ''' does not reload the reservation list. ZobrazSeznamSpravcuRozpoctu and btnSrpAll_Click lower
    ''' it during bulk changes.
    ''' </summary>
    Private JeDgvSpravciRozpoctuSelChange As Boolean = True

    ''' <summary>
    ''' Batch kind used only as text in the log entry written by UlozitDavkuSoubor, through
    ''' ToString.
    ''' </summary>
    Private Enum ETypDavky
        Založení
        Uzavření
    End Enum

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Zruší zobrazení ovládacích prvků filtru, které jsou pro danou obrazovku nepřístupné.
        ' Ty ovládací prvky, které pro daný typ nejsou, jsou již zrušeny ve vizuální podobě formuláře.

        pnlTypyVykazu.Visible = False
        grbTypyCara.Visible = False
        cboObdobi.Visible = False

        ' naplnění stavu rezervaci
        cboStavRezervaceFiltr.DataSource = System.Enum.GetValues(GetType(Risre.Bussines.RezervaceFx.EStavRisFiltr))
        cboStavRezervaceEkisFiltr.DataSource = System.Enum.GetValues(GetType(Risre.Bussines.RezervaceFx.EStavEkisFiltr))

        ' Naplnění typu knihy
        cboKnihaFiltr.DataSource = System.Enum.GetValues(GetType(Risre.Bussines.RezervaceFx.ETypKnihyFiltr))

    End Sub

    Protected Overrides Sub NaplnObdobi()
        ' The combo is hidden after the base call, so it stays hidden whatever the base fill does
        ' with it; the reservation list is filtered by year only.
        MyBase.NaplnObdobi()

        ' Ruší výběr období, skrýváme filtr období, protože nezávisí na Měsíci/Ročním období.
        cboObdobi.Visible = False
    End Sub

    Friend Overrides Sub NaplnSeznam()

        ' Central reload: reads every filter control, rebinds the reservation grid, then the item
        ' grid. Val on the EKIS number text gives 0 for an empty or non-numeric field and stops at
        ' the first non-digit, e.g. "123x" gives 123.
        Me.Cursor = Cursors.WaitCursor

        ZobrazSeznamRezervaci(cboRok.SelectedItem, DejSeznamVybranychIC(),
                              cboStavRezervaceFiltr.SelectedItem,
                              cboStavRezervaceEkisFiltr.SelectedItem,
                              cboKnihaFiltr.SelectedItem,
                              DejSeznamVybranychSrp(),
                              Val(txtCisloEkisFiltr.Text),
                              txtIdentifRisFiltr.Text)

        ' Must come after the rebind, because CurrentRow then belongs to the new data; with no
        ' current row the item grid is asked for id -1.
        ZobrazPolozkyRezervace(dgvRezervaceSeznam.CurrentRow)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the accounting-unit grid for the year, narrowed by SOR and the text filter, while
    ''' keeping the units the user had selected. Remembering the selection and the final reload
    ''' happen only when the form can take focus; before that the grid is just bound.
    ''' </summary>
    Protected Overrides Sub NaplnAZobrazUcetniJednotky()

        ' Je zapotřebí pamatovat si původní hodnotu JeDgvUcJedSelChange a následně
        ' po naplnění seznamu účetních jednotek vrátit do původního stavu.
        Dim PuvodniPolozky As String() = Nothing
        Dim PuvodniJeDgvUcJedSelChange As Boolean = JeDgvUcJedSelChange

        If CanFocus Then
            ' Lowering the flag before rebinding stops dgv_SelectionChanged from rebuilding the
            ' manager list for each passing selection the rebind causes.
            JeDgvUcJedSelChange = False
            PuvodniPolozky = PamatujZvolenePolozkySeznamu(dgvUcetniJednotky, 0)
        End If

        With dgvUcetniJednotky
            ' SOR narrowing applies only when the combo is enabled and has a selection; otherwise
            ' Nothing is passed.
            If (cboSor.Enabled And cboSor.SelectedItem IsNot Nothing) Then
                .DataSource = Bussines.UcetniJednotkaList.DejUJPrihlaseneOsoby(Val(cboRok.Text), cboSor.SelectedItem, txtFiltrUJ.Text)
            Else
                .DataSource = Bussines.UcetniJednotkaList.DejUJPrihlaseneOsoby(Val(cboRok.Text), Nothing, txtFiltrUJ.Text)
            End If

            For Each col As DataGridViewColumn In .Columns
                ' Lets the user sort units by clicking a column header.
                col.SortMode = DataGridViewColumnSortMode.Automatic
            Next
            If .ColumnCount > 0 Then
                .Columns(0).Width = 90
                .Columns(0).HeaderText = "IČO"
                .Columns(1).HeaderText = "Název účetní jednotky"
            End If

            If .Rows.Count > 0 Then
                ' Clears any selection binding left on the first row, so only the restored choices
                ' end up selected.
                .Rows(0).Selected = False
            End If
        End With

        If CanFocus Then
            ' Column index 0 (IČO) is the column given to both the remember and the restore call.
            ObnovZvolenePolozkySeznamu(dgvUcetniJednotky, 0, PuvodniPolozky)

            ' Je nutno zajistit, aby byl vždy vybrán aspoň jeden řádek.
            If dgvUcetniJednotky.Rows.Count > 0 AndAlso dgvUcetniJednotky.SelectedRows.Count = 0 Then
                ' Example: if none of the earlier units exist for the new year, the first unit is
                ' selected, so the queries never run on an empty unit choice.
                dgvUcetniJednotky.Rows(0).Selected = True
            End If

            ' Obnovíme hodnotu JeDgvUcJedSelChange
            JeDgvUcJedSelChange = PuvodniJeDgvUcJedSelChange
            ' Nahrajeme seznam
            NaplnSeznam()
        End If

        ' The count label is updated even when CanFocus is False.
        lblPocetUj.Text = mdiMain.DejPoctyRadku(dgvUcetniJednotky, "")
    End Sub

#Region "Nacitani dat"

    ''' <summary>
    ''' Rebuilds the manager grid for a year and the comma list of selected IČOs, then reloads
    ''' reservations. If nothing is selected afterwards, it selects every manager, which gives one
    ''' reload through btnSrpAll_Click. If some selection survived, it reloads once directly, and an
    ''' empty manager list reloads nothing.
    ''' </summary>
    Private Sub ZobrazSeznamSpravcuRozpoctu(ByVal vRok As Short, ByVal vSeznamIc As String)

        ' Je zapotřebí pamatovat si původní hodnotu JeDgvSpravciRozpoctuSelChange a následně
        ' po naplnění seznamu správců rozpočtů vrátit do původního stavu.
        Dim PuvodniPolozky As String() = Nothing
        Dim PuvodniJeDgvSpravciRozpoctuSelChange As Boolean = JeDgvSpravciRozpoctuSelChange

        If CanFocus Then
            ' The gate stays off through rebinding and restoring, so those selection changes cause
            ' no reload; the explicit reload at the end takes their place.
            JeDgvSpravciRozpoctuSelChange = False
            ' The remembered values come from column index 1, which this method fills with Kód.
            PuvodniPolozky = PamatujZvolenePolozkySeznamu(
                dgvSpravciRozpoctu, 1)
        End If

        With dgvSpravciRozpoctu
            ' The grid is read-only and selects whole rows, so SelectedRows is exactly what
            ' DejSeznamVybranychSrp reads.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .EditMode = DataGridViewEditMode.EditProgrammatically
            ' Vybíráme celé řádky
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .RowHeadersVisible = False
            ' Nastavíme vlastní generovaní sloupců na manuál.
            .AutoGenerateColumns = False
            ' With AutoGenerateColumns off, only the three columns added below appear. Column 0
            ' must stay IdSpravceRozpoctu, because DejSeznamVybranychSrp reads ids from Cells(0).
            .Columns.Clear()

            ' Získáme data do kolekce, která pak bude sloužit jako DataSource
            .DataSource = SpravceRozpoctuList.DejSeznamSpravcuRozpoctu(vRok, vSeznamIc)

            UiTools.PridejSloupec(dgvSpravciRozpoctu, "", "IdSpravceRozpoctu", 1, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvSpravciRozpoctu, "Kód", "Kod", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvSpravciRozpoctu, "Název správce rozpočtu", "Nazev", 200, DataGridViewContentAlignment.MiddleLeft, True)

            ' The name column takes the remaining width, while the id and code columns size to
            ' their content.
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            If .Rows.Count > 0 Then
                ' Binding can leave the first row selected; clearing it lets the restore and the
                ' select-all branch below decide the selection.
                .Rows(0).Selected = False
            End If
        End With

        If CanFocus Then
            ObnovZvolenePolozkySeznamu(dgvSpravciRozpoctu, 1, PuvodniPolozky)

            ' Pokud je seznam neprázdný a není vybráno nic, vybereme všechny správce,
            ' jinak jen znovu načteme seznam rezervací.
            If dgvSpravciRozpoctu.Rows.Count > 0 AndAlso dgvSpravciRozpoctu.SelectedRows.Count = 0 Then
                ' btnSrpAll_Click sets the gate to True before calling the handler, so this reload
                ' happens even though the gate was lowered above; the gate is put back to its
                ' earlier value afterwards.
                btnSrpAll_Click(Nothing, Nothing) ' nově při prvním zobrazení zobrazím vše, nejen první

            ElseIf dgvSpravciRozpoctu.Rows.Count > 0 AndAlso dgvSpravciRozpoctu.SelectedRows.Count > 0 Then
                NaplnSeznam()
            End If

            ' Obnovíme hodnotu JeDgvSpravciRozpoctuSelChange
            JeDgvSpravciRozpoctuSelChange = PuvodniJeDgvSpravciRozpoctuSelChange
        End If
    End Sub

    Private Function DejSeznamVybranychSrp() As String
        ' Builds the manager id list for the reservation query from column 0 of each selected row.
        ' Example: ids 5 and 12 give "5,12,", trimmed to "5,12". With no selection it returns
        ' "-1", so the query still receives a list.
        Dim result As String = ""

        For Each current As DataGridViewRow In dgvSpravciRozpoctu.SelectedRows
            result += current.Cells(0).Value.ToString & ","
        Next

        If Len(result) > 0 Then
            DejSeznamVybranychSrp = Strings.Left(result, Len(result) - 1)
        Else
            DejSeznamVybranychSrp = "-1"
        End If
    End Function

    ''' <summary>
    ''' Načte aktuální data seznamu rezervaci.
    ''' </summary>
    Private Sub ZobrazSeznamRezervaci(ByVal vRok As Short, ByVal SeznamIco As String, ByVal stavRis As RezervaceFx.EStavRisFiltr, ByVal stavEkis As RezervaceFx.EStavEkisFiltr, ByVal typKnihy As RezervaceFx.ETypKnihyFiltr, ByVal seznamSrp As String, ByVal CisloEkis As Integer, ByVal IdentifRis As String)

        ' Fixed columns are set up before the data arrives, since AutoGenerateColumns is off after
        ' the first call.
        NastavHlavicku()

        dgvRezervaceSeznam.DataSource = RezervaceFxList.DejSeznamRezervaci(vRok, SeznamIco, stavRis, stavEkis, typKnihy, seznamSrp, CisloEkis, IdentifRis)

    End Sub

    ''' <summary>
    ''' Shows the items of the reservation bound to curRow, whose DataBoundItem is a RezervaceFx
    ''' from DejSeznamRezervaci. Columns are rebuilt first because their set depends on the
    ''' reservation's Ico. With no row, id -1 is requested, so the previous reservation's items are
    ''' replaced.
    ''' </summary>
    Private Sub ZobrazPolozkyRezervace(ByVal curRow As DataGridViewRow)

        ' Vrací vybranou položku nebo Nothing.
        Dim rezFx As RezervaceFx = Nothing
        If Not curRow Is Nothing Then rezFx = DirectCast(curRow.DataBoundItem, RezervaceFx)

        NastavHlavickuPolozek(rezFx)

        If Not rezFx Is Nothing Then
            ' Cells(0) holds IdRezervace, as laid out in NastavHlavicku.
            dgvPolozkyRezervace.DataSource = RezervacePolozkaFxList.DejSeznamRezervacePolozka(CInt(curRow.Cells(0).Value))
        Else
            dgvPolozkyRezervace.DataSource = RezervacePolozkaFxList.DejSeznamRezervacePolozka(-1)
        End If

    End Sub
#End Region

#Region "Nastavení hlavičky a seznamu"

    ''' <summary>
    ''' Nastaví vlastní nastavení hlavičky seznamu rezervací.
    ''' </summary>
    Private Sub NastavHlavicku()
        ' Visible row headers mark a grid whose columns are not built yet. The first call builds
        ' them and hides the headers, so later calls see False and keep the columns. Showing row
        ' headers anywhere else would make the next reload rebuild them.
        With dgvRezervaceSeznam
            ' Pokud je již hlavička nastavena, tak ji už znovu nenastavuji.
            If .RowHeadersVisible Then

                ' Nastavíme vlastní generovaní sloupců na manuál.
                .AutoGenerateColumns = False

                ' Skrytí hlavičky řádku.
                .RowHeadersVisible = False
                .Columns.Clear() ' Všechny sloupce mažu, protože si je generuju sám.

                ' Přidání vlastních sloupců.
                UiTools.PridejSloupec(dgvRezervaceSeznam, "ID", "IdRezervace", 0, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Číslo EKIS", "CisloEkis", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Číslo obj.", "CisloObjednavky", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "SRP", "SpravceRozpoctuKod", 200, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Pořízeno", "PorizenoDatum", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Pořídil", "PoridilLogin", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Identif.RIS", "IdentifikatorRisFormat", 100, DataGridViewContentAlignment.MiddleRight, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "StavRis", "StavRis", 50, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "StavEkis", "StavEkis", 50, DataGridViewContentAlignment.MiddleCenter, True)

                UiTools.PridejSloupec(dgvRezervaceSeznam, "Typ knihy", "TypKnihy", 80, DataGridViewContentAlignment.MiddleLeft, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Druh", "Druh", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Dat.akt.roz.", "DatumAktualizaceRozpoctu", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Zakázka", "Zakazka", 100, DataGridViewContentAlignment.MiddleCenter, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Poznámka", "Poznamka", 100, DataGridViewContentAlignment.MiddleLeft, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Částka celk.", "CastkaCelkem", 120, DataGridViewContentAlignment.MiddleRight, True)
                UiTools.PridejSloupec(dgvRezervaceSeznam, "Otevřená částka", "OtevrenaCastkaDleStavu", 120, DataGridViewContentAlignment.MiddleRight, True)

                ' Nastavení typu sloupce AutoSize.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .Columns(0).Width = .Columns(0).MinimumWidth
            End If
        End With

    End Sub

    ''' <summary>
    ''' Rebuilt on every call, unlike NastavHlavicku, because the extra columns depend on the shown
    ''' reservation. For example, moving from a reservation with Ico equal to ICO_CTU to another one
    ''' removes AE, Stř and Zp again.
    ''' </summary>
    Private Sub NastavHlavickuPolozek(ByVal rezFx As RezervaceFx)
        With dgvPolozkyRezervace
            ' Nastavíme vlastní generovaní sloupců na manuál.
            .AutoGenerateColumns = False

            ' Skrytí hlavičky řádku.
            .RowHeadersVisible = False
            .Columns.Clear() ' Všechny sloupce mažu, protože si je generuju sám.

            ' Přidání vlastních sloupců.
            UiTools.PridejSloupec(dgvPolozkyRezervace, "", "IdRezervace", 0, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Řádek", "CisloRadku", 80, DataGridViewContentAlignment.MiddleCenter, True)

            UiTools.PridejSloupec(dgvPolozkyRezervace, "Dat.splat.", "DatumSplatnosti", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Částka", "Castka", 100, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Měna", "KodMeny", 100, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Text řádku", "TextRadku", 100, DataGridViewContentAlignment.MiddleLeft, True)

            UiTools.PridejSloupec(dgvPolozkyRezervace, "F.m.RIS", "FinancniMistoRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Paragraf", "ParagrafRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Položka", "PolozkaRis", 100, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Zdroj", "ZdrojRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Pvs", "PvsRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "EdsSmvs", "EdsRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Účel", "UcelRis", 100, DataGridViewContentAlignment.MiddleCenter, True)

            ' Sloupce jen pro vybranou účetní jednotku
            If Not rezFx Is Nothing Then
                If rezFx.Ico = ICO_CTU Then
                    UiTools.PridejSloupec(dgvPolozkyRezervace, "AE", "AE", 810, DataGridViewContentAlignment.MiddleCenter, True)
                    UiTools.PridejSloupec(dgvPolozkyRezervace, "Stř", "Str", 80, DataGridViewContentAlignment.MiddleCenter, True) 'pouze CTU
                    UiTools.PridejSloupec(dgvPolozkyRezervace, "Zp", "Zp", 60, DataGridViewContentAlignment.MiddleCenter, True) 'pouze CTU
                End If
            End If
            '=====================================================================================
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Blokace KDF", "CastkaBlokaceKdf", 100, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Využití KDF", "CastkaVyuzitaKdf", 100, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Využití BAN", "CastkaVyuzitaBan", 100, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Přeúčtování", "CastkaPreuctovani", 100, DataGridViewContentAlignment.MiddleRight, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Stav RIS", "StavRis", 200, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvPolozkyRezervace, "Stav EKIS", "StavEkis", 100, DataGridViewContentAlignment.MiddleCenter, True)

            ' Nastavení typu sloupce AutoSize.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Width = .Columns(0).MinimumWidth
        End With
    End Sub

#End Region

#Region "Akce po akci uživatele"

    ''' <summary>
    ''' Reloads the list after an action on one reservation and puts the cursor back on it. The id
    ''' is read before NaplnSeznam because rebinding replaces the rows. Rows before the match are
    ''' deselected, and the loop stops at the match after showing its items. If the reservation no
    ''' longer passes the filters, this method selects nothing.
    ''' </summary>
    Private Sub AktualizovatZobrazeni(ByVal CurrentRow As DataGridViewRow)

        If Not CurrentRow Is Nothing Then
            Dim rezervaceID As Integer = CInt(CurrentRow.Cells(0).Value)
            NaplnSeznam()

            For Each dataRow As DataGridViewRow In dgvRezervaceSeznam.Rows
                If CInt(dataRow.Cells(0).Value) = rezervaceID Then
                    dgvRezervaceSeznam.CurrentCell = dataRow.Cells(0)
                    dataRow.Selected = True
                    ZobrazPolozkyRezervace(dataRow)
                    Exit Sub
                Else
                    dataRow.Selected = False
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Multi-row variant: stores the ids of the given rows, reloads, reselects every row whose id
    ''' is in that list and shows the items of the current row. The ids must be read before
    ''' NaplnSeznam, since the collection's rows belong to the old binding.
    ''' </summary>
    Private Sub AktualizovatZobrazeni(ByVal vybraneRadky As DataGridViewSelectedRowCollection)

        ' Zapamatuj si vybrané rezervace.
        Dim ids As New List(Of Integer)
        For Each vybranyRadek As DataGridViewRow In vybraneRadky
            ids.Add(CInt(vybranyRadek.Cells(0).Value))
        Next

        ' Nahraj data do seznamu.
        NaplnSeznam()

        ' Vyber dříve zapamatované řádky.
        For Each dataRow As DataGridViewRow In dgvRezervaceSeznam.Rows
            dataRow.Selected = ids.Contains(CInt(dataRow.Cells(0).Value))
        Next

        ' Nastav kurzor na vybraný řádek.
        For Each dataRow As DataGridViewRow In dgvRezervaceSeznam.SelectedRows
            ' Each selected row becomes current in turn, so the cursor ends on the last row of the
            ' SelectedRows enumeration.
            dgvRezervaceSeznam.CurrentCell = dataRow.Cells(0)
        Next

        ZobrazPolozkyRezervace(dgvRezervaceSeznam.CurrentRow)

    End Sub

    ''' <summary>
    ''' Returns True when the action must stop, that is when the count of selected rows is not
    ''' exactly one, after telling the user the actual count. Callers exit on True.
    ''' </summary>
    Private Function NeniVybranaJednaRezervace() As Boolean
        If dgvRezervaceSeznam.SelectedRows.Count <> 1 Then
            MsgBox("Pro tuto činnost musí být vybrána právě jedna rezervace!" & vbCrLf & "(počet aktuálně vybraných rezervací je: " & dgvRezervaceSeznam.SelectedRows.Count & ")", MsgBoxStyle.Exclamation, "Pozor")
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks where to save the batch XML, writes it, logs the save, then either opens the file or
    ''' confirms with a message. The start folder is the last one used (registry value
    ''' SaveRisreXmlPath) or else My Documents, and an empty string if even that lookup fails. The
    ''' suggested name is Davka_ plus the batch id returned by the database save.
    ''' </summary>
    Private Sub UlozitDavkuSoubor(idDavka As String, davka As String, seznamRez As String, typDavky As ETypDavky)

        Dim Adresar As String = String.Empty
        Try
            Adresar = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            Adresar = String.Empty
        End Try

        Dim Dialog As New SaveFileDialog
        Dialog.InitialDirectory = Registr.CtiReg(My.Application.Info.AssemblyName, "SaveRisreXmlPath", Adresar, "")
        Dialog.FileName = "Davka_" + idDavka
        Dialog.Filter = "XML soubory|*.xml"
        Dialog.Title = "Uložení dávky rezervací pro Risre:"
        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim DirectoryName As String = New System.IO.FileInfo(Dialog.FileName).DirectoryName

            ' An existing file is overwritten (append False). The folder is written to the
            ' registry only after the writer has been created.
            Dim fileWriter As New System.IO.StreamWriter(Dialog.FileName, False)
            If fileWriter IsNot Nothing Then

                ' Uložení poslední vybrané cesty
                Registr.PisReg(My.Application.Info.AssemblyName, "SaveRisreXmlPath", DirectoryName, Microsoft.Win32.RegistryValueKind.String, "")

                fileWriter.Write(davka)
                fileWriter.Close()
                fileWriter = Nothing
            End If

            ' Logging depends on the file existing afterwards. The log text is cut to 255
            ' characters, so a long list of EKIS numbers loses its end.
            If (New System.IO.FileInfo(Dialog.FileName)).Exists Then
                ' Uložení do logu
                Bussines.UdalostList.ZapisUdalost(Strings.Left("Do souboru " & Dialog.FileName & " byla uložena dávka typu <" & typDavky.ToString & "> pro rezervace: " & seznamRez, 255), Bussines.Udalost.ETypUdalosti.UkladaniDavekXmlRezervace, 0D)
                ' Otevřít soubor, nebo jen oznámit uložení
                If Registr.CtiReg(My.Application.Info.AssemblyName, "RisreDavkaOpen", "0", "") = "1" Then
                    System.Diagnostics.Process.Start(Dialog.FileName)
                    Me.Cursor = Cursors.Default
                Else
                    MsgBox("Dávka byla uložena do souboru: " & Dialog.FileName, MsgBoxStyle.Information, "Ok")
                End If
            End If
        End If
        Dialog = Nothing
    End Sub

    Private Sub NotImplemented()
        MsgBox("Tato funkce není dostupná v této verzi USP ...", MsgBoxStyle.Exclamation, "Upozornění")
    End Sub

#End Region

#Region "Akce DataGridu"

    Private Sub dgvRezervaceSeznam_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRezervaceSeznam.DoubleClick
        ' Double-clicking a row behaves like the detail button, including the single-selection
        ' check.
        btnDetailRezervace_Click(sender, e)
    End Sub

    Private Sub dgvRezervaceSeznam_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRezervaceSeznam.SelectionChanged
        ' Every selection change refreshes the item grid, including changes from rebinding and
        ' from the select-all and select-none buttons.
        ZobrazPolozkyRezervace(dgvRezervaceSeznam.CurrentRow)
    End Sub

#End Region
#Region "Akce Checkboxu filtru"

    Private Sub cboStavRezervaceFiltr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStavRezervaceFiltr.SelectedIndexChanged, cboKnihaFiltr.SelectedIndexChanged, cboStavRezervaceEkisFiltr.SelectedIndexChanged
        ' One handler serves all three enum filters; any change reloads the list at once.
        NaplnSeznam()
    End Sub

#End Region
#Region "Akce tlačítek vybrat vše a zrušit vše"

    Private Sub btnVykazyAll_Click(sender As Object, e As EventArgs) Handles btnVykazyAll.Click
        With dgvRezervaceSeznam
            ' Each row's selection change raises SelectionChanged, so the item grid keeps
            ' following CurrentRow.
            For Each sRow As DataGridViewRow In .Rows
                sRow.Selected = True
            Next
        End With
    End Sub

    Private Sub btnVykazyNone_Click(sender As Object, e As EventArgs) Handles btnVykazyNone.Click
        With dgvRezervaceSeznam
            For Each sRow As DataGridViewRow In .Rows
                sRow.Selected = False
            Next
        End With
    End Sub

#End Region
#Region "Akce tlačítek detailu, založení, uzavření ..."

    Private Sub btnOdeslatRezervaci_Click(sender As Object, e As EventArgs) Handles btnOdeslatRezervaci.Click

        ' Sends one reservation to RISRE only if it has no RIS identifier yet, meaning Nothing or
        ' a value Val reads as 0. The reservation is built anew from the id in Cells(0). Success
        ' is StatusZpr.Kod = 0, after which the list reloads with this reservation reselected;
        ' otherwise StatusZpr.Zprava is shown.
        If NeniVybranaJednaRezervace() Then Exit Sub

        With dgvRezervaceSeznam

            If .CurrentRow IsNot Nothing Then
                Dim curRezervace As New RezervaceFx(CInt(.CurrentRow.Cells(0).Value))
                If Not curRezervace Is Nothing Then
                    If curRezervace.IdentifikatorRis Is Nothing Or Val(curRezervace.IdentifikatorRis) = 0 Then
                        ' Zde se realizuje založení (odeslání) rezervace ...
                        SetStatusInfo("Odesílá se rezervace")
                        Me.Cursor = Cursors.WaitCursor

                        Dim odesilac As New OdesilacRisre031
                        Dim StatusZpr As New StatusZpracovani
                        odesilac.OdeslatRezervaci(curRezervace, StatusZpr, Nothing, Nothing)

                        Me.Cursor = Cursors.Default
                        SetStatusInfo("")

                        If StatusZpr.Kod = 0 Then
                            AktualizovatZobrazeni(.CurrentRow)
                            MsgBox("Rezervace byla úspěšně odeslána do RISRE", MsgBoxStyle.Information, "Ok")
                        Else
                            MsgBox(StatusZpr.Zprava, MsgBoxStyle.Exclamation, "Pozor")
                        End If
                    Else
                        MsgBox("Rezervaci nelze založit jako novou - už má přidělen identifikátor RIS (" & curRezervace.IdentifikatorRis & ")", MsgBoxStyle.Exclamation, "Upozornění")
                    End If
                Else
                    MsgBox("Rezervace už byla dříve odeslána do RISRE", MsgBoxStyle.Exclamation, "Pozor")
                End If
            Else
                MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
            End If

        End With

    End Sub

    Private Sub btnAktualizovatRezervaci_Click(sender As Object, e As EventArgs) Handles btnAktualizovatRezervaci.Click

        ' Sends an update (ETypAkceRezervace.Uprava) only when StavRis is "Z" and StavEkis is "O",
        ' the pair the warning names Založena v RISRE and Oprava v EKIS. Any other pair is refused
        ' before anything is sent.
        If NeniVybranaJednaRezervace() Then Exit Sub

        With dgvRezervaceSeznam

            If .CurrentRow IsNot Nothing Then
                Dim curRezervace As New RezervaceFx(CInt(.CurrentRow.Cells(0).Value))
                Dim odesilac As New OdesilacRisre031
                Dim StatusZpr As New StatusZpracovani
                If Not curRezervace Is Nothing Then
                    If curRezervace.StavRis = "Z" And curRezervace.StavEkis = "O" Then

                        ' Rezervace je na straně Risre aktualizována ...
                        lblStatusInfo.Text = "Odesílá se rezervace ..."
                        lblStatusInfo.Visible = True

                        odesilac.AktualizovatRezervaci(curRezervace, OdesilacRisre031.ETypAkceRezervace.Uprava, StatusZpr, Nothing, Nothing)

                        lblStatusInfo.Visible = False
                        Me.Cursor = Cursors.Default
                        SetStatusInfo("")
                        If StatusZpr.Kod = 0 Then
                            AktualizovatZobrazeni(.CurrentRow)
                            MsgBox("Rezervace byla úspěšně aktualizována", MsgBoxStyle.Information, "Ok")
                        Else
                            MsgBox(StatusZpr.Zprava, MsgBoxStyle.Exclamation, "Pozor")
                        End If

                    Else
                        MsgBox("Rezervace rozpočtu není ve stavu 'Založena v RISRE' a 'Oprava v EKIS'", MsgBoxStyle.Exclamation,
                       "Pozor")
                    End If
                Else
                    MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
                End If
            Else
                MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
            End If

        End With

    End Sub

    ''' <summary>
    ''' Zde se realizuje UZAVŘENÍ rezervace.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUzavritRezervaci_Click(sender As Object, e As EventArgs) Handles btnUzavritRezervaci.Click

        ' LzeUzavrit(True) is checked first, and on False this handler ends without a message of
        ' its own. StavRis "Z" with StavEkis "P" is refused as work in progress. StavRis "Z" with
        ' any other EKIS state is sent as ETypAkceRezervace.Uzavreni, and any other StavRis is
        ' refused.
        If NeniVybranaJednaRezervace() Then Exit Sub

        With dgvRezervaceSeznam

            If .CurrentRow IsNot Nothing Then
                Dim curRezervace As New RezervaceFx(CInt(.CurrentRow.Cells(0).Value))
                If curRezervace.LzeUzavrit(True) Then
                    Dim odesilac As New OdesilacRisre031
                    Dim StatusZpr As New StatusZpracovani
                    If Not curRezervace Is Nothing Then

                        If curRezervace.StavRis = "Z" And curRezervace.StavEkis = "P" Then
                            MsgBox("Rozpracovanou rezervaci nelze uzavřít", MsgBoxStyle.Exclamation, "Pozor")
                            Exit Sub
                        End If

                        ' Risre založena a stavEkis != "P" a lze ji uzavřít
                        If curRezervace.StavRis = "Z" Then

                            odesilac.AktualizovatRezervaci(curRezervace, OdesilacRisre031.ETypAkceRezervace.Uzavreni, StatusZpr, Nothing, Nothing)

                            Me.Cursor = Cursors.Default
                            SetStatusInfo("")
                            If StatusZpr.Kod = 0 Then
                                AktualizovatZobrazeni(.CurrentRow)
                                MsgBox("Rezervace byla úspěšně aktualizována", MsgBoxStyle.Information, "Ok")
                            Else
                                MsgBox(StatusZpr.Zprava, MsgBoxStyle.Exclamation, "Pozor")
                            End If

                        Else
                            MsgBox("Rezervace rozpočtu není ve stavu 'Založena v RISRE'", MsgBoxStyle.Exclamation, "Pozor")
                        End If

                    Else
                        MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
                    End If

                End If
            Else
                MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
            End If

        End With

    End Sub


#End Region

    Private Sub btnInfoORezervaci_Click(sender As Object, e As EventArgs) Handles btnInfoORezervaci.Click
        With dgvRezervaceSeznam

            ' Works on any number of selected rows, unlike the single-reservation actions; after a
            ' Yes it refreshes each from RISRE, collects one result line per reservation and shows
            ' them in frmNacteniRezervaciInfo.
            If .SelectedRows.Count = 0 Then
                MsgBox("Není vybrána žádná platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
                Return
            End If

            If (MsgBox("Je vybráno " & .SelectedRows.Count & " rezervací." & vbCrLf & "Chcete u těchto rezervací na číst a aktualizovat stav z RISRE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pozor") = MsgBoxResult.Yes) Then
                ' Pokud je vybrán alespoň jeden řádek, tak vše proveď.

                Dim infoGetter As New OdesilacRisre
                Dim curRezervace As RezervaceFx = Nothing
                Dim StatusZpr As New StatusZpracovani
                Dim vysledky As New List(Of InfoNacteniRezervace)
                Dim citac As Integer = 0

                ' Zobrazuj průběh.
                pgbPrubeh.Visible = True

                For Each selectedRow As DataGridViewRow In .SelectedRows

                    citac = citac + 1
                    ' Progress grows with processed rows: with Maximum 100 and 3 rows, the second
                    ' row gives 100*2/3 ≈ 66.7, stored as 67. Refresh and DoEvents let the bar
                    ' repaint inside the loop.
                    pgbPrubeh.Value = pgbPrubeh.Maximum * citac / .SelectedRows.Count
                    Me.Refresh()
                    Application.DoEvents()

                    curRezervace = New RezervaceFx(CInt(selectedRow.Cells(0).Value))

                    If Not curRezervace Is Nothing Then
                        Me.Cursor = Cursors.WaitCursor

                        ' A single StatusZpracovani instance serves every row; its Kod and Zprava
                        ' are read right after each call.
                        infoGetter.NacistRezervaciInfo(curRezervace, StatusZpr, Nothing)
                        ' Rezervaci znovu načteme, protože se data (včetně otevřené částky) v databázi změnila.
                        curRezervace = New RezervaceFx(CInt(selectedRow.Cells(0).Value))

                        Me.Cursor = Cursors.Default

                        If StatusZpr.Kod = 0 Then
                            ' Result texts use the reloaded reservation, so CisloEkis and
                            ' IdentifikatorRis show the data after the refresh.
                            vysledky.Add(New InfoNacteniRezervace(curRezervace.CisloEkis.ToString, curRezervace.IdentifikatorRis, "OK - " & StatusZpr.Zprava))
                        Else
                            vysledky.Add(New InfoNacteniRezervace(curRezervace.CisloEkis.ToString, curRezervace.IdentifikatorRis, "Rezervace " & curRezervace.CisloEkis & " nebyla zaktualizována z důvodu:" & StatusZpr.Zprava))
                        End If
                    End If
                Next

                ' Skryj průběh.
                pgbPrubeh.Visible = False

                ' Passes the still-selected rows, whose ids are read before the list reloads, so
                ' the same reservations stay selected.
                AktualizovatZobrazeni(.SelectedRows)

                Dim frm As New frmNacteniRezervaciInfo(vysledky)

                frm.ShowDialog()

            End If

        End With

    End Sub

    Private Sub btnDetailRezervace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailRezervace.Click
        ' Opens the detail of exactly one reservation as a modal dialog; Using disposes the dialog
        ' once it closes. The list is not reloaded afterwards.
        If NeniVybranaJednaRezervace() Then Exit Sub
        If Not dgvRezervaceSeznam.CurrentRow Is Nothing Then
            Dim curRezervace As New RezervaceFx(CInt(dgvRezervaceSeznam.CurrentRow.Cells(0).Value))
            If Not curRezervace Is Nothing Then
                Using frm As New Risre.Bussines.frmRezervaceDetail(curRezervace)
                    frm.ShowDialog()
                End Using
            End If
        End If
    End Sub

    Private Sub btnRucniVstup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRucniVstup.Click

        ' Manual entry for one reservation, refused for StavRis "Z" with StavEkis "P". The list
        ' reloads after the dialog closes, whatever happened in it, with the reservation
        ' reselected.
        If NeniVybranaJednaRezervace() Then Exit Sub

        With dgvRezervaceSeznam
            If .CurrentRow IsNot Nothing Then
                Dim curRezervace As New RezervaceFx(CInt(.CurrentRow.Cells(0).Value))
                If Not curRezervace Is Nothing Then

                    If curRezervace.StavRis = "Z" And curRezervace.StavEkis = "P" Then
                        MsgBox("Rozpracovanou rezervaci nelze na tomto místě ručně opravovat!", MsgBoxStyle.Exclamation, "Pozor")
                        Exit Sub
                    End If

                    ' otevřít formulář pro ruční vstup
                    Dim frm As New Risre.Bussines.frmRezervaceRucniVstup(curRezervace)
                    frm.ShowDialog()
                    AktualizovatZobrazeni(.CurrentRow)
                Else
                    MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
                End If
            Else
                MsgBox("Není vybrána platná rezervace rozpočtu", MsgBoxStyle.Exclamation, "Pozor")
            End If
        End With

    End Sub


    ''' <summary>
    ''' Při změně výběru účetních jednotek je nutno znovu načíst data.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub dgv_SelectionChanged(sender As Object, e As EventArgs) Handles dgvUcetniJednotky.SelectionChanged
        ' Musím inicializovat seznam správců, protože pokud by se seznam ÚJ nezměnil, tak by nemuselo být vůbec provedeno
        ' načtení seznamu správců a tedy by zůstal seznam nenaplněn
        If CanFocus And JeDgvUcJedSelChange Then

            ' Rebuilding the manager list for the year and the selected IČOs also reloads the
            ' reservations through ZobrazSeznamSpravcuRozpoctu.
            ZobrazSeznamSpravcuRozpoctu(
                    Val(cboRok.Text),
                    DejSeznamVybranychIC()
                )
        End If
    End Sub

    ''' <summary>
    ''' Při změně výběru správců rozpočtu se musí znovu načíst seznam rezervací.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSpravciRozpoctu_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSpravciRozpoctu.SelectionChanged
        ' Tests the reservation grid's CanFocus rather than the form's, so no reload runs while
        ' that grid is hidden or disabled.
        If dgvRezervaceSeznam.CanFocus And JeDgvSpravciRozpoctuSelChange Then
            NaplnSeznam()
        End If
    End Sub

    Private Sub btnSrpAll_Click(sender As Object, e As EventArgs) Handles btnSrpAll.Click
        ' Selects every manager with the gate off, so the reservations load once instead of once
        ' per row. The gate is then set to True, not restored, and the handler is called directly
        ' for that one reload. Callers needing the earlier value restore it themselves, as
        ' ZobrazSeznamSpravcuRozpoctu does.
        Me.Cursor = Cursors.WaitCursor
        With dgvSpravciRozpoctu
            JeDgvSpravciRozpoctuSelChange = False
            ' Výběr všech správců rozpočtu
            For Each sRow As DataGridViewRow In .Rows
                sRow.Selected = True
            Next
            JeDgvSpravciRozpoctuSelChange = True
            dgvSpravciRozpoctu_SelectionChanged(sender, e)
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnSrpNone_Click(sender As Object, e As EventArgs) Handles btnSrpNone.Click
        ' Deselecting is not gated, so each changed row raises the SelectionChanged handler and
        ' may reload the reservation list; with nothing selected the manager filter becomes "-1".
        With dgvSpravciRozpoctu
            ' Vymazání celého výběru správců rozpočtu
            For Each sRow As DataGridViewRow In .Rows
                sRow.Selected = False
            Next
        End With
    End Sub

    Protected Overloads Sub btnUjAll_Click(sender As Object, e As EventArgs) Handles btnUjAll.Click
        ' Runs the inherited handler first, then calls dgv_SelectionChanged itself, so the manager
        ' list is rebuilt after the bulk change.
        MyBase.btnUjAll_Click(sender, e)
        Me.Cursor = Cursors.WaitCursor

        dgv_SelectionChanged(sender, e)

        Me.Cursor = Cursors.Default
    End Sub

#Region "Formátování a zabezpečení UI"

    Private Sub frmRezervaceRozpoctuSeznam_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves form state and both splitter positions under SplitterDistance with the suffixes _1
        ' and _2, which frm_Load reads back.
        FormStateSaver.Ulozit(Me)
        Registr.PisReg(My.Application.Info.AssemblyName, "SplitterDistance",
               spcKontejner.SplitterDistance.ToString, Microsoft.Win32.RegistryValueKind.String, Me.Name + "_1")
        Registr.PisReg(My.Application.Info.AssemblyName, "SplitterDistance",
               spcRezervace.SplitterDistance.ToString, Microsoft.Win32.RegistryValueKind.String, Me.Name + "_2")
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Je nutno zavolat metodu Load rodiče.
        MyBase.frm_Load(sender, e)

        ' Nechci aby se protáčel seznam rezervace ještě před zobrazením seznamu správců rozpočtů.
        ZobrazSeznamSpravcuRozpoctu(
            Val(cboRok.Text),
            DejSeznamVybranychIC()
        )

        ' Posun ovládacích prvků doleva na místo skrytého výběru období.
        Dim moveLeft As Integer = (cboObdobi.Width * 0.75)
        ' Controls move left by three quarters of the hidden period combo's width; a width of 120
        ' gives 90 pixels.
        rbtUjAll.Left = rbtUjAll.Left - moveLeft
        rbtUjSor.Left = rbtUjSor.Left - moveLeft
        cboSor.Left = cboSor.Left - moveLeft
        chkFiltrUJ.Left = chkFiltrUJ.Left - moveLeft
        txtFiltrUJ.Left = txtFiltrUJ.Left - moveLeft
        ' The unit grid's width is the gap up to the manager grid minus three times its own left
        ' offset: Left 10 and manager Left 400 give 400 - 30 = 370. Its height reaches the bottom
        ' of the manager grid.
        dgvUcetniJednotky.Width = (dgvSpravciRozpoctu.Left - (dgvUcetniJednotky.Left * 3))
        dgvUcetniJednotky.Height = (dgvSpravciRozpoctu.Top + dgvSpravciRozpoctu.Height - dgvUcetniJednotky.Top)
        ' Buttons are right-aligned to the grid's right edge, with btnUjAll left of btnUjNone and
        ' a gap equal to the grid's left offset; the SOR combo and text filter stretch to fill the
        ' rest.
        btnUjNone.Left = dgvUcetniJednotky.Width + dgvUcetniJednotky.Left - btnUjNone.Width
        btnUjAll.Left = btnUjNone.Left - btnUjAll.Width - dgvUcetniJednotky.Left
        cboSor.Width = dgvUcetniJednotky.Width + dgvUcetniJednotky.Left - cboSor.Left
        txtFiltrUJ.Width = btnUjAll.Left - dgvUcetniJednotky.Left - txtFiltrUJ.Left

        ' Missing registry values fall back to "200"; Val turns the stored text into the distance.
        spcKontejner.SplitterDistance = Val(Registr.CtiReg(My.Application.Info.AssemblyName, "SplitterDistance", "200", Me.Name + "_1"))
        spcRezervace.SplitterDistance = Val(Registr.CtiReg(My.Application.Info.AssemblyName, "SplitterDistance", "200", Me.Name + "_2"))

    End Sub

    Private Sub cboRok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRok.SelectedIndexChanged
        ' After the base handling, the manager filter is rebuilt for the new year and the IČOs
        ' still selected.
        MyBase.cboRok_SelectedIndexChanged(sender, e)
        ' Aktualizuji filtr správců rozpočtu
        ZobrazSeznamSpravcuRozpoctu(
            Val(cboRok.Text),
            DejSeznamVybranychIC()
        )
    End Sub

    ''' <summary>
    ''' Vytvoří dávku pro založení vybraných rezervací (vygenerované XML uložené do souboru).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDavkaRezZalozeni_Click(sender As Object, e As EventArgs) Handles btnDavkaRezZalozeni.Click

        ' Founding batch: takes ids from Cells(0) and EKIS numbers from Cells(1) of the selected
        ' rows and skips ids that are not positive. EKIS numbers 101 and 102 give "101, 102, ",
        ' trimmed to "101, 102" for the log.
        If dgvRezervaceSeznam.SelectedRows.Count = 0 Then
            MsgBox("Nejsou vybrány žádné rezervace k sestavení dávky", MsgBoxStyle.Information, "Info")
            Exit Sub
        End If

        If MsgBox("Počet aktuálně vybraných rezervací: " & dgvRezervaceSeznam.SelectedRows.Count.ToString & vbCrLf & "Chcete vytvořit dávku - XML soubor pro ZALOŽENÍ těchto rezervací?",
      MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pozor") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim vybraneRezervace As New List(Of Integer)
        Dim idRezervace As Integer = 0
        Dim seznamCR As String = ""

        For Each vybranyRadek As DataGridViewRow In dgvRezervaceSeznam.SelectedRows

            idRezervace = CInt(vybranyRadek.Cells(0).Value.ToString())
            If idRezervace > 0 Then
                vybraneRezervace.Add(idRezervace)
                seznamCR = seznamCR & vybranyRadek.Cells(1).Value.ToString & ", "
            End If
        Next

        ' The length check keeps the trim from running when no row had a positive id.
        If seznamCR.Length > 2 Then
            seznamCR = Strings.Left(seznamCR, seznamCR.Length - 2)
        End If

        Dim xml As String = RezervaceFxList.DejDavkuXMLZalozeni(vybraneRezervace, "FX---")
        ' The XML is saved in the database first; the id it returns names the file.
        Dim idDavka As String = RezervaceFxList.UlozDavkuRezervaciDoDb(xml, DavkaRezervaciFx.ETypDavkyRisre.Zalozeni, vybraneRezervace)

        UlozitDavkuSoubor(idDavka, xml, seznamCR, ETypDavky.Založení)

    End Sub

    Private Sub btnDavkaRezAktualizace_Click(sender As Object, e As EventArgs) Handles btnDavkaRezAktualizace.Click
        ' Shows the unavailable-function message; no batch is built.
        NotImplemented()
    End Sub

    Private Sub btnDavkaRezUzavreni_Click(sender As Object, e As EventArgs) Handles btnDavkaRezUzavreni.Click

        ' Same steps as the founding batch, except that empty XML stops the handler before
        ' anything is saved.
        If dgvRezervaceSeznam.SelectedRows.Count = 0 Then
            MsgBox("Nejsou vybrány žádné rezervace k sestavení dávky", MsgBoxStyle.Information, "Info")
            Exit Sub
        End If

        If MsgBox("Počet aktuálně vybraných rezervací: " & dgvRezervaceSeznam.SelectedRows.Count.ToString & vbCrLf & "Chcete vytvořit dávku - XML soubor pro UZAVŘENÍ těchto rezervací?",
      MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pozor") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim vybraneRezervace As New List(Of Integer)
        Dim idRezervace As Integer = 0
        Dim seznamCR As String = ""

        For Each vybranyRadek As DataGridViewRow In dgvRezervaceSeznam.SelectedRows

            idRezervace = CInt(vybranyRadek.Cells(0).Value.ToString())
            If idRezervace > 0 Then
                vybraneRezervace.Add(idRezervace)
                seznamCR = seznamCR & vybranyRadek.Cells(1).Value.ToString & ", "
            End If
        Next

        If seznamCR.Length > 2 Then
            seznamCR = Strings.Left(seznamCR, seznamCR.Length - 2)
        End If

        Dim xml As String = RezervaceFxList.DejDavkuXMLUzavreni(vybraneRezervace, "FX---")
        ' Empty XML means no selected reservation qualified for closing; stopping here creates
        ' neither a database batch nor a file.
        If xml = "" Then
            MsgBox("Dávka nebyla vytvořena, protože neobsahuje žádné platné rezervace k uzavření", MsgBoxStyle.Exclamation, "Upozornění")
            Exit Sub
        End If
        Dim idDavka As String = RezervaceFxList.UlozDavkuRezervaciDoDb(xml, DavkaRezervaciFx.ETypDavkyRisre.Uzavreni, vybraneRezervace)

        UlozitDavkuSoubor(idDavka, xml, seznamCR, ETypDavky.Uzavření)

    End Sub

#End Region

    Private Sub txtCisloEkisFiltr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCisloEkisFiltr.KeyPress
        ' Enter (character 13) reloads at once; other keys only edit the filter text.
        If e.KeyChar = Chr(13) Then
            NaplnSeznam()
        End If
    End Sub

    Private Sub txtCisloEkisFiltr_LostFocus(sender As Object, e As EventArgs) Handles txtCisloEkisFiltr.LostFocus
        ' Leaving the field reloads only while the form can take focus, so hidden or disabled
        ' states trigger nothing.
        If Me.CanFocus Then
            NaplnSeznam()
        End If
    End Sub

    Private Sub txtIdentifRisFiltr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentifRisFiltr.KeyPress
        ' Same Enter handling as the EKIS number filter; the RIS identifier text goes to the query
        ' unchanged.
        If e.KeyChar = Chr(13) Then
            NaplnSeznam()
        End If
    End Sub

    Private Sub txtIdentifRisFiltr_LostFocus(sender As Object, e As EventArgs) Handles txtIdentifRisFiltr.LostFocus
        ' Same focus guard as the EKIS number filter.
        If Me.CanFocus Then
            NaplnSeznam()
        End If
    End Sub

    Private Sub frm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Minimum size 870 by 390: a smaller size is pushed back, e.g. width 800 becomes 870.
        If (Me.Width < 870) Then Me.Width = 870
        If (Me.Height < 390) Then Me.Height = 390
    End Sub

    Protected Sub frmRezervaceRozpoctuSeznam_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Once the form is visible, CanFocus can be true, so calling the unit selection handler
        ' here runs the first manager and reservation load that the guards skipped earlier.
        If Me.Visible Then
            Me.dgv_SelectionChanged(sender, e)
        End If
    End Sub

End Class
