using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// A read-only grid filling the control, fed through its BindingSource.
    /// </summary>
    public class GridControl : UserControl
    {
        private DataGridView grid;
        private BindingSource bindingSource;

        public DataGridView Grid { get { return grid; } }

        public BindingSource BindingSource { get { return bindingSource; } }

        public GridControl()
        {
            bindingSource = new BindingSource();
            grid = new DataGridView();
            grid.Dock = DockStyle.Fill;
            grid.AutoGenerateColumns = false;
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            grid.ReadOnly = true;
            grid.AllowUserToAddRows = false;
            grid.AllowUserToDeleteRows = false;
            grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            grid.MultiSelect = false;
            grid.RowHeadersVisible = false;
            BindingContext = new BindingContext();
            Controls.Add(grid);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                bindingSource.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
