using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Held in TreeNode.Tag: works one tree node for its node controller. Subitems are loaded when
    /// the node is first expanded; until then a placeholder child shows that it can expand.
    /// </summary>
    public class TreeBrowserControllerTreeNodeWorker
    {
        private TreeNode node;
        private TreeBrowserNodeController controller;
        private TreeBrowserControllerTreeNodesBuilder subitemsBuilder;
        private ImageListMapper iconMapper;

        public Control CreateContent()
        {
            if (!controller.HasContent)
            {
                return null;
            }
            return controller.ContentController.CreateContent();
        }

        public ContextMenuModel CreateContextMenu()
        {
            return controller.CreateContextMenu();
        }

        public void ExpandSubitems()
        {
            if (subitemsBuilder == null)
            {
                subitemsBuilder = new TreeBrowserControllerTreeNodesBuilder(node.Nodes, controller, iconMapper);
                subitemsBuilder.RefreshSubitems();
            }
        }

        public bool CanRemoveContent()
        {
            return !controller.HasContent || controller.ContentController.CanRemoveContent();
        }

        public void CleanUpAfterNodeContentRemoved()
        {
            if (controller.HasContent)
            {
                controller.ContentController.CleanUpAfterContentRemoved();
            }
        }

        public TreeBrowserControllerTreeNodeWorker(TreeNode node, TreeBrowserNodeController controller, ImageListMapper iconMapper)
        {
            this.node = node;
            this.controller = controller;
            this.iconMapper = iconMapper;
            if (controller.HasSubItems)
            {
                node.Nodes.Add(new TreeNode());
            }
        }
    }
}
