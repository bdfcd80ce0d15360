namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Builds a GridControl with the columns of a GridModel.
    /// </summary>
    public class GridControlBuilder<T>
    {
        private GridModel<T> model;

        public GridControl Build()
        {
            GridControl control = new GridControl();
            control.Grid.Columns.AddRange(new GridControllerColumnBuilder<T>(model).CreateColumns());
            return control;
        }

        public GridControlBuilder(GridModel<T> model)
        {
            this.model = model;
        }
    }
}
