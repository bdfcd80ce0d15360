/*
 * Window that edits a single Fenix1SauNastaveni row, the one with IdNastaveni 9005. The row is
 * selected once in the constructor. Fill, Save and Refresh all pass that same object and the grid
 * to the WindowBase form helpers.
 */
using System.Windows;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.IDM.Data;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmFenix1Sablony.xaml
    /// </summary>
    public partial class frmFenix1Sablony : WindowBase
    {
        Fenix1SauNastaveni _fSaunastaveni;
        WindowToolBar _windowToolBar;

        public frmFenix1Sablony()
        {
            InitializeComponent();
            _windowToolBar = new WindowToolBar (this, menuGrid, Visibility.Hidden);

            _fSaunastaveni = new Fenix1SauNastaveni();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("IdNastaveni"), "9005");        // adresa
            // The row must be selected before Fill, which binds the grid to it.
            _fSaunastaveni.Select();

            Fill();
        }

        public override void Save()
        {
            SaveForm(grid, _fSaunastaveni);
        }

        public override void Fill()
        {
            FillForm(grid, _fSaunastaveni);
        }

        public override void Refresh()
        {
            RefreshForm(grid, _fSaunastaveni);
        }

        /// <summary>
        /// Left empty, so this window never creates new rows.
        /// </summary>
        public override void NewRecord()
        {
        }
    }
}
