/*
 * Pairs a required non-empty text with an optional icon, both fixed at construction; HasIcon tells
 * whether an icon was supplied.
 */
using System;
using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    public class TextWithIcon
    {
        private string text = string.Empty;
        private Icon icon;
        
        public virtual string Text
        {
            get
            {
                return text;
            }
        }
        
        public virtual Boolean HasIcon
        {
            get
            {
                return icon != null;
            }
        }
        
        public virtual Icon Icon
        {
            get
            {
                return icon;
            }
        }
        
        /// <summary>
        /// The text check runs first; a null icon is allowed and just makes HasIcon false.
        /// </summary>
        public TextWithIcon(string text, Icon icon) : this(text)
        {
            this.icon = icon;
        }
        
        public TextWithIcon(string text)
        {
            // Empty text is rejected with ArgumentNullException, the same as null.
            if (String.IsNullOrEmpty(text))
            {
                throw new ArgumentNullException("text");
            }
            
            this.text = text;
        }
    }
}
