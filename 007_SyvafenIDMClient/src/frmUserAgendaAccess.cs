/*
 * Edits an employee's agenda permissions one AIS at a time. The combo box lists the AIS of the
 * employee's active accesses, choosing one loads that employee's agenda rows for it into the grid,
 * and the save button writes the rows selected in the grid. _detailAis is the state shared between
 * the combo box handler and FillAgendaGrid.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using Syvafen.KZR.Base;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Nastavení oprávnění zaměstnance k agendám
    /// </summary>
    public partial class frmUserAgendaAccess : Window
    {
        #region Private
        private Zamestnanec _detailEmployee;
        /// <summary>
        /// The AIS currently chosen in cboAis; FillAgendaGrid queries agendas for it.
        /// </summary>
        private Ais _detailAis;

        #region Konstruktor

        /// <summary>
        /// konstruktor okna výchozí
        /// </summary>
        /// <param name="employee">definice zaměstnance</param>
        public frmUserAgendaAccess(Zamestnanec employee)
        {
            InitializeComponent();
            _detailEmployee = employee;
            // Runs after InitializeComponent because it fills cboAis.
            FillAis();
        }

        #endregion

        #region Metody

        private void FillAis()
        {
            List<Uzivatel> uzivatelAccesses = _detailEmployee.GetUserActiveAccesses();
            List<Ais> allAccesses = new List<Ais>();
            // One combo entry per active access, taken from the access's Ais, so two accesses to
            // the same AIS give two entries.
            foreach (Uzivatel userAccess in uzivatelAccesses)
            {
                allAccesses.Add(userAccess.Ais);
            }

            cboAis.ItemsSource = allAccesses;
            // Nothing here fills the agenda grid; only cboAis_SelectionChanged calls
            // FillAgendaGrid.
            cboAis.SelectedIndex = 0;
            if (cboAis.SelectedItem != null)
                _detailAis = (Ais)cboAis.SelectedItem;
        }

        private void FillAgendaGrid()
        {
            AgendaUzivatelData agendaData = new AgendaUzivatelData();
            // Loads the employee's agenda rows for the AIS in _detailAis.
            dgAgenda.ItemsSource = agendaData.GetUserListToAgendas(_detailEmployee.IdZamestnanec, _detailAis);
            dgAgenda.Items.Refresh();
        }

        private void SelectAll()
        {
            // Adds every row to the selection so that Save then writes all of them.
            for (int i = 0; i < dgAgenda.Items.Count;i++)
            {
                dgAgenda.SelectedItems.Add(dgAgenda.Items[i]);
            }
        }

        #endregion

        #endregion

        #region Události - okno a widgety

        private void BtnDetailSaveClick(object sender, RoutedEventArgs e)
        {
            Save();
            Close();
        }

        #endregion

        #region Metody 2

        private void Save()
        {
            AgendaUzivatelData agendaData = new AgendaUzivatelData();

            // Only rows selected in the grid are saved and unselected rows are left as they are;
            // the confirmation appears even when nothing was selected.
            for (int i = 0; i < dgAgenda.SelectedItems.Count; i++)
            {
                AgendaUzivatel item = (AgendaUzivatel)(dgAgenda.SelectedItems[i]);
                // item is a local variable, so any object Save hands back through ref stays here
                // and the grid keeps its own row instance.
                agendaData.Save(ref item);
            }
            MessageBox.Show("Oprávnění k agendám bylo úspěšně uloženo.", " Uložení změn");
        }
        #endregion

        private void cboAis_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // A cleared selection is ignored, so _detailAis keeps the last AIS.
            if (cboAis.SelectedItem != null)
            {
                _detailAis = (Ais)cboAis.SelectedItem;
                FillAgendaGrid();
            }
        }

        private void btnPovolit_Click(object sender, RoutedEventArgs e)
        {
            SelectAll();
        }
    }
}
