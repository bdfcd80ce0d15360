/*
 * Window code-behind that filters a list's collection view by one column at a time. When a view
 * model of the expected type becomes the DataContext, the default view over its list gets
 * FilterSpisovyPlan as its predicate. A column button supplies the property name through its Tag
 * and opens the filter popup. Each edit of the popup text box refreshes the view, which runs the
 * predicate again on every item.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Linq;
using System.Reflection;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmCisSpisPlan.xaml
    /// </summary>
    public partial class FrmCisSpisPlan : Window
    {
        /// <summary>
        /// Stays null until a matching DataContext arrives, and while it is null text changes
        /// trigger no refresh.
        /// </summary>
        private ICollectionView? _spisovyPlanView;
        /// <summary>
        /// An empty value means no column has been chosen, and the predicate then lets every item
        /// through.
        /// </summary>
        private string _activeFilterColumn = "";

        public FrmCisSpisPlan()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                Title = "Spisový plán";
            }
            
            // The handler is attached after construction, so the predicate is set again each time
            // the DataContext is replaced.
            this.DataContextChanged += (s, e) => LoadCollectionView(e.NewValue);
        }

        private void LoadCollectionView(object dataContext)
        {
            if (dataContext is CisSpisPlanViewModel viewModel)
            {
                _spisovyPlanView = CollectionViewSource.GetDefaultView(viewModel.SpisovyPlan);
                _spisovyPlanView.Filter = FilterSpisovyPlan;
            }
        }

        private void FilterButton_Click(object sender, RoutedEventArgs e)
        {
            if (sender is Button button)
            {
                var newColumn = button.Tag.ToString();
                // This is checked before the overwrite, so switching columns clears the typed text
                // while clicking the same button again keeps it.
                var isDifferentColumn = _activeFilterColumn != newColumn;
                
                _activeFilterColumn = button.Tag.ToString();
                FilterTitle.Text = $"Filtr: {button.ToolTip}";
                
                if (isDifferentColumn)
                {
                    // Clearing the text raises TextChanged with the new column already active, so
                    // the view refreshes with empty text and shows all rows.
                    FilterTextBox.Text = string.Empty;
                }
                
                FilterPopup.IsOpen = true;
            }
        }

        private void FilterTextBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            if (!string.IsNullOrEmpty(_activeFilterColumn) && (_spisovyPlanView?.CanFilter ?? false))
            {
                _spisovyPlanView.Refresh();
            }
        }

        public bool FilterSpisovyPlan(object item)
        {
            if (item is ASOL.FenixAvaConnector.Contracts.FenixModels.EssCisSpisovyPlan spisovyPlan)
            {
                if (!string.IsNullOrEmpty(FilterTextBox.Text) && !string.IsNullOrEmpty(_activeFilterColumn))
                {
                    // An unknown property name falls through to true. A null value hides the item.
                    // Matching is a case-insensitive substring test, so the text "ab" matches the
                    // value "xABy".
                    var propertyInfo = spisovyPlan.GetType().GetProperty(_activeFilterColumn);
                    if (propertyInfo != null)
                    {
                        var value = propertyInfo.GetValue(spisovyPlan, null)?.ToString();
                        return value?.Contains(FilterTextBox.Text, StringComparison.OrdinalIgnoreCase) ?? false;
                    }
                }
            }
            return true;
        }
    }
}
