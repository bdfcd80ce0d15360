/*
 * Serves as the shared base for permission-tree nodes below the root, keeping the PermissionsData
 * that is passed down the tree, a display text and an icon. Each constructor chains into the
 * narrower one, so data is validated first, then text, then icon. Subclasses can set the text and
 * icon later through the protected setters, so either may stay null.
 */
namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;

    [System.CLSCompliant(false)]
    public abstract class PermissionsTreeNodeController : EmptyTreeBrowserNodeController
    {
        private PermissionsData data;
        private string text;
        private NamedIcon namedIcon;

        protected PermissionsData Data
        {
            get
            {
                return this.data;
            }
        }

        public override string Text
        {
            get
            {
                return this.text;
            }
        }

        protected void SetText(string value)
        {
            this.text = value;
        }

        [System.CLSCompliant(false)]
        public override NamedIcon NamedIcon
        {
            get
            {
                return this.namedIcon;
            }
        }

        [System.CLSCompliant(false)]
        protected void SetNamedIcon(NamedIcon namedIcon)
        {
            this.namedIcon = namedIcon;
        }

        /// <summary>
        /// Always true, so the tree shows an expander even if CreateSubItems later returns an empty
        /// collection.
        /// </summary>
        public override bool HasSubItems
        {
            get
            {
                return true;
            }
        }

        /// <summary>
        /// By default the context menu is empty, and subclasses override this to add actions.
        /// </summary>
        public override ContextMenuModel CreateContextMenu()
        {
            return new ContextMenuModel();
        }

        [System.CLSCompliant(false)]
        protected PermissionsTreeNodeController(PermissionsData data, string text, NamedIcon namedIcon)
            : this(data, text)
        {
            // The cast forces a plain reference comparison, which bypasses any == operator that
            // NamedIcon might overload.
            if ((object)namedIcon == null)
            {
                throw new System.ArgumentNullException("namedIcon");
            }

            SetNamedIcon(namedIcon);
        }

        protected PermissionsTreeNodeController(PermissionsData data, string text)
            : this(data)
        {
            if (text == null)
            {
                throw new System.ArgumentNullException("text");
            }

            this.text = text;
        }

        /// <summary>
        /// Every node needs a data source; the other constructors reach this check before they
        /// validate their own arguments.
        /// </summary>
        protected PermissionsTreeNodeController(PermissionsData data)
        {
            if (data == null)
            {
                throw new System.ArgumentNullException("data");
            }

            this.data = data;
        }
    }
}
