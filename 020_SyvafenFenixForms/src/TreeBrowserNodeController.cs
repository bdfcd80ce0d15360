using System;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Controller of the tree browser node.
    /// </summary>
    public abstract class TreeBrowserNodeController {

        /// <summary>
        /// Indicates whether the node has the content.
        /// </summary>
        public abstract bool HasContent { get; }

        /// <summary>
        /// Controller of the <see cref="IContentViewController">controller</see> node's content 
        /// (null if not content designed).
        /// </summary>
        public abstract IContentController ContentController { get; }

        /// <summary>
        /// indicates whether the node has subitems
        /// </summary>
        public abstract bool HasSubItems { get; }

        /// <summary>
        /// Creates collection of the <see cref="TreeBrowserNodeController">subitems</see>.
        /// </summary>
        /// <returns>a collection of the <see cref="TreeBrowserNodeController">subitems</see></returns>
        public abstract TreeBrowserNodeControllerCollection CreateSubItems();

        /// <summary>
        /// Clears subtitems.
        /// </summary>
        public abstract void ClearSubitems();

        /// <summary>
        /// Text shown in the tree view.
        /// </summary>
        public abstract string Text { get; }

        public abstract NamedIcon NamedIcon { get; }

        /// <summary>
        /// indicates that subitem were requested to refresh data for them
        /// </summary>
        public event EventHandler RefreshSubitemsRequired;

        /// <summary>
        /// Raising with no subscribers does nothing.
        /// </summary>
        protected void OnRefreshSubitemsRequired(EventArgs e) {
            if(RefreshSubitemsRequired != null) {
                RefreshSubitemsRequired(this, e);
            }
        }

        public abstract ContextMenuModel CreateContextMenu();

        /// <summary>
        /// The default only raises RefreshSubitemsRequired; subscribers decide how the subitems are
        /// reloaded.
        /// </summary>
        public virtual void RefreshSubitems() {
            OnRefreshSubitemsRequired(new EventArgs());
        }

        /// <summary>
        /// Replaces any refresh command already on the model. The built menu then gets a refresh
        /// item that calls this node's RefreshSubitems.
        /// </summary>
        public void AddRefreshThisNodeCommandToContextMenu(ContextMenuModel contextMenu) {
            if(contextMenu == null) {
                throw new ArgumentNullException("contextMenu");
            }
            contextMenu.RefreshCommand = new TreeBrowserNodeRefreshCommand(this);
        }

    }
}
