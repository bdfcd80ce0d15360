/*
 * Lists the records of a ClassDatabaseIO object in a DataGrid and opens a form of the given type
 * for detail, new and delete actions. The data object is loaded with Select before its header,
 * column layout and DataList are read. The detail and delete actions first move its cursor to the
 * selected row through FocusPk. Forms are created by reflection, so the form type must have a
 * constructor matching the argument list each path passes. The parameterless constructor builds no
 * grid; Reinit supplies the data object and form type later.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Data;
using Syvafen.Core.Data;
using System.Windows.Input;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucList : UserControl
    {
        private ClassDatabaseIO _dbObject;
        private Type _frmType;
        /// <summary>
        /// Passed to forms only when the four-argument constructor has set _useTempPwdSettingDef,
        /// so its default of true is otherwise not used.
        /// </summary>
        private bool _useTempPwdSetting = true;
        private bool _useTempPwdSettingDef = false;
        private bool _externiIdm;

        public ucList(ClassDatabaseIO dbObject, Type frmType, bool externiIdm)
        {
            this._dbObject = dbObject;
            this._frmType = frmType;
            this._externiIdm = externiIdm;
            InitializeComponent();
            InitGrid();
        }
        public ucList(ClassDatabaseIO dbObject, Type frmType, bool externiIdm, bool useTempPwdSetting)
        {
            this._dbObject = dbObject;
            this._frmType = frmType;
            this._externiIdm = externiIdm;
            this._useTempPwdSetting = useTempPwdSetting;
            // Marks that forms get the extra setting argument, which selects a different form
            // constructor in ShowDetail and NewRecord.
            this._useTempPwdSettingDef = true;
            
            InitializeComponent();
            InitGrid();
        }
        public ucList()
        {
            InitializeComponent();
        }

        public void Reinit(ClassDatabaseIO dbObject, Type frmType)
        {
            this._dbObject = dbObject;
            this._frmType = frmType;
            // Columns are cleared so InitColumn rebuilds them for the new data object. The context
            // menu keeps its items because AddContextmenu only adds to an empty menu.
            dgList.Columns.Clear();
            InitGrid();
        }

        private void InitGrid()
        {
            // Select must run first, because the header, columns and bindings below all read the
            // loaded data.
            this._dbObject.Select();
            lblTitle.Content = this._dbObject.GridHeader;
            InitColumn();
            AddContextmenu();
        }

        private void AddContextmenu()
        {
            if (this._frmType != null)
            {
                // Adding items only to an empty menu keeps repeated InitGrid calls from
                // duplicating them.
                if (contextMnu.Items.Count == 0)
                {
                    System.Windows.Controls.MenuItem oItem = new System.Windows.Controls.MenuItem();
                    oItem.Header = "Detail";
                    oItem.Click += new System.Windows.RoutedEventHandler(MenuItemDetail);
                    contextMnu.Items.Add(oItem);
                    // New and delete are offered only when the data is editable and _externiIdm is
                    // false.
                    if (this._dbObject.IsEditable && !this._externiIdm)
                    {
                        oItem = new System.Windows.Controls.MenuItem();
                        oItem.Header = "Nový";
                        oItem.Click += new System.Windows.RoutedEventHandler(MenuItemNew);
                        contextMnu.Items.Add(oItem);
                        oItem = new System.Windows.Controls.MenuItem();
                        oItem.Header = "Smazat";
                        oItem.Click += new System.Windows.RoutedEventHandler(MenuItemDelete);
                        contextMnu.Items.Add(oItem);
                    }
                }
            }
        }

        #region Pomoci
        private void InitColumn()
        {
            int colIndex = 0;
            // Columns built while DataList was empty have no bindings. Once rows exist, those
            // columns are dropped and rebuilt with bindings.
            if ((dgList.Columns.Count != 0) && (((DataGridTextColumn)dgList.Columns[0]).Binding == null) && (this._dbObject.DataList.Count != 0))
            {
                dgList.Columns.Clear();
            }
            if (dgList.Columns.Count == 0)
            {
                foreach (var item in this._dbObject.ItemsToGrid)
                {
                    DataGridTextColumn dGridCol = new DataGridTextColumn();
                    // A row is needed to look up the column ordinal, and an empty key yields a
                    // header-only column.
                    if ((this._dbObject.DataList.Count != 0) && (item.Key.CompareTo("") != 0))
                    {
                        colIndex = this._dbObject.DataList[0].Table.Columns[item.Key].Ordinal;
                        // Binds by ordinal index into the DataRow; for a key at ordinal 2 the path
                        // is "[2]".
                        dGridCol.Binding = new System.Windows.Data.Binding("[" + colIndex.ToString() + "]");
                    }
                    // Each item value is an array holding the header, the minimum width and an
                    // optional maximum width, which is read only when the array has three entries.
                    dGridCol.Header = item.Value.GetValue(0);
                    dGridCol.MinWidth = Convert.ToDouble(item.Value.GetValue(1));
                    dGridCol.MaxWidth = (item.Value.Length == 3) ? Convert.ToDouble(item.Value.GetValue(2)) : dGridCol.MaxWidth;
                    dgList.Columns.Add(dGridCol);

                }
            }
            dgList.ItemsSource = this._dbObject.DataList;
        }

        private void ShowDetail()
        {
            if (this._frmType != null)
            {
                object oForm;
                if (FocusRowSelected())
                {
                    // The form is modal and owned by the main window. Its constructor must accept
                    // the data object, this grid and _externiIdm, plus the setting when one is
                    // defined.
                    if (this._useTempPwdSettingDef)
                    {
                        oForm = Activator.CreateInstance(_frmType, _dbObject, dgList, this._externiIdm, this._useTempPwdSetting);
                        ((Window)oForm).Owner = frmMain.MainForm;
                        ((Window)oForm).ShowDialog();
                    }
                    else
                    {
                        oForm = Activator.CreateInstance(_frmType, _dbObject, dgList, this._externiIdm);
                        ((Window)oForm).Owner = frmMain.MainForm;
                        ((Window)oForm).ShowDialog();
                    }
                }
            }
        }

        private bool FocusRowSelected()
        {
            // Any other selection count, none or several rows, leaves the data cursor where it was
            // and returns false.
            if (dgList.SelectedItems.Count == 1)
            {
                object oValue = ((System.Data.DataRow)dgList.SelectedItem)[this._dbObject.GetColumnName(this._dbObject.KeyPropertyName)];
                return _dbObject.FocusPk(oValue);
            }
            return false;
        }

        private void DeleteRecord()
        {
            object oValue;
            if ((dgList.SelectedItems.Count == 1) && (System.Windows.Forms.MessageBox.Show("Smazat záznam?", " Odstranění záznamu",  System.Windows.Forms.MessageBoxButtons.YesNo) == System.Windows.Forms.DialogResult.Yes))
            {
                System.Data.DataRow oRow = (System.Data.DataRow)dgList.SelectedItem;
                oValue = oRow[this._dbObject.GetColumnName(this._dbObject.KeyPropertyName)];
                // The row's index is taken before deleting so that a neighbouring row can be
                // selected after the reload. Keys are compared as Int64, so the key column must
                // hold numeric values.
                int itemIndex = this._dbObject.DataList.FindIndex(itm =>
                {
                    return Convert.ToInt64(itm[_dbObject.GetColumnName(_dbObject.KeyPropertyName)]) == Convert.ToInt64(oValue);
                });
                if (_dbObject.FocusPk(oValue))
                {
                    _dbObject.Delete();
                    _dbObject.Select();
                    dgList.ItemsSource = _dbObject.DataList;

                    // Selects the row above the deleted one: deleting index 3 selects index 2,
                    // while index 0 or a row not found (-1) sets no selection.
                    if (itemIndex >= 1)
                    {
                        dgList.SelectedIndex = itemIndex - 1;
                    }
                }

            }

        }

        private void NewRecord()
        {
            if (this._frmType != null)
            {
                // A blank instance of the same data class is created through its parameterless
                // constructor and linked to the current object as its parent.
                object oDatabaseObjectEmpty = Activator.CreateInstance(_dbObject.GetType());
                ((ClassDatabaseIO)oDatabaseObjectEmpty).ParentDbObject = this._dbObject;
                if (this._useTempPwdSettingDef)
                {
                    // Unlike ShowDetail, this constructor call passes no _externiIdm argument and
                    // gives the form no owner.
                    object oForm = Activator.CreateInstance(_frmType, oDatabaseObjectEmpty, dgList, this._useTempPwdSetting);
                    ((Window)oForm).ShowDialog();
                }
                else
                {
                    object oForm = Activator.CreateInstance(_frmType, oDatabaseObjectEmpty, dgList);
                    ((Window)oForm).ShowDialog();
                }
            }
        }
        #endregion

        #region GRID EVENT

        private void dgList_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            ShowDetail();
        }

        #endregion

        #region CONTEXTMENUE EVENT
        private void MenuItemDetail(object sender, RoutedEventArgs e)
        {
            ShowDetail();
        }
        private void MenuItemDelete(object sender, RoutedEventArgs e)
        {
            DeleteRecord();
        }
        private void MenuItemNew(object sender, RoutedEventArgs e)
        {
            NewRecord();
        }

        #endregion
    }
}
