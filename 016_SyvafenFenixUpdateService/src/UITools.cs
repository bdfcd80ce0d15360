/*
 * Helpers for Windows Forms grids and text boxes. Two methods append columns that are bound by
 * DataPropertyName, sort automatically and use the same alignment for cells and header. A third
 * stretches one column to fill the width the other visible columns leave free. The two key filters
 * take a key code and the caller's SuppressKeyPress flag, as found on KeyEventArgs, and set the
 * flag to true for any key that should not reach the control. They never reset the flag to false,
 * so a key that passes keeps whatever value the caller passed in.
 */
using System;
using System.Windows.Forms;
using System.Linq;

namespace Syvafen.Fenix.UpdateService
{
    public class UiTools
    {
        /// <summary>
        /// Only members of the passed grid are changed. The caller's variable is never reassigned,
        /// so the column appears in the grid the caller already holds.
        /// </summary>
        public static void AddDgvClmnTextBox(
          ref DataGridView dgv
          , string Name
          , string Property
          , int Width
          , DataGridViewContentAlignment Alignment
          , bool Visible = true)
        {
            var str = new DataGridViewTextBoxColumn();
            str.Name = Name;
            str.DataPropertyName = Property;
            str.Width = Width;
            str.DefaultCellStyle.Alignment = Alignment;
            str.HeaderCell.Style.Alignment = Alignment;
            str.Visible = Visible;
            str.SortMode = DataGridViewColumnSortMode.Automatic;
            dgv.Columns.Add(str);
        }

        /// <summary>
        /// Same steps as AddDgvClmnTextBox but with a check box column, so a bound boolean property
        /// is shown as a tick.
        /// </summary>
        public static void AddDgvClmnCheckBox(
          ref DataGridView dgv
          , string Name
          , string Property
          , int Width
          , DataGridViewContentAlignment Alignment
          , bool Visible = true)
        {
            var checkBoxColumn = new DataGridViewCheckBoxColumn();
            checkBoxColumn.Name = Name;
            checkBoxColumn.DataPropertyName = Property;
            checkBoxColumn.Width = Width;
            checkBoxColumn.DefaultCellStyle.Alignment = Alignment;
            checkBoxColumn.HeaderCell.Style.Alignment = Alignment;
            checkBoxColumn.SortMode = DataGridViewColumnSortMode.Automatic;
            checkBoxColumn.Visible = Visible;
            dgv.Columns.Add(checkBoxColumn);
        }

