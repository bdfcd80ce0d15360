/*
 * Turns a GridModel's column definitions into DataGridView text box columns, each bound by
 * property name and given header text, fill weight, and the same alignment for cells and header.
 * When the model defines no columns, it builds one column per public property of T by reflection,
 * using the property name as header and aligning strings left and every other type right.
 * CreateColumns returns the columns in definition order.
 */
using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    public class GridControllerColumnBuilder<T>
    {
        private GridModel<T> model;
        
        public DataGridViewColumn[] CreateColumns()
        {
            return createColumns(findColumnDefinitions());
        }
        
        /// <summary>
        /// The array has one slot per definition and keeps the definitions' order, which becomes
        /// the grid's column order.
        /// </summary>
        private DataGridViewColumn[] createColumns(GridModelColumnCollection columnDefinitions)
        {
            DataGridViewColumn[] dataGridColumns = new DataGridViewColumn[columnDefinitions.Count];

            for (int n = 0; n < columnDefinitions.Count; n++)
            {
                dataGridColumns[n] = createColumnFromModel(columnDefinitions[n]);
            }

            return dataGridColumns;
        }
        
        private static DataGridViewTextBoxColumn createColumnFromModel(GridModelColumn columnModel)
        {
            DataGridViewTextBoxColumn column = new DataGridViewTextBoxColumn();
            
            // The property name is used both as the data-binding path and as the column's Name.
            column.DataPropertyName = columnModel.PropertyName;
            column.HeaderText = columnModel.HeaderText;
            column.Name = columnModel.PropertyName;
            column.Resizable = DataGridViewTriState.True;
            column.FillWeight = columnModel.FillWeight;
            
            column.DefaultCellStyle.Alignment = translateAlignment(columnModel.Alignment);
            // The header copies the cell alignment so titles line up with the values under them.
            column.HeaderCell.Style.Alignment = column.DefaultCellStyle.Alignment;

            return column;
        }

        /// <summary>
        /// The three model alignments map to the vertically centred variants; any other value gives
        /// NotSet, which leaves the grid's default alignment in place.
        /// </summary>
        private static DataGridViewContentAlignment translateAlignment(GridModelContentAlignment modelAlignment)
        {
            switch (modelAlignment)
            {
                case GridModelContentAlignment.Left: return DataGridViewContentAlignment.MiddleLeft;
                case GridModelContentAlignment.Center: return DataGridViewContentAlignment.MiddleCenter;
                case GridModelContentAlignment.Right: return DataGridViewContentAlignment.MiddleRight;
                default: return DataGridViewContentAlignment.NotSet;
            }
        }
        
        /// <summary>
        /// A null column list and an empty one both fall back to columns built by reflection.
        /// </summary>
        private GridModelColumnCollection findColumnDefinitions()
        {
            if (model.Columns == null || model.Columns.Count == 0)
            {
                return buildDefaultColumns();
            }
            
            return model.Columns;
        }
        
        private GridModelColumnCollection buildDefaultColumns()
        {
            GridModelColumnCollection modelColumns = new GridModelColumnCollection();
            
            // Type.GetProperties with no arguments returns the public properties; default columns
            // keep the default fill weight of 100.
            System.Reflection.PropertyInfo[] members = typeof(T).GetProperties();
            
            for (int n = 0; n < members.Length; n++)
            {
                GridModelColumn column = new GridModelColumn();
                column.PropertyName = members[n].Name;
                column.HeaderText = members[n].Name;
                column.Alignment = chooseDefaultColumnAlignment(members[n]);
                
                modelColumns.Add(column);
            }
            
            return modelColumns;
        }
        
        /// <summary>
        /// Only a property of exactly type String aligns left; every other type, including nullable
        /// types, aligns right. Example: a string Name property is Left and an int Id property is
        /// Right.
        /// </summary>
        private GridModelContentAlignment chooseDefaultColumnAlignment(System.Reflection.PropertyInfo memberInfo)
        {
            GridModelContentAlignment alignment = GridModelContentAlignment.Right;
            
            if (memberInfo.PropertyType.Equals(typeof(String)))
            {
                alignment = GridModelContentAlignment.Left;
            }
            
            return alignment;
        }

        public GridControllerColumnBuilder(GridModel<T> model)
        {
            this.model = model;
        }
    }
}
