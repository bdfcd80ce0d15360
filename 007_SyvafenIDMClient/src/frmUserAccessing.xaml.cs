/*
 * Lists active employees who have no access to the given Ais and passes the chosen ones to a
 * dialog for that Ais, reloading the list when the window loads and after the dialog closes.
 */
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using Syvafen.IDM.Business;


namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmUserAccessing.xaml
    /// </summary>
    public partial class frmUserAccessing : Window
    {
        private Ais _aisDetail;

        private List<Zamestnanec> _vsichniZamestnanci;
        private List<Zamestnanec> _nepristupujiciZamestnanci;



        public frmUserAccessing(Ais ais)
        {
            InitializeComponent();
            _aisDetail = ais;
        }

        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            RefreshForm();
        }

        private void btnSelect_Click(object sender, RoutedEventArgs e)
        {
            this.dgPristupyZam.SelectAll();
        }

        private void btnZavedUzivatele_Click(object sender, RoutedEventArgs e)
        {
            frmUserAccessingDialog frmpristup = new frmUserAccessingDialog(_aisDetail, dgPristupyZam.SelectedItems);
            // ShowDialog blocks until the dialog closes, so the refresh sees any changes made
            // there.
            frmpristup.ShowDialog();
            RefreshForm();
        }

        /// <summary>
        /// Reloads every active employee and keeps only those for whom GetUserAccessToAis returns
        /// false for this Ais id.
        /// </summary>
        private void RefreshForm()
        {
            _vsichniZamestnanci = Zamestnanec.GetListOfActiveEmployees();
            _nepristupujiciZamestnanci = new List<Zamestnanec>();
            foreach (Zamestnanec employee in _vsichniZamestnanci)
            {
                if (!employee.GetUserAccessToAis(_aisDetail.IdAis))
                {
                    _nepristupujiciZamestnanci.Add(employee);
                }
            }
            dgPristupyZam.ItemsSource = _nepristupujiciZamestnanci;
        }
    }
}
