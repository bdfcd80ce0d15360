/*
 * Code-behind for the eSSL settings window. Checking the default-priority option writes a fixed
 * priority order into the view model's settings and locks the four priority lists; unchecking it
 * unlocks them again. Both handlers act only when DataContext is a NastaveniAppViewModel, and
 * otherwise do nothing. They copy the values and the enabled state straight onto the named lists.
 */
using System.Windows;
using System.Windows.Controls;
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmNastaveniApp.xaml
    /// </summary>
    public partial class FrmNastaveniApp : Window
    {
        public FrmNastaveniApp()
        {
            if (this.DataContext == null)
            {
                // Title is assigned before InitializeComponent, so a Title set in the XAML would
                // replace this one; the named lists used by the handlers exist only after
                // InitializeComponent runs.
                this.Title = "Nastavení eSSL";
                InitializeComponent();
            }
        }

        private void _prioritaDefault_Checked(object sender, RoutedEventArgs e)
        {
            var viewModel = this.DataContext as NastaveniAppViewModel;
            if (viewModel != null)
            {
                // Fixed default order: Ds 1, doruc 2, trvala 3, El 4.
                viewModel.NastaveniAplikace.PrioritaDs = 1;
                viewModel.NastaveniAplikace.PrioritaEl = 4;
                viewModel.NastaveniAplikace.Prioritadoruc = 2;
                viewModel.NastaveniAplikace.PrioritaTrvala = 3;
                viewModel.EnableIdetable = false;

                lvPrioritaDs.SelectedValue = viewModel.NastaveniAplikace.PrioritaDs;
                lvPrioritaDs.IsEnabled = viewModel.EnableIdetable;

                lvPrioritaDoruc.SelectedValue = viewModel.NastaveniAplikace.Prioritadoruc;
                lvPrioritaDoruc.IsEnabled = viewModel.EnableIdetable;

                lvPrioritaTrvala.SelectedValue = viewModel.NastaveniAplikace.PrioritaTrvala;
                lvPrioritaTrvala.IsEnabled = viewModel.EnableIdetable;

                lvPrioritaEl.SelectedValue = viewModel.NastaveniAplikace.PrioritaEl;
                lvPrioritaEl.IsEnabled = viewModel.EnableIdetable;

                // Refresh redraws each list so the new selection and enabled state show at once.
                lvPrioritaDs.Items.Refresh();
                lvPrioritaDoruc.Items.Refresh();
                lvPrioritaTrvala.Items.Refresh();
                lvPrioritaEl.Items.Refresh();
            }
        }

        private void _prioritaDefault_Unchecked(object sender, RoutedEventArgs e)
        {
            var viewModel = this.DataContext as NastaveniAppViewModel;
            if (viewModel != null)
            {
                // Unchecking keeps the priorities chosen so far and only makes the lists editable
                // again.
                viewModel.EnableIdetable = true;

                lvPrioritaDs.IsEnabled = viewModel.EnableIdetable;
                lvPrioritaDoruc.IsEnabled = viewModel.EnableIdetable;
                lvPrioritaTrvala.IsEnabled = viewModel.EnableIdetable;
                lvPrioritaEl.IsEnabled = viewModel.EnableIdetable;

                lvPrioritaDs.Items.Refresh();
                lvPrioritaDoruc.Items.Refresh();
                lvPrioritaTrvala.Items.Refresh();
                lvPrioritaEl.Items.Refresh();
            }
        }
    }
}
