/*
 * Abstract base for list content shown in a DataGridView: it holds the data list, wraps it for
 * binding, builds the grid control from a GridModel and binds the data to it. CreateContent builds
 * the view, selects the first row when there is data and only then starts listening to
 * current-cell changes, so that initial selection raises no event. CurrentItemChanged is raised
 * only when the current row index actually changes and a cell is current. ShowNewDataToContent
 * replaces the data and rebinds at once if a view exists; otherwise the next CreateContent binds
 * it.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Forms
{
    public abstract class GridController<T> : IListContentController<T>
    {
        #region props
        
        private IList<T> data;
        
        private BindableData<T> bindableData;
        
        private GridModel<T> model;
        
        private GridControl view;

        /// <summary>
        /// Returned by CurrentRow when there is no view or no current cell.
        /// </summary>
        private const int currentCellRowIndexIsNotSpecified = -1;

        /// <summary>
        /// Exposed through EmptyGridCurrentRowIndex; it has the same value as the unspecified row
        /// index.
        /// </summary>
        private const int emptyGridCurrentRowIndex = -1;
        
        #endregion
        
        #region Pro data
        
        protected IList<T> Data
        {
            get
            {
                return data;
            }
        }
        
        #endregion
        
        #region Pro BindingSource
        
        /// <summary>
        /// Null until CreateContent has built the view, and again after Dispose.
        /// </summary>
        protected internal BindingSource BindingSource
        {
            get
            {
                if (view == null)
                {
                    return null;
                }
                
                return view.BindingSource;
            }
        }
        
        #endregion

        #region CurrentItemChanged
        
        public event EventHandler<CurrentItemChangedEventArgs<T>> CurrentItemChanged;
        
        protected virtual void OnCurrentItemChanged(CurrentItemChangedEventArgs<T> e)
        {
            if (CurrentItemChanged != null)
            {
                CurrentItemChanged(this, e);
            }
        }

        /// <summary>
        /// Row of the current cell as last seen; compared with CurrentCellAddress.Y, which is -1
        /// when no cell is current.
        /// </summary>
        private int lastCurrentCellRowIndex = currentCellRowIndexIsNotSpecified;

        /// <summary>
        /// CurrentCellChanged also fires when only the column changes, and the row check drops
        /// those. Example: moving from column 0, row 2 to column 1, row 2 keeps row 2 and raises
        /// nothing; moving to row 3 saves 3 and raises the event with data[3]. When the current
        /// cell becomes null, -1 is saved but no event is raised.
        /// </summary>
        private void gridCurrentCellChangedHandler(object sender, EventArgs e)
        {
            if (!lastCurrentCellRowIndexChanged())
            {
                return;
            }

            saveLastCurrentCellRowIndex();

            if (((DataGridView)sender).CurrentCell != null)
            {
                OnCurrentItemChanged(new CurrentItemChangedEventArgs<T>(CurrentValue));
            }
        }

        #endregion
        
        public GridModel<T> Model
        {
            get
            {
                return model;
            }
        }
        
        public virtual Icon Icon
        {
            get
            {
                return FormsIconSet.GridIcon;
            }
        }
        
        #region Text (prop)
        
        public virtual string Text
        {
            get
            {
                return ToString();
            }
        }
        
        #endregion
        
        #region prázdný list
        
        public int EmptyGridCurrentRowIndex
        {
            get
            {
                return emptyGridCurrentRowIndex;
            }
        }
        
        #endregion
        
        #region aktuální hodnota
        
        /// <summary>
        /// Indexes the data list with the grid's row index, so it relies on grid row n showing
        /// data[n]; without a current cell it returns default(T).
        /// </summary>
        public T CurrentValue
        {
            get
            {
                if (currentCellExists())
                {
                    return data[CurrentRow];
                }
                
                return default(T);
            }
        }
        
        #endregion
        
        #region CurrentRow

        public int CurrentRow
        {
            get
            {
                if (currentCellExists())
                {
                    return view.Grid.CurrentCell.RowIndex;
                }

                return currentCellRowIndexIsNotSpecified;
            }
            // Keeps the current column and moves to row value. The assignment is ignored when no
            // cell is current, so it cannot select a row in a grid with no selection; a row
            // outside the grid makes the indexer throw.
            set
            {
                if (currentCellExists())
                {
                    DataGridView grid = view.Grid;
                    grid.CurrentCell = grid[grid.CurrentCell.ColumnIndex, value];
                }
            }
        }
        #endregion
        
        #region BindingSource
        
        private bool currentCellExists()
        {
            return view != null && view.Grid.CurrentCell != null;
        }
        
        #endregion
        
        #region ShowNewDataToContent
        
        /// <summary>
        /// The list is stored first, so CurrentValue and a later CreateContent use it even when no
        /// view exists yet.
        /// </summary>
        public void ShowNewDataToContent(IList<T> newData)
        {
            prepareBindableData(newData);
            
            if (view == null)
            {
                return;
            }
            
            GridControlDataBinder<T> binder = new GridControlDataBinder<T>(view, bindableData);
            binder.BindDataToContent();
        }
        
        #endregion
        
        #region CreateContent
        
        /// <summary>
        /// Resetting disposed lets the controller build a new view after an earlier Dispose.
        /// </summary>
        public Control CreateContent()
        {
            disposed = false;
            GridControlBuilder<T> builder = new GridControlBuilder<T>(model);
            view = builder.Build();
            GridControlDataBinder<T> binder = new GridControlDataBinder<T>(view, bindableData);
            binder.BindDataToContent();
            
            setFirstRowSelected();

            // The handler is attached after the first row is selected, and the baseline row (0, or
            // -1 for an empty list) is saved, so the first real row change is the first event.
            view.Grid.CurrentCellChanged += gridCurrentCellChangedHandler;
            saveLastCurrentCellRowIndex();

            return view;
        }

        private void saveLastCurrentCellRowIndex()
        {
            lastCurrentCellRowIndex = view.Grid.CurrentCellAddress.Y;
        }

        private bool lastCurrentCellRowIndexChanged()
        {
            return !(lastCurrentCellRowIndex == view.Grid.CurrentCellAddress.Y);
        }

        private void prepareBindableData(IList<T> data)
        {
            this.data = data;
            bindableData = new BindableData<T>(data);
        }

        /// <summary>
        /// Selects the first cell only when the list has items; an empty list leaves no current
        /// cell.
        /// </summary>
        private void setFirstRowSelected()
        {
            if (data.Count > 0)
            {
                view.Grid.CurrentCell = view.Grid[0, 0];
            }
        }
        
        #endregion

        #region CleanUpAfterContentRemoved
        
        /// <summary>
        /// Requires a view from CreateContent. Only the event handler is detached here; the view
        /// itself is released by Dispose.
        /// </summary>
        public virtual void CleanUpAfterContentRemoved()
        {
            view.Grid.CurrentCellChanged -= gridCurrentCellChangedHandler;
        }

        #endregion
        
        /// <summary>
        /// Chains to the data constructor, which installs a default model, then replaces that model
        /// with the given one.
        /// </summary>
        protected GridController(IList<T> data, GridModel<T> model) : this(data)
        {
            this.model = model;
        }
        
        protected GridController(IList<T> data)
        {
            prepareBindableData(data);
            model = new GridModel<T>();
        }
        
        protected GridController(GridModel<T> model) : this()
        {
            this.model = model;
        }
        
        /// <summary>
        /// Without data, an empty Collection is bound, so Data starts as an empty list rather than
        /// null.
        /// </summary>
        protected GridController()
        {
            prepareBindableData(new Collection<T>());
            model = new GridModel<T>();
        }
        
        private bool disposed = false;
        
        ~GridController()
        {
            Dispose(false);
        }
        
        /// <summary>
        /// Only the disposing path releases the view and sets the flag; the finalizer's call with
        /// disposing false does nothing.
        /// </summary>
        protected virtual void Dispose(Boolean disposing)
        {
            if (!disposed)
            {
                if (disposing)
                {
                    if (view != null)
                    {
                        view.Dispose();
                        view = null;
                    }
                    
                    disposed = true;
                }
            }
        }
        
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        
        public abstract bool CanRemoveContent();
    }
}
