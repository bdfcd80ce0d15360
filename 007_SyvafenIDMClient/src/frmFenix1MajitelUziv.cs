/*
 * Window for assigning Fenix1Majitel records to one user login and application prefix. Two list
 * boxes hold the data: lBoNoFce lists records not yet assigned and lBoFce lists assigned ones.
 * Fill loads both lists and then drops from lBoNoFce any record whose Nazev is already in lBoFce.
 * The buttons only move items between the lists. Save replaces all stored apl_maj_uziv rows for
 * the pair with one row per item in lBoFce, then reloads.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using Syvafen.Core.Data;
using Syvafen.IDM.Data;
using Syvafen.Fenix.SpolecneKlient;


namespace Syvafen.IDM.Client
{ 
    /// <summary>
    /// Interaction logic for frmFenix1MajitelUziv.xaml
    /// </summary>
    public partial class frmFenix1MajitelUziv : WindowBase
    {
        private WindowToolBar _windowToolBar;
        /// <summary>
        /// Replaced by a fresh instance on every Fill, so this initial object is only a placeholder
        /// until the constructor runs Fill.
        /// </summary>
        private Fenix1Majitel _fMajitel = new Fenix1Majitel();
        private Fenix1AplMajUziv _fAplMajUziv;
        /// <summary>
        /// Passed unchanged to FillListBox for both lists, so both lists are shown the same way.
        /// </summary>
        private string _zobraz;

        /// <summary>
        /// Login and prefix are kept only in the text boxes; Fill and SaveAssignedFunkce read them
        /// back from there, so they must be set before Fill runs.
        /// </summary>
        public frmFenix1MajitelUziv(string prefApl, string login, string zobraz)
            : base(null, null)
        {
            InitializeComponent();

            _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);

            _zobraz = zobraz;
            txtUzivatel.Text = login;
            txtAplikace.Text = prefApl;

            Fill();
        }

        public override void Fill()
        {
            _fMajitel = new Fenix1Majitel();
            _fMajitel.Select();
            FillListBox(lBoNoFce, _fMajitel, _zobraz);

            // Loads the stored assignments for the login and prefix currently in the text boxes.
            _fAplMajUziv = new Fenix1AplMajUziv( txtUzivatel.Text, txtAplikace.Text);
            _fAplMajUziv.Select();
            FillListBox(lBoFce, _fAplMajUziv, _zobraz);

            // Must run after both lists are filled, because it compares the two.
            RemoveAssigned();
        }

        /// <summary>
        /// Does not call Fill, so both lists start empty and the text boxes stay blank.
        /// </summary>
        public frmFenix1MajitelUziv()
        {
            InitializeComponent();
        }

        public override void Save()
        {
            SaveAssignedFunkce();
            // Reloading after the save makes the lists show what is stored rather than what was
            // moved on screen.
            Fill();
        }

        /// <summary>
        /// Resolves the application by prefix and the user by login, clears their rows, then
        /// inserts one row per item in lBoFce by reusing a single oAplMajUziv object.
        /// </summary>
        private void SaveAssignedFunkce()
        {
            Fenix1Aplikace oApl = new Fenix1Aplikace();
            oApl.AddToFilter("prefix_apl", txtAplikace.Text);
            oApl.Select();

            Fenix1Uzivatel oUser = new Fenix1Uzivatel();
            oUser.AddToFilter("login_uziv", txtUzivatel.Text);
            oUser.Select();

            Fenix1AplMajUziv oAplMajUziv = new Fenix1AplMajUziv();

            // Deleting first makes lBoFce the complete new set; an empty lBoFce therefore leaves
            // no rows for this pair.
            oAplMajUziv.Delete(String.Format("DELETE FROM apl_maj_uziv WHERE id_apl = {0} and id_uziv = {1}", oApl.IdAplikace, oUser.Id));

            foreach (ClassDatabaseIO oFences in lBoFce.Items)
            {
                // lBoFce can hold loaded Fenix1AplMajUziv items and Fenix1Majitel items moved from
                // the left list, so Ico is read through the shared ClassDatabaseIO type.
                oAplMajUziv.Ico = (decimal)oFences.GetPropertyValue("Ico");
                oAplMajUziv.IdAplikace = oApl.IdAplikace;
                oAplMajUziv.IdUzivatel = oUser.Id;
                oAplMajUziv.Save();
            }
        }

        public override void Refresh()
        {
            Fill();
            RemoveAssigned();
        }

        public override void NewRecord()
        {
        }

        /// <summary>
        /// Casts every lBoFce item to Fenix1AplMajUziv, so it expects lBoFce to hold only loaded
        /// items, as it does straight after Fill.
        /// </summary>
        private void RemoveAssigned()
        {
            foreach (Fenix1AplMajUziv fence in lBoFce.Items)
            {
                for (int i = 0; i < lBoNoFce.Items.Count; i++)
                {
                    if (((Fenix1Majitel)lBoNoFce.Items[i]).Nazev == fence.Nazev)
                    {
                        lBoNoFce.Items.RemoveAt(i);
                    }
                }
            }
        }

        private void butAdd_Click(object sender, RoutedEventArgs e)
        {
            // Items are added first, while SelectedItems still holds them.
            for (int i = 0; i < lBoNoFce.SelectedItems.Count; i++)
                lBoFce.Items.Add(lBoNoFce.SelectedItems[i]);

            // Removal runs backwards because each removal shrinks SelectedItems.
            for (int i = lBoNoFce.SelectedItems.Count - 1; i >= 0; i--)
                lBoNoFce.Items.Remove(lBoNoFce.SelectedItems[i]);
        }

        private void butAddAll_Click(object sender, RoutedEventArgs e)
        {
            for (int i = 0; i < lBoNoFce.Items.Count; i++)
                lBoFce.Items.Add(lBoNoFce.Items[i]);

            // Every item has already been copied, so clearing moves the whole list.
            lBoNoFce.Items.Clear();
        }

        private void butRemove_Click(object sender, RoutedEventArgs e)
        {
            // Same two-step move as butAdd_Click, in the opposite direction.
            for (int i = 0; i < lBoFce.SelectedItems.Count; i++)
                lBoNoFce.Items.Add(lBoFce.SelectedItems[i]);

            for (int i = lBoFce.SelectedItems.Count - 1; i >= 0; i--)
                lBoFce.Items.Remove(lBoFce.SelectedItems[i]);
        }

        private void butRemoveAll_Click(object sender, RoutedEventArgs e)
        {
            for (int i = 0; i < lBoFce.Items.Count; i++)
                lBoNoFce.Items.Add(lBoFce.Items[i]);

            lBoFce.Items.Clear();
        }

    }

}
