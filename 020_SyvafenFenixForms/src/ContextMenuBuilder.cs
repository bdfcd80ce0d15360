using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Buider of the <see cref="ContextMenuStrip">context menu</see>.
    /// </summary>
    public class ContextMenuBuilder {

        /// <summary>
        /// Context menu is built according the specified model.
        /// </summary>
        /// <param name="model">
        /// <para>Model stores model objects of the context menu.</para>
        /// 
        /// If the model's <see cref="ContextMenuModel.RefreshCommand">RefreshCommand</see> property has 
        /// not specified the refresh command, then the corrensponding command menu item will 
        /// not be included in the result context menu.
        /// </param>
        /// <returns>Returns the built context menu.</returns>
        public static ContextMenuStrip Build(ContextMenuModel model) {
            if (model == null) {
                throw new ArgumentNullException("model");
            }
            // Order is fixed: action items, then a separator, then the refresh item at the bottom.
            ContextMenuStrip result = new ContextMenuStrip();
            addActions(model, result);
            addActionsToRefreshSeparatorIfNeeded(model, result);
            addRefresh(model, result);

            return result;
        }

        private static void addActions(ContextMenuModel model, ContextMenuStrip result) {
            foreach (MenuItemController menuItemController in model.Actions) {
                MenuItemBuilder builder = MenuBuilder.CreateMenuItemBuilder(menuItemController);
                result.Items.Add(builder.Build());
            }
        }

        private static void addActionsToRefreshSeparatorIfNeeded(ContextMenuModel model, ContextMenuStrip result) {
            if (needsActionToRefreshSeparator(model)) {
                result.Items.Add(new ToolStripSeparator());
            }
        }

        /// <summary>
        /// The separator appears only when both actions and a refresh item exist, so an empty or
        /// refresh-only menu gets no stray separator. For example, three actions plus refresh give
        /// five items.
        /// </summary>
        private static bool needsActionToRefreshSeparator(ContextMenuModel model) {
            return model.HasRefreshCommand && model.Actions.Count > 0;
        }

        private static void addRefresh(ContextMenuModel model, ContextMenuStrip result) {
            if (model.HasRefreshCommand) {
                // The refresh item always has this text and the refresh icon; only its command
                // comes from the model.
                MenuItemBuilder builder = MenuBuilder.CreateMenuItemBuilder(new CommandMenuItemController("Aktualizovat", FormsIconSet.RefreshIcon, model.RefreshCommand));
                result.Items.Add(builder.Build());
            }
        }

        /// <summary>
        /// Only static members are used, so no instance is ever created.
        /// </summary>
        private ContextMenuBuilder() { }

    }

}
