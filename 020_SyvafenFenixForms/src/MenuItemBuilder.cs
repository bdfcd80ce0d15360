/*
 * Builds a ToolStripMenuItem from a menu item controller. The title text becomes the item text,
 * the controller is stored in Tag, and a title icon, when present, is shown as a 16 by 16 bitmap.
 * The constructor rejects a null controller or one without a title.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    public class MenuItemBuilder
    {
        private MenuItemController controller;
        
        public MenuItemController Controller
        {
            get
            {
                return controller;
            }
        }
        
        public virtual ToolStripMenuItem Build()
        {
            ToolStripMenuItem item = new ToolStripMenuItem();

            item.Tag = controller;
            item.Text = controller.Title.Text;

            if (controller.Title.HasIcon)
            {
                item.ImageScaling = ToolStripItemImageScaling.SizeToFit;
                // The Icon(Icon, width, height) constructor picks the source image closest to 16
                // by 16 before it is converted to a bitmap; SizeToFit then scales that bitmap to
                // the menu's image size.
                Icon iconToUse = new Icon(controller.Title.Icon, 16, 16);
                item.Image = iconToUse.ToBitmap();
            }

            return item;
        }
        
        public MenuItemBuilder(MenuItemController controller)
        {
            if (controller == null)
            {
                throw new ArgumentNullException("controller");
            }
            
            if (controller.Title == null)
            {
                throw new ArgumentException("Property \"Title\" of \"controller\" argument must not be null.");
            }
            
            this.controller = controller;
        }
    }
}
