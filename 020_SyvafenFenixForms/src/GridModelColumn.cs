/*
 * Describes one grid column: the property of the row object it binds to, its header text, a
 * relative fill weight and its alignment.
 */
using System;

namespace Syvafen.Fenix.Forms
{
    public class GridModelColumn
    {
        private string propertyName = String.Empty;
        
        /// <summary>
        /// Fill weights are relative: under fill sizing, a column with weight 200 next to one with
        /// 100 gets twice the width.
        /// </summary>
        public const float DefaultFillWeight = 100;
        
        private string headerText = String.Empty;
        
        private float fillWeight = DefaultFillWeight;
        
        /// <summary>
        /// If never set, this holds the enum's zero value, which the column builder translates like
        /// any other value.
        /// </summary>
        private GridModelContentAlignment alignment;
        
        public string PropertyName { get { return propertyName; } set { propertyName = value; } }
        
        public string HeaderText { get { return headerText; } set { headerText = value; } }
        
        public float FillWeight { get { return fillWeight; } set { fillWeight = value; } }
        
        public GridModelContentAlignment Alignment { get { return alignment; } set { alignment = value; } }
        
        public GridModelColumn(string propertyName, string headerText)
        {
            PropertyName = propertyName;
            HeaderText = headerText;
        }
        
        public GridModelColumn()
        {
        }
    }
}
