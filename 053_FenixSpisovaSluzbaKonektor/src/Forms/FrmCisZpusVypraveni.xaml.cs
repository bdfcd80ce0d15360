/*
 * Window code-behind that filters a list's collection view by one column, whose Tag may name a
 * nested property. A view model of the expected type arriving as DataContext attaches
 * FilterZpusobVypraveni to the default view over its list. A column button sets the active path
 * and opens the popup. Each text edit refreshes the view, and for every item the predicate walks
 * the dotted path by reflection and tests the result as text.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using System;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmCisZpusVypraveni.xaml
    /// </summary>
    public partial class FrmCisZpusVypraveni : Window
    {
        /// <summary>
        /// This is null until a matching DataContext is set, and no refresh runs before then.
        /// </summary>
        private ICollectionView? _zpusobVypraveniView;
        private string _activeFilterColumn = "";

        public FrmCisZpusVypraveni()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                Title = "Způsob vypravení";
            }
            
            // Because this handler runs on every DataContext change, a replaced view model gets
            // the predicate attached as well.
            this.DataContextChanged += (s, e) => LoadCollectionView(e.NewValue);
        }

        private void LoadCollectionView(object dataContext)
        {
            if (dataContext is CisZpusVypraveniViewModel viewModel)
            {
                _zpusobVypraveniView = CollectionViewSource.GetDefaultView(viewModel.ZpusobVypraveni);
                _zpusobVypraveniView.Filter = FilterZpusobVypraveni;
            }
        }

        private void FilterButton_Click(object sender, RoutedEventArgs e)
        {
            if (sender is Button button)
            {
                var newColumn = button.Tag.ToString();
                // When the column changes the old text is cleared. Since the new column is already
                // stored, the refresh that follows shows every row.
                var isDifferentColumn = _activeFilterColumn != newColumn;
                
                _activeFilterColumn = button.Tag.ToString();
                FilterTitle.Text = $"Filtr: {button.ToolTip}";
                
                if (isDifferentColumn)
                {
                    FilterTextBox.Text = string.Empty;
                }
                
                FilterPopup.IsOpen = true;
            }
        }

        private void FilterTextBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            if (!string.IsNullOrEmpty(_activeFilterColumn) && (_zpusobVypraveniView?.CanFilter ?? false))
            {
                _zpusobVypraveniView.Refresh();
            }
        }

        public bool FilterZpusobVypraveni(object item)
        {
            if (item is ASOL.FenixAvaConnector.Contracts.FenixModels.EssCisZpusobVypraveni zpusobVypraveni)
            {
                if (!string.IsNullOrEmpty(FilterTextBox.Text) && !string.IsNullOrEmpty(_activeFilterColumn))
                {
                    // For the Tag "A.B" the loop first reads property A of the item, then property
                    // B of that result.
                    var propertyPath = _activeFilterColumn.Split('.');
                    object? value = zpusobVypraveni;
                    
                    foreach (var propName in propertyPath)
                    {
                        // A null link stops the walk with value null, so the final test returns
                        // false and the item is hidden.
                        if (value == null) break;
                        var propertyInfo = value.GetType().GetProperty(propName);
                        // An unknown name anywhere on the path keeps the item visible instead of
                        // hiding it.
                        if (propertyInfo == null) return true;
                        value = propertyInfo.GetValue(value, null);
                    }
                    
                    // This is a case-insensitive substring test on the final value's text. An
                    // empty filter text never reaches this point, because the check above lets
                    // every item through.
                    return value?.ToString()?.Contains(FilterTextBox.Text, StringComparison.OrdinalIgnoreCase) ?? false;
                }
            }
            return true;
        }
    }
}
