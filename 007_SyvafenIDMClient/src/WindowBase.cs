/*
 * Binds the controls inside a WPF Grid to a ClassDatabaseIO record, using each control's Tag to
 * say which property it shows or stores. FillForm walks the grid's children and writes property
 * values into text boxes, combo boxes, check boxes, radio buttons, list boxes and date and time
 * pickers, going down into any GroupBox whose content is a Grid. SaveForm validates the grid,
 * copies control values back through FillDbObject, saves the record, then reloads the list and
 * moves the DataGrid selection to the saved row. The list object and DataGrid kept by the first
 * constructor are shared by SaveForm, MovePrev and MoveNext, which keep the grid's selection and
 * the object's focused row in step. Tags take several forms: a plain property name,
 * "type,display,value" for lists, "checked,unchecked" for check boxes, and for check boxes and
 * radio buttons the property name sits on the enclosing GroupBox.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Windows;
using System.Windows.Controls;
using System.Data;

using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Validation;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Abstract base class for client Windows
    /// </summary>
    public abstract class WindowBase : Window
    {
        /// <summary>
        /// Set only by the first constructor when it gets a non-null list object, so SaveForm,
        /// MovePrev and MoveNext need that constructor to have been used.
        /// </summary>
        private DataGrid _dgList = null;
        /// <summary>
        /// List whose DataList backs the grid; MovePrev and MoveNext look up and move its focused
        /// row.
        /// </summary>
        private ClassDatabaseIO _dbGridObject = null;


        /// <summary>
        /// Abstract method Save() - to be overrided
        /// </summary>
        public abstract void Save();

        /// <summary>
        /// Abstract method Fill() - to be overrided
        /// </summary>
        public abstract void Fill();

        /// <summary>
        /// Abstract method Refresh() - to be overrided
        /// </summary>
        public abstract void Refresh();

        /// <summary>
        /// Abstract method NewRecord() - to be overrided
        /// </summary>
        public abstract void NewRecord();

        /// <summary>
        /// Default constructor 
        /// </summary>
        public WindowBase(ClassDatabaseIO dbGridObject, DataGrid dgList)
        {
            Owner = frmMain.MainForm;
            if (dbGridObject != null)
            {
                // An object with no loaded DataList hands its ParentDbObject over as the list
                // source, as a detail record does when its rows live in the parent.
                _dbGridObject = dbGridObject.DataList == null ? dbGridObject.ParentDbObject : dbGridObject;
                _dgList = dgList;
            }
        }

        /// <summary>
        /// Special constructor for filter form
        /// </summary>
        public WindowBase()
        {
        }

        /// <summary>
        /// Method fills all data from database object to a form
        /// </summary>
        public void FillForm(Grid grid, ClassDatabaseIO dbObject)
        {
            Type type = null;

			// Only direct children are visited; deeper layouts are reached only through a GroupBox
			// whose Content is a Grid.
			foreach (UIElement control in grid.Children)
			{
                type = control.GetType();
                // Exact type equality is used, so a control derived from TextBox or the other
                // listed types falls through every branch and is left unfilled.
                if (type == typeof(TextBox))
                {
                    // A TextBox with no Tag is left as it is; a null property value becomes an
                    // empty string through Convert.ToString before trimming.
                    if (((TextBox)control).Tag != null)
                        ((TextBox)control).Text = Convert.ToString(dbObject.GetPropertyValue(((TextBox)control).Tag.ToString())).Trim();
                }
                else if (type == typeof(ComboBox))
                {
                    FillComboBox((ComboBox)control, dbObject);
                }
                else if (type == typeof(CheckBox))
                {
                    FillCheckBox((CheckBox)control, dbObject);
                }
                else if (type == typeof(RadioButton))
                {
                    FillRadioButton((RadioButton)control, dbObject);
                }
                else if (type == typeof(GroupBox))
                {
                    // The GroupBox content must be a Grid or null; null is skipped, and any other
                    // content makes the cast throw.
                    Grid grd = (Grid)(((GroupBox)control).Content);
                    if (grd != null)
                        FillForm(grd, dbObject);
                }
                else if (type == typeof(ListBox))
                {
                    FillListBox((ListBox)control, dbObject);
                }
                else if (type == typeof(DatePicker))
                {
                    FillDatePicker((DatePicker)control, dbObject);
                }
                else if (type == typeof(TimePicker))
                {
                    FillTimePicker((TimePicker)control, dbObject);
                }
            }
        }

        private void FillTimePicker(TimePicker tmPicker, ClassDatabaseIO dbObject)
        {
            // Only the time part is used; a null value converts to DateTime.MinValue, so the
            // picker shows 0:0:0.
            DateTime dt = Convert.ToDateTime(dbObject.GetPropertyValue(tmPicker.Tag.ToString()));

            tmPicker.SelectedHour = dt.Hour;
            tmPicker.SelectedMinute = dt.Minute;
            tmPicker.SelectedSecond = dt.Second;
        }

        private void FillDatePicker(DatePicker dtPicker, ClassDatabaseIO dbObject)
        {
            // The date is set as text, so the DatePicker parses the string form of the stored
            // value.
            dtPicker.Text = Convert.ToString(dbObject.GetPropertyValue(dtPicker.Tag.ToString()));
        }

        private void FillListBox(ListBox listBox, ClassDatabaseIO dbObject)
        {
            String fullTypeName;
            String valueMemberPath = String.Empty;
            String displayMemberPath;
            ClassDatabaseIO dbTable;                                   // selectering table

            listBox.Items.Clear();
            // A Tag without a comma leaves the list empty; a Tag with a comma needs three parts,
            // or indexing strArray[2] throws.
            if ((listBox.Tag.ToString().IndexOf(",") != -1))
            {
                string[] strArray = listBox.Tag.ToString().Split(",".ToCharArray());
                fullTypeName = strArray[0];
                displayMemberPath = strArray[1];

                valueMemberPath = strArray[2];

                // The type is created by name from the Syvafen.IDM assembly. The rows are filtered
                // to those whose value column equals the same property on dbObject.
                dbTable = (ClassDatabaseIO)(Activator.CreateInstance("Syvafen.IDM", fullTypeName).Unwrap());
                // For example Tag "SomeType,Name,OwnerId" lists only rows whose OwnerId column
                // equals dbObject's OwnerId.
                dbTable.AddToFilter(dbTable.GetColumnName(valueMemberPath), dbObject.GetPropertyValue(valueMemberPath).ToString());

                dbTable.Select();
                if (dbTable.DataList.Count != 0)
                {
                    for (int i = 0; i < dbTable.DataList.Count; i++)
                    {
                        // FocusRow moves the table's current row and CopyObject then takes that
                        // row, so each item added reflects a different row.
                        dbTable.FocusRow(i);
                        ClassDatabaseIO copyObj = dbTable.CopyObject();
                        listBox.Items.Add(copyObj);


                    }
                }

                listBox.DisplayMemberPath = displayMemberPath;
            }
        }
        /// <summary>
        /// Filling list with ClassDatabaseIO dbObject (it can be "dbObject.DataList") 
        /// </summary>
        protected void FillListBox(ListBox listBox, ClassDatabaseIO dbObject, String propertyName)
        {
            listBox.Items.Clear();

            if (dbObject.DataList.Count != 0)
            {
                for (int i = 0; i < dbObject.DataList.Count; i++)
                {
                    dbObject.FocusRow(i);
                    ClassDatabaseIO copyObj = dbObject.CopyObject();
                    listBox.Items.Add(copyObj);
                }
            }

            listBox.DisplayMemberPath = propertyName;
        }

        private void FillComboBox(ComboBox cboBox, ClassDatabaseIO dbObject)
        {
            String fullTypeName;
            String valueMemberPath;
            ClassDatabaseIO dbTable;                                   // selectering table
            String fkKey;

            // reset index
            cboBox.SelectedIndex = 0;
            // A Tag with no comma means the items are fixed ComboBoxItems whose Tags hold stored
            // values; the first one matching by case-sensitive string.Compare is selected,
            // otherwise index 0 from the reset stays.
            if ((cboBox.Tag.ToString().IndexOf(",") == -1))
            {
                string storedValue = Convert.ToString(dbObject.GetPropertyValue(cboBox.Tag.ToString()));
                if (cboBox.Items.Count != 0)
                {
                    for (int i = 0; i < cboBox.Items.Count; i++)
                    {
                        if (string.Compare(((ComboBoxItem)(cboBox.Items[i])).Tag.ToString(), storedValue) == 0)
                        {
                            cboBox.SelectedIndex = i;
                            break;
                        }
                    }
                }

            }
            // List box is getting lists of data
            else
            {
                // A Tag with commas reads "type,displayPath[,fkProperty]": items are rebuilt from
                // the named table on every fill.
                cboBox.Items.Clear();
                string[] strArray = cboBox.Tag.ToString().Split(",".ToCharArray());
                fullTypeName = strArray[0];
                valueMemberPath = strArray[1];
                fkKey = strArray.Length == 3 ? strArray[2] : string.Empty;

                dbTable = (ClassDatabaseIO)(Activator.CreateInstance("Syvafen.IDM", fullTypeName).Unwrap());
                // The filter applies only when dbObject exists, its key unboxed as int is non-zero
                // and a third Tag part is given, so a record with key 0 lists every row.
                if (dbObject != null)
                    if ((int)dbObject.KeyPropertyValue != 0)
                        if (fkKey.CompareTo("") != 0)
                            dbTable.AddToFilter(dbTable.GetColumnName(fkKey), dbObject.GetPropertyValue(fkKey).ToString());

                dbTable.Select();
                if (dbTable.DataList.Count != 0)
                {
                    for (int i = 0; i < dbTable.DataList.Count; i++)
                    {
                        dbTable.FocusRow(i);
                        ClassDatabaseIO copyObj = dbTable.CopyObject();
                        cboBox.Items.Add(copyObj);
                    }
                }
                cboBox.DisplayMemberPath = valueMemberPath;
                // After a reload the first row is always selected; the stored value is not matched
                // in this mode.
                cboBox.SelectedIndex = 0;
            }
        }

        private void FillRadioButton(RadioButton radButton, ClassDatabaseIO dbObject)
        {
            String propName;
            String value;

            if (radButton.Tag != null)
            {
                // Requires the layout GroupBox > Grid > RadioButton: the property name is on the
                // GroupBox Tag and the button Tag holds the value it stands for.
                propName = ((GroupBox)(((Grid)radButton.Parent).Parent)).Tag.ToString();
                value = Convert.ToString(dbObject.GetPropertyValue(propName));

                // For example a stored value "2" checks the button tagged "2" and clears its
                // siblings tagged otherwise.
                radButton.IsChecked = (string.Compare(value.ToString(), radButton.Tag.ToString()) == 0);
            }
        }

        private void FillCheckBox(CheckBox chkBox, ClassDatabaseIO dbObject)
        {
            String propName;
            String value;

            if (chkBox.Tag != null)
            {
                propName = ((GroupBox)(((Grid)chkBox.Parent).Parent)).Tag.ToString();
                value = Convert.ToString(dbObject.GetPropertyValue(propName));

                // The Tag must read "checkedValue,uncheckedValue"; only the part before the comma
                // is compared, so Tag "1,0" checks the box when the stored value is "1". A Tag
                // without a comma makes Substring throw.
                string checkedVal = chkBox.Tag.ToString().Substring(0, chkBox.Tag.ToString().IndexOf(","));

                chkBox.IsChecked = (string.Compare(value.ToString(), checkedVal) == 0);
            }
        }

        /// <summary>
        /// Reverse of FillForm; list boxes and time pickers have no branch here and are not written
        /// back.
        /// </summary>
        private void FillDbObject(Grid grid, ClassDatabaseIO dbObject)
        {
            string tagName = string.Empty;
            Type type = null;

			// Only children that are Controls are read; other elements such as a TextBlock are
			// skipped.
			foreach (Control control in grid.Children.OfType<Control>())
			{
                // A GroupBox passes even without a Tag so that the controls in its Grid are still
                // read.
                if (control.Tag != null || control.GetType() == typeof(GroupBox))
                {
                    tagName = Convert.ToString(control.Tag);
                    type = control.GetType();

                    if (type == typeof(TextBox))
                    {
                        // Text is stored exactly as typed, without the trimming FillForm applies.
                        dbObject.SetPropertyValue(tagName, ((TextBox)control).Text);
                    }
                    else if (type == typeof(ComboBox))
                    {
                        SaveCombobox((ComboBox)control, dbObject);
                    }
                    else if (type == typeof(CheckBox))
                    {
                        SaveCheckBox((CheckBox)control, dbObject);
                    }
                    else if (type == typeof(RadioButton))
                    {
                        SaveRadioButton((RadioButton)control, dbObject);
                    }
                    else if (type == typeof(GroupBox))
                    {
                        Grid grd = (Grid)(((GroupBox)control).Content);
                        if (grd != null)
                            FillDbObject(grd, dbObject);
                    }
                    else if (type == typeof(DatePicker))
                    {
                        SaveDatePicker((DatePicker)control, dbObject);
                    }
                }
            }
        }

        /// <summary>
        /// Metoda uloží informace ze zadaného formuláře do databázového objektu.
        /// </summary>
        /// <returns>Vraci boolean, zdali bylo úspěšně provedeno uložení či nikoliv.</returns>
        public bool SaveForm(Grid grid, ClassDatabaseIO dbObject)
        {
            // Nothing is written or saved when validation fails, and false is returned.
            bool boolResult = VaLidateInput.Validate(grid);
            if (boolResult == true)
            {
                FillDbObject(grid, dbObject);
                // Saving before the reload makes the reloaded list contain the new or changed row.
                dbObject.Save();

                if (dbObject.ParentDbObject != null)
                {
                    dbObject.ParentDbObject.Select();
                    _dgList.ItemsSource = dbObject.ParentDbObject.DataList;

                    // The parent list is reloaded and focused on the saved key; the form is then
                    // refilled from the parent, and a key missing from the parent makes the method
                    // throw.
                    if (dbObject.ParentDbObject.FocusPk(dbObject.KeyPropertyValue))
                    {
                        // Only the local variable is reassigned; the caller's reference still
                        // points to the saved object.
                        dbObject = dbObject.ParentDbObject;
                        FillForm(grid, dbObject);
                        _dgList.Items.Refresh();
                        _dgList.SelectedIndex = dbObject.GetListIndex(dbObject.KeyPropertyValue);
                        return boolResult;
                    }
                    else
                        throw new Exception("Record not found.");

                }
                else
                {
                    FillForm(grid, dbObject);
                    // The key is read before Select reloads the data, then used to find the row's
                    // new place; for example if key 57 sorts to index 3, the grid selects 3 and
                    // the list object focuses row 3.
                    object akt = dbObject.KeyPropertyValue;
                    dbObject.Select();
                    int pos = dbObject.GetListIndex(akt);
                    _dgList.ItemsSource = dbObject.DataList;
                    _dgList.Items.Refresh();
                    _dgList.SelectedIndex = pos;
                    _dbGridObject.FocusRow(pos);
                }
            }
            return boolResult;
        }

        private void SaveDatePicker(DatePicker dtPicker, ClassDatabaseIO dbObject)
        {
            dbObject.SetPropertyValue(dtPicker.Tag.ToString(), dtPicker.SelectedDate);
        }

        private void SaveRadioButton(RadioButton radButton, ClassDatabaseIO dbObject)
        {
            String propName = ((GroupBox)(((Grid)radButton.Parent).Parent)).Tag.ToString();

            if (radButton.IsChecked.Value)
            {
                dbObject.SetPropertyValue(propName, radButton.Tag.ToString());
            }
        }

        private void SaveCheckBox(CheckBox chkBox, ClassDatabaseIO dbObject)
        {
            String propName;
            string[] checkBoxFeature;

            propName = ((GroupBox)(((Grid)chkBox.Parent).Parent)).Tag.ToString();
            checkBoxFeature = chkBox.Tag.ToString().Split(",".ToCharArray());

            if (chkBox.IsChecked.Value)
            {
                dbObject.SetPropertyValue(propName, checkBoxFeature[0]);
            }
            else
            {
                dbObject.SetPropertyValue(propName, checkBoxFeature[1]);
            }
        }

        private void SaveCombobox(ComboBox cboBox, ClassDatabaseIO dbObject)
        {
            string tag = cboBox.Tag.ToString();                                                         // get tag from combo box
            string fkArg = tag.IndexOf(",") == -1 ? tag : tag.Substring(tag.LastIndexOf(",") + 1);   // cut needed table.
            string value;

            if ((tag.IndexOf(",") == -1))
            {
                value = ((ComboBoxItem)cboBox.Items[cboBox.SelectedIndex]).Tag.ToString();
                dbObject.SetPropertyValue(fkArg, value);

            }
            else
            {
                ClassDatabaseIO selectedRow = (ClassDatabaseIO)cboBox.Items[cboBox.SelectedIndex];
                dbObject.SetPropertyValue(fkArg, selectedRow.GetPropertyValue(fkArg));
            }
        }

        /// <summary>
        /// Finds the current record's index by comparing the key column and the key value as Int64,
        /// then steps one row back; at index 0 nothing changes.
        /// </summary>
        public void MovePrev()
        {
            if (_dbGridObject.KeyPropertyValue != null)
            {
                int index = _dbGridObject.DataList.FindIndex(
                    delegate(DataRow itm) { return Convert.ToInt64(itm[_dbGridObject.GetColumnName(_dbGridObject.KeyPropertyName)]) == Convert.ToInt64(_dbGridObject.KeyPropertyValue); });

                if (index != 0)
                {
                    _dbGridObject.FocusRow(index - 1);
                    _dgList.SelectedIndex = index - 1;
                    // act
                    _dgList.Items.Refresh();
                }
            }
        }

        public void MoveNext()
        {
            if (_dbGridObject.KeyPropertyValue != null)
            {
                int index = _dbGridObject.DataList.FindIndex(
                    delegate(DataRow itm) { return Convert.ToInt64(itm[_dbGridObject.GetColumnName(_dbGridObject.KeyPropertyName)]) == Convert.ToInt64(_dbGridObject.KeyPropertyValue); });

                // RowCount limits the step, so on the last row MoveNext does nothing.
                if (index < (_dbGridObject.RowCount - 1))
                {
                    _dbGridObject.FocusRow(index + 1);
                    _dgList.SelectedIndex = index + 1;
                    // act
                    _dgList.Items.Refresh();
                }
            }
        }

        /// <summary>
        /// Reloads the data and refocuses the same key; if that key is no longer present the form
        /// keeps its old values.
        /// </summary>
        public void RefreshForm(Grid grid, ClassDatabaseIO dbObject)
        {
            object akt = dbObject.KeyPropertyValue;
            dbObject.Select();
            if (dbObject.FocusPk(akt))
            {
                FillForm(grid, dbObject);
            }
        }
    }
}