        /// <summary>
        /// The target width is the grid width minus the row header width, minus the widths of all
        /// other visible columns and the visible vertical scroll bar, minus 2. For example, a 600
        /// wide grid with 40 for row headers, other columns of 100 and 150 and a 17 wide scroll bar
        /// gives 600 - 307 - 2 = 291. Any exception is swallowed, and the grid keeps its previous
        /// widths.
        /// </summary>
        public static void AutoSizeDgvTextColumn(ref DataGridView dgv, int ColIndex)
        {
            try
            {
                // An index at or past the column count returns without change. A negative index
                // matches no column, so it also ends at the null check below.
                if (dgv.Columns.Count <= ColIndex)
                    return;
                int num = dgv.RowHeadersWidth;
                DataGridViewColumn dataGridViewColumn = null;
                foreach (DataGridViewColumn column in dgv.Columns)
                {
                    // The target column is left out of the sum even when it is hidden. Hidden
                    // columns other than the target add nothing.
                    if (column.Index != ColIndex)
                    {
                        if (column.Visible)
                            num += column.Width;
                    }
                    else
                        dataGridViewColumn = column;
                }
                // The scroll bar is looked up among the grid's child controls. SingleOrDefault
                // throws if more than one matches, and that exception ends in the empty catch.
                VScrollBar vscrollBar = dgv.Controls.OfType<VScrollBar>().SingleOrDefault<VScrollBar>();
                if (vscrollBar.Visible)
                    num += vscrollBar.Width;
                if (dataGridViewColumn == null)
                    return;
                // If the remainder falls below the column's MinimumWidth, the Width setter throws
                // ArgumentOutOfRangeException and the catch leaves the width as it was.
                dataGridViewColumn.Width = dgv.Width - num - 2;
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Kontrola a zamezeni vstupu znaku, ktery neni cislicí, nebo nezamezeni vstupu znaku, ktery ma pri
        /// editaci bunky uzivatel povoleny.V pripade "vyrazneho" preteceni pak vstup zamezi
        /// </summary>
        ///<param name="dgv"></param>
        /// <param name="RowEditIndex"></param>
        /// <param name="ColIndex"></param>
        /// <param name="MaxLength"></param>
        /// <param name="KeyCode"></param>
        /// <param name="SuppressKeyPress"></param>
        public static void DgvEditKeyPressInsertNumeralsOnly(System.Windows.Forms.DataGridView dgv, int RowEditIndex, int ColIndex, int MaxLength, Keys KeyCode, ref bool SuppressKeyPress)
        {
            // All four conditions must hold: a row is being edited, that row index is inside the
            // grid, the current cell is in edit mode, and it lies in ColIndex. Otherwise every key
            // passes unfiltered.
            if (RowEditIndex != -1 && dgv.Rows.Count > RowEditIndex && dgv.IsCurrentCellInEditMode && dgv.CurrentCell.ColumnIndex == ColIndex)
            {
                // The grid's editing control is used; it is null unless it is a TextBox, so only
                // text box columns are filtered.
                TextBox txt = dgv.EditingControl as TextBox;
                // The cast yields null for editing controls that are not TextBox, and those keys
                // pass. Backspace is let through before the switch.
                if (txt != null && KeyCode != Keys.Back)
                {
                    switch (KeyCode)
                    {
                        case Keys.Left:
                        case Keys.Right:
                        case Keys.Delete:
                            break;
                        case Keys.D0:
                        case Keys.D1:
                        case Keys.D2:
                        case Keys.D3:
                        case Keys.D4:
                        case Keys.D5:
                        case Keys.D6:
                        case Keys.D7:
                        case Keys.D8:
                        case Keys.D9:
                        case Keys.NumPad0:
                        case Keys.NumPad1:
                        case Keys.NumPad2:
                        case Keys.NumPad3:
                        case Keys.NumPad4:
                        case Keys.NumPad5:
                        case Keys.NumPad6:
                        case Keys.NumPad7:
                        case Keys.NumPad8:
                        case Keys.NumPad9:
                            // The selected text is subtracted because a typed digit replaces it.
                            // With MaxLength 4 and text "1234", nothing selected gives 4 >= 4, so
                            // the digit is suppressed. With "23" selected it gives 4 - 2 = 2, so
                            // the digit is allowed.
                            if (txt.Text.Length - txt.SelectedText.Length >= MaxLength)
                            {
                                SuppressKeyPress = true;
                                break;
                            }
                            break;
                        // Every key not listed is suppressed, including letters, Tab, Enter, Home
                        // and End.
                        default:
                            SuppressKeyPress = true;
                            break;
                    }
                }
            }
        }


        /// <summary>
        /// Kontrola vstupu a zamezeni vstupu znaku, ktery neni cislicí, po startu pres OnKeyPress. Navic
        /// pak umooznuje, aby si uzivatel, v pripade, kdyz neni jiz text editacniho policka maximalni
        /// efektivni delky, smazal znaky vedene zleva i pres prave zobrazene. Vstup presahujici maximalni
        /// efektivni delku pak zamezi.
        /// </summary>
        /// <param name="TxtBox"></param>
        /// <param name="MaxLength"></param>
        /// <param name="KeyCode"></param>
        /// <param name="SuppressKeyPress"></param>
        public static void TextBoxKeyPressInsertNumeralsOnly(TextBox TxtBox, int MaxLength, Keys KeyCode, ref bool SuppressKeyPress)
        {
            // Unlike the grid variant, this one checks no edit state, and it lists Backspace among
            // the navigation keys that always pass.
            switch (KeyCode)
            {
                case Keys.Back:
                case Keys.Left:
                case Keys.Right:
                case Keys.Delete:
                    break;
                case Keys.D0:
                case Keys.D1:
                case Keys.D2:
                case Keys.D3:
                case Keys.D4:
                case Keys.D5:
                case Keys.D6:
                case Keys.D7:
                case Keys.D8:
                case Keys.D9:
                case Keys.NumPad0:
                case Keys.NumPad1:
                case Keys.NumPad2:
                case Keys.NumPad3:
                case Keys.NumPad4:
                case Keys.NumPad5:
                case Keys.NumPad6:
                case Keys.NumPad7:
                case Keys.NumPad8:
                case Keys.NumPad9:
                    // A digit passes only while the length after replacing the selection stays
                    // under MaxLength. With MaxLength 3, text "12" gives 2 < 3, so it passes,
                    // while "123" gives 3 and is suppressed.
                    if (TxtBox.Text.Length - TxtBox.SelectedText.Length < MaxLength)
                        break;
                    SuppressKeyPress = true;
                    break;
                // Any key not listed above, such as letters, punctuation, Home or End, is
                // suppressed.
                default:
                    SuppressKeyPress = true;
                    break;
            }
        }
    }
}
