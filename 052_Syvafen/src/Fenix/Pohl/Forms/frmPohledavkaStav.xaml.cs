/*
 * Shows the status of one receivable: the constructor stores it, sets the current-year checkbox
 * from the configuration for its Ico, and calls _fillForm. _fillForm makes sure the balances are
 * computed, fills the text fields with totals split between this receivable's id and other ids,
 * colours the remaining balance, binds the payment and prescription lists to two grids sorted by
 * date, and rebuilds the doughnut chart through _fillChart. Toggling the checkbox saves that
 * configuration and refills the whole form. The recalculation button writes the computed balance
 * back as the stored status and saves it, and the handlers report exceptions through
 * msgBoxWithDetails.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.Windows.Forms.DataVisualization.Charting;
using System.Drawing;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using Syvafen.Fenix.Pohl.Business;
using DataPoint = System.Windows.Forms.DataVisualization.Charting.DataPoint;
using Series = System.Windows.Forms.DataVisualization.Charting.Series;
using SeriesChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType;
using Brushes = System.Windows.Media.Brushes;
using Color = System.Drawing.Color;
using SystemColors = System.Windows.SystemColors;

namespace Syvafen.Fenix.Pohl.Forms
{
    /// <summary>
    /// Interaction logic for frmPohledavkaStav.xaml
    /// </summary>
    public partial class frmPohledavkaStav
    {
        /// <summary>
        /// The receivable being shown; when it is null the constructor disables the checkbox and
        /// leaves every field and the chart empty.
        /// </summary>
        private Pohledavka _pohledavka;


        public frmPohledavkaStav(Pohledavka poh)
        {
            InitializeComponent();
            _pohledavka = poh;
           
            if (_pohledavka == null)
            {
                chkCurrentYear.IsChecked = false;
                chkCurrentYear.IsEnabled = false;
            }
            else
            {
                // The initial checkbox state is the per-Ico setting that
                // ChkCurrentYearCheckStateChanged later writes and saves.
                chkCurrentYear.IsChecked = _pohledavka.Configuration(_pohledavka.Ico).ShowOnlyCurrentYearAtStavPohledavky;
            }
            if (_pohledavka != null) _fillForm();
        }

        private void _fillForm()
        {
            try
            {
                // Balances are computed only when the receivable is not yet ready for statements,
                // so that ZustatekVypocitany and the lists read below are current before anything
                // is displayed.
                if (!_pohledavka.IsReadyForStatements)
                {
                    _pohledavka.ComputeBalances();
                }
                _fillChart();
                TxtTypPohledavky.Text = $"{_pohledavka.TypPohledavky.ZkratkaPohledavky} - {_pohledavka.TypPohledavky.TxtTypPoh.Trim()}";
                TxtCisloPohledavky.Text = _pohledavka.CisPohl;
                TxtDatum.Text = _pohledavka.DatumPohledavky.ToShortDateString();
                TxtText.Text = _pohledavka.Poznamka.Trim(); ;
                TxtDluznik.Text = _pohledavka.Platce.JmenoDluznika.Trim();
                TxtVS.Text = _pohledavka.VarSym.ToString(); ;
                TxtVsPuvodni.Text = _pohledavka.PuvodniVarSym.ToString();
                var strPlatba = string.Empty;
                // ZpusobPlatby is cast to the enum, and a value not matched by any case leaves the
                // field empty.
                switch ((EnPohledavkaZpusobUhrady)_pohledavka.ZpusobPlatby)
                {
                    case EnPohledavkaZpusobUhrady.Neuvedeno:
                        strPlatba = "Neurčeno";
                        break;
                    case EnPohledavkaZpusobUhrady.BankovniPrevod:
                        strPlatba = "Bankovní převod";
                        break;
                    case EnPohledavkaZpusobUhrady.Slozenka:
                        strPlatba = "Složenka";
                        break;
                    case EnPohledavkaZpusobUhrady.Pokladna:
                        strPlatba = "Pokladna";
                        break;
                    case EnPohledavkaZpusobUhrady.SIPO:
                        strPlatba = "SIPO";
                        break;
                    case EnPohledavkaZpusobUhrady.ZeMzdy:
                        strPlatba = "Ze mzdy";
                        break;
                }
                TxtZpusobPlatby.Text = strPlatba;
                // The "Aktual" totals count entries whose id equals this PohledavkaId, and the
                // "Archiv" totals count entries of any other id in the All lists. Prescriptions
                // flagged NezahrnovatDoZustatku are left out, but payments are not filtered by a
                // flag. For example, prescriptions of 100 (own id), 50 (other id) and 30 (own id,
                // flagged) give Aktual 100 and Archiv 50.
                TxtPredpisAktual.Text = _pohledavka
                    .OcplatSezAll.Where(x => (x.PohledavkaId.Equals(_pohledavka.PohledavkaId) && !x.NezahrnovatDoZustatku))
                    .Sum(x => x.PlatbaOc).ToString("C");
                TxtPredpisArchiv.Text = _pohledavka
                    .OcplatSezAll.Where(x => (!x.PohledavkaId.Equals(_pohledavka.PohledavkaId) && !x.NezahrnovatDoZustatku))
                    .Sum(x => x.PlatbaOc).ToString("C");
                TxtSplatkaAktual.Text = _pohledavka
                    .SplatkaSezAll.Where(x => x.Pohl.Equals(_pohledavka.PohledavkaId)).Sum(x => x.ZaplCast).ToString("C");
                TxtSplatkaArchiv.Text = _pohledavka
                    .SplatkaSezAll.Where(x => !x.Pohl.Equals(_pohledavka.PohledavkaId)).Sum(x => x.ZaplCast).ToString("C");
                TxtZbyva.Text = _pohledavka.ZustatekVypocitany.ToString("C");
                // A zero balance uses the normal system text colour, a positive balance (still
                // owed) is red and a negative balance is green.
                if (_pohledavka.ZustatekVypocitany.Equals(Decimal.Zero))
                {
                    TxtZbyva.Foreground = SystemColors.ControlTextBrush;
                }
                else if (_pohledavka.ZustatekVypocitany.CompareTo(Decimal.Zero) > 0)
                {
                    TxtZbyva.Foreground = Brushes.Red;
                }
                else if (_pohledavka.ZustatekVypocitany.CompareTo(Decimal.Zero) < 0)
                {
                    TxtZbyva.Foreground = Brushes.Green;
                }


                var collSplatky = new List<object>();
                var collPredpisy = new List<object>();

                // IsChecked is a nullable bool, and only true selects the current-year lists;
                // false or null selects the All lists.
                if (chkCurrentYear.IsChecked.HasValue && chkCurrentYear.IsChecked.Value)
                {
                    collSplatky.AddRange(_pohledavka.SplatkaSez);
                    collPredpisy.AddRange(_pohledavka.OcplatSez.Where(x => !x.NezahrnovatDoZustatku));
                }
                else
                {
                    collSplatky.AddRange(_pohledavka.SplatkaSezAll);
                    collPredpisy.AddRange(_pohledavka.OcplatSezAll.Where(x => !x.NezahrnovatDoZustatku));
                }
                // In-transit payments are appended in both modes, so the "Splátky" header count
                // includes them.
                collSplatky.AddRange(_pohledavka.SplatkaNaCesteSez);

                GrdSeznam.ItemsSource = collSplatky;
                txtSplatky.Header = $"Splátky ({collSplatky.Count})";

                grdSeznamPredpis.ItemsSource = collPredpisy;
                txtPredpisy.Header = $"Předpisy ({collPredpisy.Count})";

                // Both grids are re-sorted ascending by date after each refill, which replaces any
                // sort the user chose.
                SortColumn(GrdSeznam, ColZaplaceno, System.ComponentModel.ListSortDirection.Ascending);
                SortColumn(grdSeznamPredpis, ColDatumPredpisu, System.ComponentModel.ListSortDirection.Ascending);
                
                TxtNaCeste.Text = _pohledavka.SplatkaNaCesteSez.Sum(x => x.ZaplCast).ToString("C");

            }
            catch (Exception ch)
            {
                // An exception stops filling midway, so fields set before it keep their new values
                // and later ones keep their old values.
                msgBoxWithDetails.ShowError(ch, msgBoxWithDetails.eIconStyle.Chyba);
            }

        }


        /// <summary>
        /// Every existing sort description and every column's sort arrow is cleared first, so only
        /// one key and one arrow remain. The grid is then sorted by the column's SortMemberPath,
        /// and Refresh reapplies the view.
        /// </summary>
        private void SortColumn(DataGrid grd, DataGridColumn col, System.ComponentModel.ListSortDirection direction)
        {
            grd.Items.SortDescriptions.Clear();
            foreach (var column in grd.Columns)
                column.SortDirection = null;
            grd.Items.SortDescriptions.Add(new System.ComponentModel.SortDescription(col.SortMemberPath, direction));
            col.SortDirection = direction;
            grd.Items.Refresh();
        }

        /// <summary>
        /// Series, areas and legends are cleared first because this runs on every refill, and
        /// otherwise they would stack up. The chart always uses all prescriptions, whatever the
        /// checkbox state. Its two points are the balance and the total prescriptions minus the
        /// balance; for example, prescriptions of 1000 and a balance of 300 give 300 and 700, shown
        /// as 30 % and 70 %.
        /// </summary>
        private void _fillChart()
        {
            ChartUhrady.Series.Clear();
            ChartUhrady.ChartAreas.Clear();
            ChartUhrady.Legends.Clear();

            ChartArea chartArea = new ChartArea();
            Legend legend = new Legend();
            // ElementPosition takes x, y, width and height as percentages of the chart.
            legend.Position = new ElementPosition(0, 0, 70, 15);
            var lcc = new LegendCellColumn();
            lcc.ColumnType = LegendCellColumnType.SeriesSymbol;
            legend.CellColumns.Add(lcc);
            lcc = new LegendCellColumn();
            lcc.ColumnType = LegendCellColumnType.Text;
            lcc.Alignment = ContentAlignment.MiddleRight;
            // #VALX and #PERCENT are chart keywords that are replaced by the point's X value and
            // its share of the series total.
            lcc.Text = "#VALX";
            legend.CellColumns.Add(lcc);
            lcc = new LegendCellColumn();
            lcc.ColumnType = LegendCellColumnType.Text;
            lcc.Alignment = ContentAlignment.MiddleRight;
            lcc.Text = "#PERCENT";
            legend.CellColumns.Add(lcc);


            chartArea.Position = new ElementPosition(2, 10, 95, 95);
            ChartUhrady.ChartAreas.Add(chartArea);
            ChartUhrady.Legends.Add(legend);
            Series series1 = new Series
            {
                Name = "chaUhradySerie",
                IsVisibleInLegend = true,
                IsXValueIndexed = false,
                ChartType = SeriesChartType.Doughnut
            };
            ChartUhrady.Series.Add(series1);
            var zbPredpis = _pohledavka.OcplatSezAll.Where(x => !x.NezahrnovatDoZustatku).Sum(x => x.PlatbaOc);
            var dp = new DataPoint
            {
                Color = _pohledavka.ZustatekVypocitany < decimal.Zero ? Color.Blue : Color.Red
            };
            dp.SetValueY(_pohledavka.ZustatekVypocitany);
            ChartUhrady.Series["chaUhradySerie"].Points.Add(dp);
            dp = new DataPoint
            {
                Color = Color.Green
            };
            dp.SetValueY(zbPredpis - _pohledavka.ZustatekVypocitany);
            ChartUhrady.Series["chaUhradySerie"].Points.Add(dp);
            ChartUhrady.Invalidate();
        }

        /// <summary>
        /// Overwrites the text cell (index 1) of the two legend items in the order _fillChart adds
        /// the points: the balance first, then the paid part.
        /// </summary>
        private void ChartUhradyCustomizeLegend(object sender, CustomizeLegendEventArgs e)
        {
            e.LegendItems[0].Cells[1].Text = "Zůstatek";
            e.LegendItems[1].Cells[1].Text = "Zaplaceno";
        }

        private void BtnOKClick(object sender, RoutedEventArgs e)
        {
            try
            {
                Close();
            }
            catch (Exception ch)
            {
                msgBoxWithDetails.ShowError(ch, msgBoxWithDetails.eIconStyle.Chyba);
            }
        }

        /// <summary>
        /// Stores the computed balance as the receivable's status and saves it; the confirmation
        /// names the variable symbol.
        /// </summary>
        private void BtnprepocetClick(object sender, RoutedEventArgs e)
        {
            try
            {
                _pohledavka.StavPohledavky = _pohledavka.ZustatekVypocitany;
                _pohledavka.Ulozit();
                MessageBox.Show( $"Stav pohledávky variabilního symbolu {_pohledavka.VarSym} byl přepočítán.", 
                    "Pohledávky a místní poplatky", MessageBoxButton.OK, 
                    MessageBoxImage.Asterisk);
            }
            catch (Exception ch)
            {
                msgBoxWithDetails.ShowError(ch, msgBoxWithDetails.eIconStyle.Chyba);
            }
        }

        private void Window_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key != Key.I)
            {
                return;
            }
            if (e.KeyboardDevice.GetKeyStates(Key.LeftCtrl) != KeyStates.Down)
            {
                return;
            }
            colIDPredpis.Visibility = colIDPredpis.Visibility == Visibility.Hidden ? Visibility.Visible : Visibility.Hidden;
            ColIDSplatka.Visibility = ColIDSplatka.Visibility == Visibility.Hidden ? Visibility.Visible : Visibility.Hidden;
            e.Handled = true;
        }

        /// <summary>
        /// A null check state leaves the setting unchanged, but the configuration is still saved,
        /// and the whole form including the chart is refilled.
        /// </summary>
        private void ChkCurrentYearCheckStateChanged(object sender, RoutedEventArgs e)
        {
            if (chkCurrentYear.IsChecked.HasValue)
            {
                _pohledavka.Configuration(_pohledavka.Ico).ShowOnlyCurrentYearAtStavPohledavky = chkCurrentYear.IsChecked.Value;
            }
            _pohledavka.Configuration(_pohledavka.Ico).Ulozit();
            _fillForm();
        }
    }
}
