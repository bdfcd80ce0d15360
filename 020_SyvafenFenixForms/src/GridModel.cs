/*
 * Holds the column definitions for a grid of T; an empty collection makes the column builder
 * derive columns from T's properties.
 */
using System;

namespace Syvafen.Fenix.Forms
{
    public class GridModel<T>
    {
        private GridModelColumnCollection columns = new GridModelColumnCollection();

        public virtual GridModelColumnCollection Columns
        {
            get
            {
                return columns;
            }
            set
            {
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }
                
                columns = value;
            }
        }
        
        /// <summary>
        /// Unlike the setter, this constructor accepts null, which the column builder treats the
        /// same as an empty list.
        /// </summary>
        public GridModel(GridModelColumnCollection columns)
        {
            this.columns = columns;
        }
        
        public GridModel()
        {
            columns = new GridModelColumnCollection();
        }
    }
}
