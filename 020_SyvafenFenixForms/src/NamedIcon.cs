/*
 * Pairs an icon with a non-empty name, and the constructor and both setters reject a null icon or
 * a null or empty name. A shared Empty instance stands for "no icon": it carries the system
 * Windows logo icon under a fixed name. It is the only instance whose IsEmpty is true, because the
 * constructor that sets that flag is private.
 */
using System;
using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    public class NamedIcon
    {
        #region props
        
        private string name = String.Empty;
        private Icon icon;
        private bool isEmpty;
        private static NamedIcon empty;
        
        public Icon Icon
        {
            get
            {
                return icon;
            }
            set
            {
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }
                icon = value;
            }
        }

        public string Name
        {
            get
            {
                return name;
            }
            set
            {
                // An empty string is rejected with ArgumentNullException as well, not only null.
                if (String.IsNullOrEmpty(value))
                {
                    throw new ArgumentNullException("value");
                }

                name = value;
            }
        }
        
        public bool IsEmpty
        {
            get
            {
                return isEmpty;
            }
        }
        
        #endregion
        
        public static NamedIcon Empty
        {
            get
            {
                // Created on first access and returned as the same instance afterwards.
                if (empty == null)
                {
                    empty = new NamedIcon("prázdné", SystemIcons.WinLogo, true);
                }
                
                return empty;
            }
        }

        private NamedIcon(string name, Icon icon, bool isEmpty) : this(name, icon)
        {
            this.isEmpty = isEmpty;
        }
        
        #region NamedIcon
        
        /// <summary>
        /// These checks repeat the setters' checks, but they report the failing argument by its own
        /// parameter name instead of "value".
        /// </summary>
        public NamedIcon(string name, Icon icon)
        {
            if (String.IsNullOrEmpty(name))
            {
                throw new ArgumentNullException("name");
            }
            if (icon == null)
            {
                throw new ArgumentNullException("icon");
            }

            Name = name;
            Icon = icon;
        }

        #endregion
    }
}
