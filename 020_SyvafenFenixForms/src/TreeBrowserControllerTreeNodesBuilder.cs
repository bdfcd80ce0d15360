using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Fills a tree node collection with the subitems of one node controller, and fills it again
    /// whenever that controller asks for its subitems to be refreshed.
    /// </summary>
    public class TreeBrowserControllerTreeNodesBuilder
    {
        private TreeNodeCollection nodes;
        private TreeBrowserNodeController controller;
        private ImageListMapper iconMapper;

        public void RefreshSubitems()
        {
            nodes.Clear();
            controller.ClearSubitems();
            TreeBrowserNodeControllerCollection subitems = controller.CreateSubItems();
            if (subitems == null)
            {
                return;
            }
            foreach (TreeBrowserNodeController subitem in subitems)
            {
                nodes.Add(createNode(subitem));
            }
        }

        private TreeNode createNode(TreeBrowserNodeController subitem)
        {
            TreeNode node = new TreeNode(subitem.Text);
            NamedIcon icon = subitem.NamedIcon;
            if (icon != null)
            {
                iconMapper.Store(icon);
                node.ImageIndex = iconMapper.IndexOfName(icon.Name);
                node.SelectedImageIndex = node.ImageIndex;
            }
            node.Tag = new TreeBrowserControllerTreeNodeWorker(node, subitem, iconMapper);
            return node;
        }

        private void controller_RefreshSubitemsRequired(object sender, EventArgs e)
        {
            RefreshSubitems();
        }

        public TreeBrowserControllerTreeNodesBuilder(TreeNodeCollection nodes, TreeBrowserNodeController controller, ImageListMapper iconMapper)
        {
            if (nodes == null)
            {
                throw new ArgumentNullException("nodes");
            }
            if (controller == null)
            {
                throw new ArgumentNullException("controller");
            }
            this.nodes = nodes;
            this.controller = controller;
            this.iconMapper = iconMapper;
            controller.RefreshSubitemsRequired += controller_RefreshSubitemsRequired;
        }
    }
}
