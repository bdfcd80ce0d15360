namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Shows the bindable data in the grid through the control's BindingSource.
    /// </summary>
    public class GridControlDataBinder<T>
    {
        private GridControl view;
        private BindableData<T> data;

        public void BindDataToContent()
        {
            view.BindingSource.DataSource = data.Data;
            view.Grid.DataSource = view.BindingSource;
        }

        public GridControlDataBinder(GridControl view, BindableData<T> data)
        {
            this.view = view;
            this.data = data;
        }
    }
}
