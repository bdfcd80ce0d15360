/*
 * Window code-behind for a document list whose row checkboxes behave as a single selection.
 * Checking a row clears Check on every other document of the view model and marks the chosen one.
 * The two button-enable flags on the view model are then set from that document, and the list view
 * is refreshed.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmEssDokument.xaml
    /// </summary>
    public partial class FrmEssDokument : Window
    {
        public FrmEssDokument()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                Title = "eSSL Dokumenty";
            }
        }

        private void _vyber_Checked(object sender, RoutedEventArgs e)
        {
            if (this.DataContext is EssDokumentViewModel viewModel)
            {
                if (viewModel.Dokument != null && viewModel.Dokument.Count > 0)
                {
                    if (sender is CheckBox cb && cb.DataContext is ASOL.FenixAvaConnector.Contracts.FenixModels.EssDokument selectedDokument)
                    {
                        // The reset is skipped when the clicked document is already the only
                        // checked one, so a repeated Checked event causes no extra work or
                        // refresh.
                        if (selectedDokument.Check && viewModel.Dokument.All(d => d == selectedDokument || d.Check == false)) return;

                        foreach (ASOL.FenixAvaConnector.Contracts.FenixModels.EssDokument doc in viewModel.Dokument)
                        {
                            doc.Check = false;
                        }
                        selectedDokument.Check = true;

                        // The Spis button is enabled only when the document has a Spis with state
                        // NEZNAMA and holder Spisovnik. A missing Spis disables it.
                        if (selectedDokument.Spis == null) { viewModel.IsButtonEnabledSpis = false; }
                        else { if ((selectedDokument.Spis.EssStav == ASOL.FenixAvaConnector.Contracts.FenixEnums.sStavSpisu.NEZNAMA) && (selectedDokument.Spis.EssDrzeni == ASOL.FenixAvaConnector.Contracts.FenixEnums.EnESSDrzeni.Spisovnik)) { viewModel.IsButtonEnabledSpis = true; } else { viewModel.IsButtonEnabledSpis = false; } }

                        // A document with direction Prichozi disables the other button, and every
                        // other direction enables it.
                        if (selectedDokument.EssSmer == ASOL.FenixAvaConnector.Contracts.FenixEnums.EnEssDokumentSmer.Prichozi) { viewModel.IsButtonEnabled = false; }
                        else { viewModel.IsButtonEnabled = true; }

                        // Refresh rebuilds the rows from the current Check values, so the other
                        // rows' checkboxes are drawn again.
                        ICollectionView itemsView = CollectionViewSource.GetDefaultView(viewModel.Dokument);
                        itemsView.Refresh();
                    }
                }
            }
        }
        /// <summary>
        /// Unchecking a row leaves the other rows and both button flags as they were.
        /// </summary>
        private void _vyber_Unchecked(object sender, RoutedEventArgs e)
        {
            if (this.DataContext is EssDokumentViewModel viewModel)
            {

            }
        }
    }
}
