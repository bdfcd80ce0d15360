/*
 * Takes a list of Zamestnanec objects and an Ais, and on btnSync creates a Uzivatel for each
 * employee. Each Uzivatel links that employee to the given Ais as a non-admin, with the validity
 * dates and reasons entered in the dialog, and is saved via Ulozit. It then shows how many were
 * saved and closes.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using Syvafen.Core.Data;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Media.Animation;
using SW.Controls;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmUserAccessingDialog.xaml
    /// </summary>
    public partial class frmUserAccessingDialog
    {
        private List<Zamestnanec> _seznamZamestnancu = new List<Zamestnanec>();
        private Ais _aisDetail;

        public frmUserAccessingDialog(Ais ais, IList seznamUzivatelu)
        {
            this.InitializeComponent();


            // Every element must be a Zamestnanec, or the cast throws during construction.
            for (int i = 0; i < seznamUzivatelu.Count; i++)
                _seznamZamestnancu.Add((Zamestnanec)seznamUzivatelu[i]);

            _aisDetail = ais;

            // nazacatek nastavime view controly
            this.listUzivatele.ItemsSource = this._seznamZamestnancu;
        }

        private void btnZrusit_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        private void btnSync_Click(object sender, RoutedEventArgs e)
        {
            int i = 0;

            foreach (Zamestnanec zam in _seznamZamestnancu)
            {
                try
                {
                    Uzivatel uzivatel = new Uzivatel();
                    // Every created Uzivatel gets the same Ais id and the same dates and reasons
                    // from the dialog.
                    uzivatel.IdAIS = _aisDetail.IdAis;
                    uzivatel.IdZamestnanec = zam.IdZamestnanec;
                    uzivatel.JeAdmin = false;
                    uzivatel.PlatnostOd = dpDetailOd.SelectedDate;
                    uzivatel.PlatnostDo = dpDetailDo.SelectedDate;
                    uzivatel.DuvodOd = txtDetailOd.Text;
                    uzivatel.DuvodDo = txtDetailDo.Text;
                    uzivatel.Ulozit();
                    // i only grows when Ulozit returns without an exception; with 3 employees and
                    // one failing save, the message reports 2.
                    i++;
                }
                catch (Exception)
                {
                }
            }

            MessageBox.Show(string.Format("Bylo zavedeno celkem {0} nových uživatelů do systému.", i.ToString()), "Informace o zavedení uživatelů");
            this.Close();
        }
    }

}
