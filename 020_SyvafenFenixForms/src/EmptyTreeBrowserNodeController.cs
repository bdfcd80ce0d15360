/*
 * Describes a tree node with nothing behind it: it has no content and no sub-items, its text is
 * empty, it uses the shared empty icon and it has no context menu.
 */
using System;

namespace Syvafen.Fenix.Forms
{
    public class EmptyTreeBrowserNodeController : TreeBrowserNodeController
    {
        public override bool HasContent
        {
            get
            {
                return false;
            }
        }
        
        public override IContentController ContentController
        {
            get
            {
                return null;
            }
        }
        
        public override Boolean HasSubItems
        {
            get
            {
                return false;
            }
        }
        
        /// <summary>
        /// Returns null, not an empty collection; HasSubItems being false is the signal that there
        /// is nothing to create.
        /// </summary>
        public override TreeBrowserNodeControllerCollection CreateSubItems()
        {
            return null;
        }
        
        public override void ClearSubitems()
        {
        }
        
        public override string Text
        {
            get
            {
                return String.Empty;
            }
        }
        
        public override NamedIcon NamedIcon
        {
            get
            {
                // Returns the shared NamedIcon.Empty instance, whose IsEmpty is true, instead of
                // null, so callers always get an icon object.
                return NamedIcon.Empty;
            }
        }
        
        public override ContextMenuModel CreateContextMenu()
        {
            return null;
        }
    }
}
