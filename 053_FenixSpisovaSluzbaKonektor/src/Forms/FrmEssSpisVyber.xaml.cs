/*
 * Dialog window that searches folder or document records and writes the one the user picks back
 * into the parent view model held by the EssSpisVyberViewModel in DataContext. RecordTypeComboBox
 * selects folder mode (index 0) or document mode (index 1), and the constructor and
 * RecordTypeComboBox_SelectionChanged show the matching number box and results grid for that mode.
 * SearchButton_Click builds a FolderFilterRequest from the filter controls and passes it to a load
 * method of the view model, which fills the Folders or Documents collections that the grids show.
 * Each result row carries a checkbox that ResultsDataGrid_SelectionChanged and CheckBox_Click keep
 * equal to the row's selection state. SelectButton_Click copies the first checked row, plus the
 * classification records it finds in the database context, into nastaveniKomunikaceEssViewModel or
 * essDoslyDokumentViewModel and then closes the window.
 */
using System.Windows.Media;
using ASOL.FenixAvaConnector.Contracts.AvaModels;
using System.Linq;
using System;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using System.Windows;
using System.Windows.Controls;
using Fenix.SpisovaSluzba.Konektor.DbContexts;
using ASOL.Core.Paging.Contracts.Filters;
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

namespace Fenix.SpisovaSluzba.Konektor.Forms;

/// <summary>
/// Interakční logika pro FrmEssSpisVyber.xaml
/// </summary>
public partial class FrmEssSpisVyber : Window
{
    /// <summary>
    /// Starts in folder mode, with the same layout the index-0 branch of
    /// RecordTypeComboBox_SelectionChanged applies, so the window is consistent before any
    /// selection event fires.
    /// </summary>
    public FrmEssSpisVyber()
    {
        // Must run first, because the named controls used below are only created by
        // InitializeComponent and are null before it.
        InitializeComponent();
        FolderNumberLabel.Visibility = Visibility.Visible;
        FolderNumberTextBox.Visibility = Visibility.Visible;
        CaseNumberLabel.Visibility = Visibility.Collapsed;
        CaseNumberTextBox.Visibility = Visibility.Collapsed;
        // Nastaví výchozí text v skupině Výsledky vyhledávaní
        ResultsGroup.Header = "Vyhledané spisy";
        // Nastavení viditelnosti ResultsDataGrid_Dokumenty
        ResultsDataGrid_Dokumenty.Visibility = Visibility.Collapsed;
        // Nastavení viditelnosti ResultsDataGrid_Spisy
        ResultsDataGrid_Spisy.Visibility = Visibility.Visible;
    }

