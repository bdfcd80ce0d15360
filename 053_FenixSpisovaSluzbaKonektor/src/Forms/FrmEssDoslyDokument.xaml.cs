/*
 * Code-behind for a window that loads documents from the eSSL and lets the user pick at most one
 * of them to process. Each handler reads the EssDoslyDokumentViewModel from DataContext and does
 * nothing without one. Checking a document's box clears every other box and then fills the view
 * model's file (spis) fields. A document already in a file shows that file's name read-only. A
 * document outside any file gets a proposed new file name and, depending on PraceSeSpisem, a
 * preselected choice to create a new file. The create-new-file checkbox handlers only switch the
 * visibility string of the existing-file controls.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interakční logika pro FrmEssDoslyDokument.xaml
    /// </summary>
    public partial class FrmEssDoslyDokument : Window
    {
        public FrmEssDoslyDokument()
        {
            if (DataContext == null)
            {
                InitializeComponent();
                Title = "Načtení a zpracování dokumentu z eSSL";
            }
        }

        private void SelectCheckBox_Checked(object sender, RoutedEventArgs e)
        {
            // Without a view model, or with a null or empty Dokument list, the click changes
            // nothing.
            EssDoslyDokumentViewModel vm = DataContext as EssDoslyDokumentViewModel;
            if (vm != null)
            {
                if (vm.Dokument != null)
                {
                    if (vm.Dokument.Count > 0)
                    {
                        if (sender is CheckBox checkBox && checkBox.DataContext is EssDokument selectedDokument)
                        {
                            // If the clicked document is checked and no other one is, the
                            // selection is already single and there is nothing to redo.
                            if (selectedDokument.Check && vm.Dokument.All(d => d == selectedDokument || !d.Check))
                                return;

                            // Odznačíme všechny ostatní vybrané záznamy
                            foreach (EssDokument stat in vm.Dokument)
                            {
                                // Clearing every row, the clicked one included, and then setting
                                // the clicked one back keeps at most one document checked.
                                stat.Check = false;
                            }

                            selectedDokument.Check = true;

                            // A document with an integer IdSpis already belongs to a file.
                            // Creating a new file is therefore turned off, and the file's name is
                            // shown read-only with the file section hidden.
                            if (selectedDokument.IdSpis != null && selectedDokument.IdSpis is Int32)
                            {
                                if (vm.FenixNactiNastaveniApp != null)
                                    vm.NazevSpisuText = selectedDokument.Spis.Nazev;
                                vm.DokumentSeSpisem = true;
                                vm.ZalozitNovySpisEnabled = false;
                                vm.ZalozitNovySpis = false;
                                vm.EnableReadOnlySpis = true;
                                vm.EnableVisibilitySpis = "Hidden";
                            }
                            else
                            {
                                if (vm.FenixNactiNastaveniApp != null)
                                {
                                    var zasilky = selectedDokument.Zasilky.ToArray();
                                    if (zasilky.Length > 0)
                                    {
                                        // The proposed name joins "FAD", the current year and
                                        // month as six digits, an underscore and the subject name
                                        // of the first shipment, so subject "Alfa" gives "FAD" +
                                        // yyyyMM + "_Alfa".
                                        vm.NazevSpisuText = "FAD" + DateTime.Now.ToString("yyyyMM") + "_" + zasilky[0].Subjekt.Nazev;
                                    }
                                    else
                                    {
                                        vm.nazevSpisuText = string.Empty;
                                    }
                                }

                                vm.DokumentSeSpisem = false;
                                vm.ZalozitNovySpisEnabled = true;
                                vm.EnableReadOnlySpis = false;

                                if (vm.FenixNactiNastaveniApp != null)
                                {
                                    // A PraceSeSpisem of 1 preselects creating a new file and
                                    // hides the file section. Any other value leaves it unselected
                                    // and shows the section.
                                    vm.ZalozitNovySpis = vm.FenixNactiNastaveniApp.PraceSeSpisem == 1;

                                    if (vm.FenixNactiNastaveniApp.PraceSeSpisem == 1)
                                        vm.EnableVisibilitySpis = "Hidden";
                                    else
                                        vm.EnableVisibilitySpis = "Visible";
                                }
                            }

                            // Refreshing the default view of Dokument makes the bound list re-read
                            // its rows, so the cleared checkboxes show.
                            ICollectionView itemSourceList = CollectionViewSource.GetDefaultView(vm.Dokument);
                            itemSourceList.Refresh();
                        }
                    }


                }
            }
        }

        private void SelectCheckBox_Unchecked(object sender, RoutedEventArgs e)
        {
            EssDoslyDokumentViewModel vm = DataContext as EssDoslyDokumentViewModel;
            if (vm != null)
            {
                if (vm.Dokument.Count > 0)
                {
                }
            }
        }

        private void _zalozitNovySpis_Checked(object sender, RoutedEventArgs e)
        {
            EssDoslyDokumentViewModel vm = DataContext as EssDoslyDokumentViewModel;
            if (vm != null)
            {
                if (vm.Dokument.Count > 0)
                {
                    // Choosing to create a new file hides the controls for picking an existing
                    // file. This only happens when documents are loaded.
                    vm.EnableVisibilitySpis = "Hidden";

                    ICollectionView itemSourceList = CollectionViewSource.GetDefaultView(vm.Dokument);
                    itemSourceList.Refresh();
                }
            }
        }

        private void _zalozitNovySpis_Unchecked(object sender, RoutedEventArgs e)
        {
            EssDoslyDokumentViewModel vm = DataContext as EssDoslyDokumentViewModel;
            if (vm != null)
            {
                if (vm.Dokument.Count > 0)
                {
                    // Unchecking the create-new-file option shows the existing-file controls
                    // again.
                    vm.EnableVisibilitySpis = "Visible";

                    ICollectionView itemSourceList = CollectionViewSource.GetDefaultView(vm.Dokument);
                    itemSourceList.Refresh();
                }
            }
        }
    }
}
