using System.Collections.Generic;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Simple model of the <see cref="System.Windows.Forms.ContextMenuStrip">context menu</see> to define command items
    /// that will be included in the final context menu.
    /// </summary>
    public class ContextMenuModel {

        private ICommand refreshCommand;

        /// <summary>
        /// command that refreshes the content
        /// </summary>
        public ICommand RefreshCommand{ get { return refreshCommand; } set { refreshCommand = value; } }

        /// <summary>
        /// A null RefreshCommand means the built menu has neither a refresh item nor the separator
        /// above it.
        /// </summary>
        public bool HasRefreshCommand { get { return refreshCommand != null; } }

        /// <summary>
        /// Created once per model and never replaced, so actions are added to this instance.
        /// </summary>
        private MenuItemControllerCollection actions = new MenuItemControllerCollection();

        /// <summary>
        /// List of the commands to handle the current model object.
        /// </summary>
        public virtual MenuItemControllerCollection Actions { get { return actions; } }

    }
}