    /// <summary>
    /// Builds one search request from the filter controls and passes it to the view model. The two
    /// mode branches differ only in which number box feeds FolderNumber and which load method is
    /// called.
    /// </summary>
    private void SearchButton_Click(object sender, RoutedEventArgs e)
    {
        // Any exception raised while building the request or loading data ends in the catch below,
        // which shows the message and closes the dialog.
        try
        {
            // Volání metody ve view modelu pro načtění dat
            if (RecordTypeComboBox.SelectedIndex == 0) // spisy
            {
                // When DataContext is not an EssSpisVyberViewModel, the click does nothing.
                if (DataContext is EssSpisVyberViewModel essSpisVyberViewModel)
                {
                    // Offset falls back to 0 and Limit to 100 when their text does not parse as an
                    // integer (for example "abc" gives 0 and 100). Any value int.TryParse accepts,
                    // including a negative one, is passed unchanged.
                    var folderFilterRequest = new ASOL.FenixAvaConnector.Contracts.AvaModels.FolderFilterRequest
                    {
                        pagingFilter = new PagingFilter
                        {
                            Offset = int.TryParse(OffsetTextBox.Text, out var offset)? offset : 0,
                            Limit = int.TryParse(LimitTextBox.Text, out var limit)? limit : 100
                        },
                        folderFilter = new ASOL.FenixAvaConnector.Contracts.AvaModels.FolderFilter
                        {
                            FolderNumber = FolderNumberTextBox.Text,
                            FolderSymbol = FolderSymbolTextBox.Text,
                            NameSearch = NameTextBox.Text,
                            HolderCodes = string.Join(",", HolderCodePanel.Children.OfType<RadioButton>()
                            .Where(rb => rb.IsChecked == true).Select(rb => GetHolderCode(rb.Content.ToString()))),
                            Authorization = null,
                            ApplicationSourceId = null,
                        }
                    };
                    // The parent that opened the dialog decides which load method runs: the
                    // settings view model gets LoadFolders and the incoming-document view model
                    // gets LoadFoldersDoslyDokument. If neither is set, no search happens.
                    if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel != null)
                            essSpisVyberViewModel.LoadFolders(folderFilterRequest);
                    else if (essSpisVyberViewModel.essDoslyDokumentViewModel != null)
                            essSpisVyberViewModel.LoadFoldersDoslyDokument(folderFilterRequest);
                }
            }
            else if (RecordTypeComboBox.SelectedIndex == 1) // dokumenty
            {
                // Document mode is the same as folder mode, except that FolderNumber is read from
                // CaseNumberTextBox, the box that is visible in this mode.
                if (DataContext is EssSpisVyberViewModel essSpisVyberViewModel) 
                {
                    // HolderCodes joins the mapped codes of the checked radio buttons with commas.
                    // With only the "ISSD" button checked it is "issd". A label GetHolderCode does
                    // not know maps to null, which string.Join writes as an empty string, and when
                    // no button is checked the result is an empty string.
                    var folderFilterRequest = new ASOL.FenixAvaConnector.Contracts.AvaModels.FolderFilterRequest
                    {
                        pagingFilter = new PagingFilter
                        {
                            Offset = int.TryParse(OffsetTextBox.Text, out var offset) ? offset : 0,
                            Limit = int.TryParse(LimitTextBox.Text, out var limit) ? limit : 100
                        },
                        folderFilter = new ASOL.FenixAvaConnector.Contracts.AvaModels.FolderFilter
                        {
                            FolderNumber = CaseNumberTextBox.Text,
                            FolderSymbol = FolderSymbolTextBox.Text,
                            NameSearch = NameTextBox.Text,
                            HolderCodes = string.Join(",", HolderCodePanel.Children.OfType<RadioButton>()
                            .Where(rb => rb.IsChecked == true).Select(rb => GetHolderCode(rb.Content.ToString()))),
                            Authorization = null,
                            ApplicationSourceId = null,
                        }
                    };
                    // Documents load only for the settings view model; with only the
                    // incoming-document view model set, a document search does nothing.
                    if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel != null)
                        essSpisVyberViewModel.LoadDocument(folderFilterRequest);
                }
                
            }
        }
        catch (Exception ex)
        {
            // Any failure while searching shows the message and closes the dialog, so the user
            // must reopen it to try again.
            MessageBox.Show(ex.Message, "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
            // Closing also ends the selection process, so no value is written back to the parent
            // view model.
            this.Close();
        }
    }

    /// <summary>
    /// Mapuje text z té na kód holderu.
    /// </summary>
    private string? GetHolderCode(string originalContent)
    {
        // Comparison is case-insensitive through ToUpper, so "Issd" and "ISSD" both give "issd";
        // null content gives null through the null-conditional operator.
        switch (originalContent?.ToUpper())
        {
            case "ISSD":
                return "issd";
            case "ESSL":
                return "essl";
            // The radio button labelled "Vše" stands for all holders and is sent as "all".
            case "VŠE":
                return "all";
                // Unknown labels give null, which becomes an empty entry in the joined HolderCodes
                // string.
                default: 
                    return null;
        }
    }

    /// <summary>
    /// Restores the filters to the same defaults that SearchButton_Click uses when parsing fails
    /// (offset 0, limit 100) and empties both result collections of the view model.
    /// </summary>
    private void ClearButton_Click(object sender, RoutedEventArgs e)
    {
        // Resetování filtrů
        OffsetTextBox.Text = "0";
        LimitTextBox.Text = "100";
        // Both number boxes are cleared, including the hidden one, so switching mode later does
        // not bring back an old value.
        NameTextBox.Clear();
        CaseNumberTextBox.Clear();
        FolderNumberTextBox.Clear();
        FolderSymbolTextBox.Clear();
        // Checks only the "ISSD" holder button; all other holder buttons end up unchecked.
        ResetHolderCodeRadioButtons();

        // Clearing the view model's collections, not the grids, empties the results, because the
        // grids display those collections.
        if (DataContext is EssSpisVyberViewModel essSpisVyberViewModel)
        {
            essSpisVyberViewModel.Folders.Clear();
            essSpisVyberViewModel.Documents.Clear();
        }
        // Runs last, after the holder buttons are reset, so this radio button is checked no matter
        // what the reset did to it.
        InformacniSystemRadioButton.IsChecked = true;
    }

    /// <summary>
    /// Resetuji RadioButton HolderCode na defaultní hodnotu - ISSD
    /// </summary>
    private void ResetHolderCodeRadioButtons()
    {
        // Reset RadioButton in HolderCodePanel to ISSD
        foreach (var child in HolderCodePanel.Children)
        {
            // Non-RadioButton children of the panel are skipped.
            if (child is RadioButton radioButton)
            {
                // Each radio button's checked state is set from its label, so exactly the buttons
                // labelled "ISSD" (in any case) end up checked.
                radioButton.IsChecked = radioButton.Content.ToString().ToUpper() == "ISSD";
            }
        }
    }

    /// <summary>
    /// Requires exactly one selected row in the grid of the current mode, then uses the first row
    /// whose checkbox is checked. Because checkboxes mirror row selection, that is normally the
    /// selected row.
    /// </summary>
    private void SelectButton_Click(object sender, RoutedEventArgs e)
    {
        if (DataContext is EssSpisVyberViewModel essSpisVyberViewModel)
        {
            // Folder mode works for either parent view model; document mode further down works
            // only for the settings view model.
            if (RecordTypeComboBox.SelectedIndex == 0)//spisy
            {
                var selectedItems = ResultsDataGrid_Spisy.SelectedItems;
                // Zero rows or several rows selected both show the error and leave the dialog
                // open.
                if (selectedItems.Count != 1)
                {
                    MessageBox.Show("Vyberte právě jeden spis.", "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }

                // Načtení checkboxů
                if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel != null)
                {
                    // ContainerFromItem returns null for rows that have no generated container, so
                    // only rows with a live visual row can be picked up here.
                    foreach (var item in ResultsDataGrid_Spisy.Items)
                    {
                        // The checkbox state is read from the visual tree, not from the item,
                        // because the item does not store whether it is checked.
                        var row = (DataGridRow)ResultsDataGrid_Spisy.ItemContainerGenerator.ContainerFromItem(item);
                        if (row != null)
                        {
                            // FindVisualChild returns the first CheckBox in the row's visual tree,
                            // depth-first, which is expected to be the row's selection checkbox.
                            var checkBox = FindVisualChild<CheckBox>(row);
                            if (checkBox != null && checkBox.IsChecked == true)
                            {
                                // Items that are not FolderModelDetail are skipped.
                                var essSpis = item as FolderModelDetail;
                                if (essSpis != null)
                                {
                                    // The display text is the folder number, followed by " - " and
                                    // the name when a name exists; for example, number "S-15" with
                                    // name "Contracts" gives "S-15 - Contracts", and with an empty
                                    // name just "S-15".
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.Spis = essSpis.FolderNumber + (!string.IsNullOrEmpty(essSpis.Name) ? " - " + essSpis.Name : string.Empty);
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NazevSpisu = essSpis.FolderNumber + (!string.IsNullOrEmpty(essSpis.Name) ? " - " + essSpis.Name : string.Empty);
                                    // Marks the folder field as chosen from the list, and stores
                                    // the full detail object in VybranySpis for later use.
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.EnableReadOnlySpis = true;
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.VybranySpis = essSpis;

                                    // The classification lookups below need the database context;
                                    // without it only the folder text and object are set.
                                    if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.VybranySpis != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                    {
                                        EssSpis essSpisOriginal = new EssSpis();
                                        // Looks up the local folder record that matches the chosen
                                        // detail through the repository; a null result skips all
                                        // classification lookups.
                                        essSpisOriginal = Fenix.SpisovaSluzba.Konektor.DbContexts.FenixRepository.GetEssSpisFromFolderDetail(essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext, essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.VybranySpis);

                                        if (essSpisOriginal != null)
                                        {
                                            // IdVecnaSkupina is a nullable id; the separate check
                                            // for 0 below means both null and 0 count as having no
                                            // plan entry.
                                            if (essSpisOriginal.IdVecnaSkupina != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                            {
                                                if (essSpisOriginal.IdVecnaSkupina != 0)
                                                {
                                                    // Načti záznam pro spisový plán
                                                    EssCisSpisovyPlan? essCisSpisovyPlan = essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext.CisSpisovePlany
                                                    .FirstOrDefault(where => where.Id == essSpisOriginal.IdVecnaSkupina);
                                                    // Disables the plan selection button as soon as the
                                                    // folder has a plan id, even if no matching plan row
                                                    // is found.
                                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.JeTlacitkoPovolenoVecnaSkupina = false;
                                                    if (essCisSpisovyPlan != null)
                                                    {
                                                        // Display text is the plan mark and name joined by a
                                                        // space; for example, mark "A1" and name "Finance"
                                                        // give "A1 Finance".
                                                        essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.SpisPlanText = essCisSpisovyPlan.SpisovyPlanZnak + " " + essCisSpisovyPlan.Nazev;
                                                        // The plan id is written to the application settings
                                                        // only when they exist; the display text is set
                                                        // either way.
                                                        if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                                                        {
                                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace.SpisovyPlanId = essCisSpisovyPlan.Id;
                                                        }
                                                    }
                                                }
                                            }
                                            // Same pattern as the plan above, for the folder node:
                                            // null or 0 means no node, a non-zero id disables the
                                            // node button and, when found, fills the text and the
                                            // settings id.
                                            if (essSpisOriginal.IdSpisovyUzel != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                            {
                                                if (essSpisOriginal.IdSpisovyUzel != 0)
                                                {
                                                    // Načti záznam pro spisový uzel
                                                    EssCisSpisovyUzel? essCisSpisovyUzel = essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext.CisSpisovyUzel
                                                    .FirstOrDefault(where => where.Id == essSpisOriginal.IdSpisovyUzel);
                                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.JeTlacitkoPovolenoSpisovyUzel = false;
                                                    if (essCisSpisovyUzel != null)
                                                    {
                                                        essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.SpisUzelText = essCisSpisovyUzel.Nazev;
                                                        if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                                                        {
                                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace.SpisovyUzelId = essCisSpisovyUzel.Id;
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                    // Closes after the first checked folder, so later checked rows
                                    // are ignored.
                                    this.Close();
                                    return;
                                }
                            }
                        }
                    }
                }
                else
                {
                    // Reached when the dialog was opened for an incoming document; this path
                    // copies only the folder text and object, with no database lookups.
                    if (essSpisVyberViewModel.essDoslyDokumentViewModel != null)
                    {
                        // Načtení checkboxů
                        foreach (var item in ResultsDataGrid_Spisy.Items)
                        {
                            var row = (DataGridRow)ResultsDataGrid_Spisy.ItemContainerGenerator.ContainerFromItem(item);
                            if (row != null)
                            {
                                var checkBox = FindVisualChild<CheckBox>(row);
                                if (checkBox != null && checkBox.IsChecked == true)
                                {
                                    var essSpis = item as FolderModelDetail;
                                    if (essSpis != null)
                                    {
                                        // Uses the same text format as the settings path: the
                                        // number, plus " - " and the name when a name exists.
                                        essSpisVyberViewModel.essDoslyDokumentViewModel.Spis = essSpis.FolderNumber + (!string.IsNullOrEmpty(essSpis.Name) ? " - " + essSpis.Name : string.Empty);
                                        essSpisVyberViewModel.essDoslyDokumentViewModel.NazevSpisuText = essSpis.FolderNumber + (!string.IsNullOrEmpty(essSpis.Name) ? " - " + essSpis.Name : string.Empty);
                                        essSpisVyberViewModel.essDoslyDokumentViewModel.EnableReadOnlySpis = true;
                                        essSpisVyberViewModel.essDoslyDokumentViewModel.VybranySpis = essSpis;
                                        // Closes on the first checked folder, like the settings
                                        // path.
                                        this.Close();
                                        return;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (RecordTypeComboBox.SelectedIndex == 1)//dokumenty
            {
                // Document mode acts only when the settings view model is present; otherwise the
                // button only checks that exactly one row is selected.
                var selectedItems = ResultsDataGrid_Dokumenty.SelectedItems;
                if (selectedItems.Count != 1)
                {
                    MessageBox.Show("Vyberte právě jeden dokument.", "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }

                // Načtení checkboxů
                if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel != null)
                {
                    foreach (var item in ResultsDataGrid_Dokumenty.Items)
                    {
                        var row = (DataGridRow)ResultsDataGrid_Dokumenty.ItemContainerGenerator.ContainerFromItem(item);
                        if (row != null)
                        {
                            var checkBox = FindVisualChild<CheckBox>(row);
                            if (checkBox != null && checkBox.IsChecked == true)
                            {
                                var essDokument = item as EssDokument;
                                if (essDokument != null)
                                {
                                    // An empty or null document name becomes an empty string, so
                                    // the text fields are never null.
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.Dokument = ((!string.IsNullOrEmpty(essDokument.Nazev))? essDokument.Nazev : string.Empty);
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NazevDokumentu = ((!string.IsNullOrEmpty(essDokument.Nazev)) ? essDokument.Nazev : string.Empty);
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.EnableReadOnlyDokument = true;
                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.VybranyDokument = essDokument;

                                    // SPIS
                                    if (essDokument.Spis != null)
                                    {
                                        // The document's own folder record supplies the folder
                                        // fields, so choosing a document also chooses its folder.
                                        EssSpis essSpis = essDokument.Spis;
                                        if (essSpis != null)
                                        {
                                            // Turns the local folder record into a
                                            // FolderModelDetail, so VybranySpis holds the same
                                            // type as in folder mode.
                                            FolderModelDetail F = new FolderModelDetail();
                                            F.ApplicationSourceId = essSpis.EssZdrojId;
                                            F.SourceFolderId = essSpis.EssHodnotaId;
                                            F.Name = essSpis.Nazev;

                                            F.FolderNumber = essSpis.EssSpisovaZnacka;
                                            // A missing creation time is stored as
                                            // DateTime.MinValue, because CreatedOn is set from the
                                            // value and not left null.
                                            F.CreatedOn = (essSpis.DatumCasZalozeni != null ? essSpis.DatumCasZalozeni.Value : DateTime.MinValue);

                                            // Folder text uses the same "number - name" format as
                                            // folder mode.
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.Spis = F.FolderNumber + (!string.IsNullOrEmpty(F.Name) ? " - " + F.Name : string.Empty);
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NazevSpisu = F.FolderNumber + (!string.IsNullOrEmpty(F.Name) ? " - " + F.Name : string.Empty);
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.EnableReadOnlySpis = true;
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.VybranySpis = F;
                                            // Choosing a document with a folder always clears
                                            // ZalozitNovySpis, so the existing folder is used.
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.ZalozitNovySpis = false;

                                            // In this path only the plan is taken from the folder.
                                            // The node is read from the document itself further
                                            // below.
                                            if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.VybranySpis != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                            {
                                                if (essSpis.IdVecnaSkupina != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                                {
                                                    // Zero counts as no plan entry, as in folder mode.
                                                    if (essSpis.IdVecnaSkupina != 0)
                                                    {
                                                        // Načti záznam pro spisový plán
                                                        EssCisSpisovyPlan? essCisSpisovyPlan = essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext.CisSpisovePlany
                                                        .FirstOrDefault(where => where.Id == essSpis.IdVecnaSkupina);
                                                        // The plan button is disabled once a non-zero plan
                                                        // id exists, whether or not the plan row is found.
                                                        essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.JeTlacitkoPovolenoVecnaSkupina = false;
                                                        if (essCisSpisovyPlan != null)
                                                        {
                                                            // Same "mark name" text as in folder mode.
                                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.SpisPlanText = essCisSpisovyPlan.SpisovyPlanZnak + " " + essCisSpisovyPlan.Nazev;
                                                            if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                                                            {
                                                                essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace.SpisovyPlanId = essCisSpisovyPlan.Id;
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }

                                    // SPISOVÝ UZEL - Načti záznam pro spisový uzel
                                    if (essDokument.IdSpisovyUzel != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                    {
                                        // The node id comes from the document, not from its
                                        // folder, which is unlike folder mode; null or 0 means no
                                        // node.
                                        if (essDokument.IdSpisovyUzel != 0)
                                        {
                                            EssCisSpisovyUzel? essCisSpisovyUzel = essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext.CisSpisovyUzel
                                            .FirstOrDefault(where => where.Id == essDokument.IdSpisovyUzel);
                                            // The node button is disabled as soon as a non-zero
                                            // node id exists.
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.JeTlacitkoPovolenoSpisovyUzel = false;
                                            if (essCisSpisovyUzel != null)
                                            {
                                                if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                                                {
                                                    // The settings id is written only when application
                                                    // settings exist; the display text below is set
                                                    // either way.
                                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace.SpisovyUzelId = essCisSpisovyUzel.Id;
                                                }
                                                essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.SpisUzelText = essCisSpisovyUzel.Nazev;
                                            }
                                        }
                                    }

                                    // DRUH DOKUMENTU - Načti záznam pro druh dokumentu
                                    if (essDokument.IdDruhDokumentu != null && essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext != null)
                                    {
                                        // The document kind follows the same pattern: a non-zero
                                        // id disables the kind button, and a found record fills
                                        // TypDokumentuId and TypDokumentuText.
                                        if (essDokument.IdDruhDokumentu != 0)
                                        {
                                            EssCisDruhDokumentu? essCisDruhDokumentu = essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.dbContext.CisTypyDokumentu   
                                            .FirstOrDefault(where => where.Id == essDokument.IdDruhDokumentu);
                                            essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.JeTlacitkoPovolenoDruhDokumentu = false;
                                            if (essCisDruhDokumentu != null)
                                            {
                                                if (essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                                                {
                                                    essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.NastaveniAplikace.TypDokumentuId = essCisDruhDokumentu.Id;
                                                }
                                                essSpisVyberViewModel.nastaveniKomunikaceEssViewModel.TypDokumentuText = essCisDruhDokumentu.Nazev;
                                            }
                                        }
                                    }
                                    // Closes after the first checked document that is an
                                    // EssDokument.
                                    this.Close();
                                    return;
                                }
                            }
                        }
                    }
                }
                
            }
        }
    }

    /// <summary>
    /// Switches the filter boxes, header and visible grid to match the chosen mode. It refuses
    /// document mode when the dialog serves an incoming document.
    /// </summary>
    private void RecordTypeComboBox_SelectionChanged(object sender, SelectionChangedEventArgs e)
    {
        // The event can fire while the window is being built; handling it only after the ComboBox
        // is initialized avoids touching controls that are not ready yet.
        if (RecordTypeComboBox.IsInitialized) // Check if the ComboBox is fully initialized
        {
            // The layout change is queued through the Dispatcher and runs after the current
            // selection change has finished, so the code can safely set SelectedIndex again inside
            // it.
            Dispatcher.BeginInvoke(new Action(() =>
            {
                if (RecordTypeComboBox.SelectedIndex == 0) // Spisy
                {
                    FolderNumberLabel.Visibility = Visibility.Visible;
                    FolderNumberTextBox.Visibility = Visibility.Visible;
                    CaseNumberLabel.Visibility = Visibility.Collapsed;
                    CaseNumberTextBox.Visibility = Visibility.Collapsed;

                    ResultsGroup.Header = "Vyhledané spisy";

                    ResultsDataGrid_Dokumenty.Visibility = Visibility.Collapsed;
                    ResultsDataGrid_Spisy.Visibility = Visibility.Visible;
                }
                else
                {
                    // pokracovat stays true unless the incoming-document view model is present.
                    bool pokracovat = true;
                    if (DataContext is EssSpisVyberViewModel essSpisVyberViewModel)
                    {
                        if (essSpisVyberViewModel.essDoslyDokumentViewModel != null)
                        {
                            // Forcing index 0 raises SelectionChanged again, and that second pass
                            // applies the folder layout; pokracovat then stops this pass from
                            // showing the document layout.
                            RecordTypeComboBox.SelectedIndex = 0;
                            pokracovat = false;
                        }
                    }
                    if (pokracovat)
                    { 
                        // Document mode hides the folder number box and shows the case number box,
                        // which SearchButton_Click reads in this mode.
                        FolderNumberLabel.Visibility = Visibility.Collapsed;
                        FolderNumberTextBox.Visibility = Visibility.Collapsed;
                        CaseNumberLabel.Visibility = Visibility.Visible;
                        CaseNumberTextBox.Visibility = Visibility.Visible;

                        ResultsGroup.Header = "Vyhledané dokumenty";

                        ResultsDataGrid_Dokumenty.Visibility = Visibility.Visible;
                        ResultsDataGrid_Spisy.Visibility = Visibility.Collapsed;
                    }
                }
                
            }));
        }
    }

    /// <summary>
    /// The header checkbox checks every generated row checkbox of the current grid and updates the
    /// count label.
    /// </summary>
    private void SelectAllCheckBox_Checked(object sender, RoutedEventArgs e)
    {
        SetAllCheckBoxes(true);
    }

    private void SelectAllCheckBox_Unchecked(object sender, RoutedEventArgs e)
    {
        SetAllCheckBoxes(false);
    }

    /// <summary>
    /// Keeps row checkboxes equal to row selection: rows that leave the selection are unchecked and
    /// rows that join it are checked. The total and checked counts are then refreshed.
    /// </summary>
    private void ResultsDataGrid_SelectionChanged(object sender, SelectionChangedEventArgs e)
    {
        // Shared by both grids; the sender tells which grid's rows and counts to update.
        if (sender is not DataGrid datagrid)
            return;

        foreach (var item in e.RemovedItems)
        {
            // Rows without a generated container are skipped, because they have no checkbox to
            // change.
            if (datagrid.ItemContainerGenerator.ContainerFromItem(item) is DataGridRow row)
            {
                var checkBox = FindVisualChild<CheckBox>(row);
                if (checkBox?.IsChecked == true)
                {
                    checkBox.IsChecked = false;
                }
            }
        }

        foreach (var item in e.AddedItems)
        {
            if (datagrid.ItemContainerGenerator.ContainerFromItem(item) is DataGridRow row)
            {
                var checkBox = FindVisualChild<CheckBox>(row);
                if (checkBox?.IsChecked == false)
                {
                    checkBox.IsChecked = true;
                }
            }
        }

        // The total is the number of items in the grid that raised the event, not only the rows on
        // screen.
        TotalCountLabel.Content = $"Celkem záznamů: {datagrid.Items.Count}";
        UpdateSelectedCountLabel(datagrid);
    }

    /// <summary>
    /// Counts checked checkboxes in rows that have a generated container. Items without a container
    /// are not counted, even when they are selected.
    /// </summary>
    private void UpdateSelectedCountLabel(DataGrid datagrid)
    {
        int selectedCount = 0;
        foreach (var item in datagrid.Items)
        {
            var row = (DataGridRow)datagrid.ItemContainerGenerator.ContainerFromItem(item);
            if (row != null)
            {
                var checkBox = FindVisualChild<CheckBox>(row);
                if (checkBox != null && checkBox.IsChecked == true)
                {
                    selectedCount++;
                }
            }
        }
        SelectedCountLabel.Content = $"Zvoleno: {selectedCount}";
    }

    /// <summary>
    /// Undoes any checkbox click that would differ from the row's selection, so the checkbox stays
    /// checked for a selected row and unchecked for an unselected one.
    /// </summary>
    private void CheckBox_Click(object sender, RoutedEventArgs e)
    {
        if (sender is not CheckBox checkBox)
            return;

        // Clicks on checkboxes outside a DataGridRow are ignored.
        var row = FindVisualParent<DataGridRow>(checkBox);
        if (row == null)
            return;

        if (row.IsSelected && checkBox.IsChecked == false)
        {
            checkBox.IsChecked = true;
        }
        else if (!row.IsSelected && checkBox.IsChecked == true)
        {
            checkBox.IsChecked = false;
        }
    }

    /// <summary>
    /// Sets every generated checkbox in the grid of the current mode. Row selection is not changed,
    /// so the next SelectionChanged or click can bring the two back in line.
    /// </summary>
    private void SetAllCheckBoxes(bool isChecked)
    {
        if (RecordTypeComboBox.SelectedIndex == 0)//spisy
        {
            foreach (var item in ResultsDataGrid_Spisy.Items)
            {
                var row = (DataGridRow)ResultsDataGrid_Spisy.ItemContainerGenerator.ContainerFromItem(item);
                if (row != null)
                {
                    var checkBox = FindVisualChild<CheckBox>(row);
                    if (checkBox != null)
                    {
                        checkBox.IsChecked = isChecked;
                    }
                }
            }
        }
        else
        {
            foreach (var item in ResultsDataGrid_Dokumenty.Items)
            {
                var row = (DataGridRow)ResultsDataGrid_Dokumenty.ItemContainerGenerator.ContainerFromItem(item);
                if (row != null)
                {
                    var checkBox = FindVisualChild<CheckBox>(row);
                    if (checkBox != null)
                    {
                        checkBox.IsChecked = isChecked;
                    }
                }
            }

        }
        // The count is refreshed for the same grid whose checkboxes were just set.
        UpdateSelectedCountLabel(RecordTypeComboBox.SelectedIndex == 0 ? ResultsDataGrid_Spisy : ResultsDataGrid_Dokumenty);
    }

    /// <summary>
    /// Depth-first search that checks each child before going into its subtree, and returns the
    /// first element of type T. Returns null when the subtree contains none.
    /// </summary>
    private static T? FindVisualChild<T>(DependencyObject parent) where T : DependencyObject
    {
        for (int i = 0; i < VisualTreeHelper.GetChildrenCount(parent); i++)
        {
            var child = VisualTreeHelper.GetChild(parent, i);
            if (child != null && child is T typedChild)
            {
                return typedChild;
            }
            // Searching the child's subtree before its later siblings means a deeper match under
            // an earlier child wins over a shallower match under a later one.
            var foundChild = FindVisualChild<T>(child);
            if (foundChild != null)
            {
                return foundChild;
            }
        }
        return null;
    }

    // Triggered whenever the DataContext changes and the DataGrid is re-bound.
    private void ResultsDataGrid_DataContextChanged(object sender, DependencyPropertyChangedEventArgs e)
    {
        // Non-DataGrid senders are ignored.
        if (sender is not DataGrid dataGrid)
            return;

        // With the expected view model, the total comes from its Folders collection and the mode
        // comes from its Dokument value. Setting SelectedIndex here raises
        // RecordTypeComboBox_SelectionChanged, which then applies the matching layout.
        if (DataContext is EssSpisVyberViewModel vavVyberViewModel)
        {
            TotalCountLabel.Content = $"Celkem záznamů: {vavVyberViewModel.Folders.Count}";
            RecordTypeComboBox.SelectedIndex = vavVyberViewModel.Dokument;
        }
        else
        {
            // Without that view model, the total comes from the grid's own items and the dialog
            // falls back to folder mode.
            TotalCountLabel.Content = $"Celkem záznamů: {dataGrid.Items.Count}";
            RecordTypeComboBox.SelectedIndex = 0;
        }
    }
}
