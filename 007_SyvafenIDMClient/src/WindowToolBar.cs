/*
 * Builds a WPF ToolBarTray holding one ToolBar inside a given Grid and routes its button clicks to
 * the owning WindowBase. New, Save and Refresh call NewRecord, Save and Refresh. Prior and Next
 * move the current record and then call Fill. Each constructor stores its flags first and then
 * calls CreateToolBar, so the flags decide which buttons exist and whether they start enabled.
 * Afterwards, Show toggles the tray and EnableNavigation toggles the named buttons.
 */
using System;
using System.Windows.Controls;
using System.Windows;
using System.Windows.Media.Imaging;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Creates ToolBarTray with ToolBar in the window grid
    /// </summary>
    public class WindowToolBar
    {
        private WindowBase _windowBase;
        private Grid _menuGrid;
        /// <summary>
        /// Initial enabled state of Refresh, Prior and Next; constructors without this argument
        /// leave it true.
        /// </summary>
        private bool _recordNavigation = true;
        /// <summary>
        /// Constructors without a Visibility argument leave it at the enum default,
        /// Visibility.Visible; any other value leaves out the New, Prior and Next buttons.
        /// </summary>
        private Visibility _visibleRecordNavigation;
        /// <summary>
        /// Both flags default to true; New additionally needs _visibleRecordNavigation to be
        /// Visible.
        /// </summary>
        private bool _buttonNew = true;
        private bool _buttonSave = true;
        /// <summary>
        /// ToolBar Tray
        /// </summary>
        private ToolBarTray _toolTray;

        public WindowToolBar(WindowBase windowBase, Grid menuGrid)
        {
            this._windowBase = windowBase;
            this._menuGrid = menuGrid;
            CreateToolBar(_menuGrid);
        }

        public WindowToolBar(WindowBase windowBase, Grid menuGrid, bool recordNavigation)
        {
            this._windowBase = windowBase;
            this._menuGrid = menuGrid;
            this._recordNavigation = recordNavigation;
            CreateToolBar(_menuGrid);
        }
        public WindowToolBar(WindowBase windowBase, Grid menuGrid, bool recordNavigation, bool buttonNew, bool buttonSave)
        {
            this._windowBase = windowBase;
            this._menuGrid = menuGrid;
            this._recordNavigation = recordNavigation;
            this._buttonNew = buttonNew;
            this._buttonSave = buttonSave;
            CreateToolBar(_menuGrid);
        }
        public WindowToolBar(WindowBase windowBase, Grid menuGrid, System.Windows.Visibility visibleRecordNavigation, bool buttonNew, bool buttonSave)
        {
            this._windowBase = windowBase;
            this._menuGrid = menuGrid;
            this._visibleRecordNavigation = visibleRecordNavigation;
            this._buttonNew = buttonNew;
            this._buttonSave = buttonSave;
            CreateToolBar(_menuGrid);
        }
        public WindowToolBar(WindowBase windowBase, Grid menuGrid, System.Windows.Visibility visibleRecordNavigation)
        {
            this._windowBase = windowBase;
            this._menuGrid = menuGrid;
            this._visibleRecordNavigation = visibleRecordNavigation;
            CreateToolBar(_menuGrid);
        }
        /// <summary>
        /// Shows or hides the toolbar
        /// </summary>
        public void Show(bool show=true)
        {
            // Uses Collapsed rather than Hidden, so the hidden tray takes no space in the grid.
            _toolTray.Visibility = show?Visibility.Visible:Visibility.Collapsed;
        }

        /// <summary>
        /// Create ToolBar with all funkcionality: button New, Save, Refresh and Moving on the record
        /// </summary>
        /// <param name="mainFormGrid"></param>
        public void CreateToolBar(System.Windows.Controls.Grid mainFormGrid)
        {
            // Each call creates a new tray and adds it to the grid; _toolTray then refers to the
            // newest one, which is the tray Show and EnableNavigation act on.
            _toolTray = new ToolBarTray();

            ToolBar tb = new ToolBar();
            tb.Band = 1;
            tb.BandIndex = 1;
            _toolTray.ToolBars.Add(tb);
            _toolTray.HorizontalAlignment = HorizontalAlignment.Left;
            _toolTray.VerticalAlignment = VerticalAlignment.Top;

            // E.g. a constructor given Visibility.Collapsed gets neither New nor Prior/Next,
            // whatever buttonNew says.
            if (_visibleRecordNavigation == System.Windows.Visibility.Visible && this._buttonNew == true)
            {
                Button butNew = new Button();
                butNew.ToolTip = "Nový";
                butNew.Content = new Image { Source = new BitmapImage(new Uri("pack://application:,,,/Syvafen.IDM.Client;component/Images/Fenix/x_new.ico", UriKind.Absolute)), VerticalAlignment = VerticalAlignment.Center };
                butNew.Click += new RoutedEventHandler(butNew_Click);
                butNew.Visibility = this._visibleRecordNavigation;
                tb.Items.Add(butNew);
            }

            if (this._buttonSave == true)
            {
                Button butSave = new Button();
                butSave.ToolTip = "Uložit";
                butSave.Content = new Image { Source = new BitmapImage(new Uri("pack://application:,,,/Syvafen.IDM.Client;component/Images/Fenix/x_save.ico", UriKind.Absolute)), VerticalAlignment = VerticalAlignment.Center };
                butSave.Click += new RoutedEventHandler(butSave_Click);
                tb.Items.Add(butSave);
            }

            //add separator to the toolStrip
            tb.Items.Add(new System.Windows.Controls.Separator());

            // Refresh is always added, but it starts disabled when recordNavigation is false.
            Button butRefresh = new Button();

            butRefresh.ToolTip = "Obnovit";
            butRefresh.Content = new Image { Source = new BitmapImage(new Uri("pack://application:,,,/Syvafen.IDM.Client;component/Images/Fenix/x_refresh.png", UriKind.Absolute)), VerticalAlignment = VerticalAlignment.Center };
            // Only Refresh, Prior and Next get a Name. EnableNavigation toggles just the controls
            // with a non-empty Name, so New, Save and the separator keep their state.
            butRefresh.Name = "Refresh";
            butRefresh.Click += new RoutedEventHandler(butRefresh_Click);
            butRefresh.IsEnabled = _recordNavigation;
            tb.Items.Add(butRefresh);

            if (_visibleRecordNavigation == System.Windows.Visibility.Visible)
            {
                Button butPrior = new Button();
                butPrior.ToolTip = "Předchozí";
                butPrior.Content = new Image { Source = new BitmapImage(new Uri("pack://application:,,,/Syvafen.IDM.Client;component/Images/Fenix/x_dbprior.ico", UriKind.Absolute)), VerticalAlignment = VerticalAlignment.Center };
                butPrior.Name = "Prior";
                butPrior.Click += new RoutedEventHandler(butPrev_Click);
                butPrior.IsEnabled = _recordNavigation;
                butPrior.Visibility = this._visibleRecordNavigation;
                tb.Items.Add(butPrior);

                Button butNext = new Button();
                butNext.ToolTip = "Další";
                butNext.Content = new Image { Source = new BitmapImage(new Uri("pack://application:,,,/Syvafen.IDM.Client;component/Images/Fenix/x_dbnext.ico", UriKind.Absolute)), VerticalAlignment = VerticalAlignment.Center };
                butNext.Name = "Next";
                butNext.Click += new RoutedEventHandler(butNext_Click);
                butNext.IsEnabled = _recordNavigation;
                butNext.Visibility = this._visibleRecordNavigation;
                tb.Items.Add(butNext);
            }

            // No row or column is set, so the tray sits in the grid's first row and column.
            mainFormGrid.Children.Add(_toolTray);
        }
        /// <summary>
        /// Enables or Disables Moving on the record button's on the toolbar
        /// </summary>
        /// <param name="enable"></param>
        public void EnableNavigation(bool enable)
        {
            // Only the first toolbar is searched, and it is the only one CreateToolBar adds. Each
            // item is cast to Control, and both the buttons and the Separator derive from Control.
            foreach (Control item in _toolTray.ToolBars[0].Items)
            {
                if (item.Name != string.Empty)
                {
                    item.IsEnabled = enable;
                }
            }
        }
        /// <summary>
        /// Calls method NewRecord
        /// </summary>
        void butNew_Click(object sender, RoutedEventArgs e)
        {
            _windowBase.NewRecord();
        }
        /// <summary>
        /// Calls method Save
        /// </summary>
        void butSave_Click(object sender, RoutedEventArgs e)
        {
            _windowBase.Save();
        }
        /// <summary>
        /// Calls method Refresh
        /// </summary>
        void butRefresh_Click(object sender, RoutedEventArgs e)
        {
            _windowBase.Refresh();
        }
        /// <summary>
        /// Calls method Previous record and fill the form
        /// </summary>
        void butPrev_Click(object sender, RoutedEventArgs e)
        {
            // The form is filled after the move, so its fields show the new current record.
            _windowBase.MovePrev();
            _windowBase.Fill();
        }
        /// <summary>
        /// Calls method Next record and fill the form
        /// </summary>
        void butNext_Click(object sender, RoutedEventArgs e)
        {
            // Same order as Prior: move first, then refill the form.
            _windowBase.MoveNext();
            _windowBase.Fill();
        }
    }
}
