using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// The tree browser's view: the node address on top, the tree on the left and the selected
    /// node's content on the right.
    /// </summary>
    public class TreeBrowserControl : UserControl
    {
        private TreeView tree;
        private ImageList iconList;
        private Panel content;
        private TextBox addressText;

        public TreeView Tree { get { return tree; } }

        public ImageList IconList { get { return iconList; } }

        public Panel Content { get { return content; } }

        public TextBox AddressText { get { return addressText; } }

        public TreeBrowserControl()
        {
            iconList = new ImageList();
            tree = new TreeView();
            tree.Dock = DockStyle.Fill;
            tree.HideSelection = false;
            content = new Panel();
            content.Dock = DockStyle.Fill;
            addressText = new TextBox();
            addressText.Dock = DockStyle.Top;
            addressText.ReadOnly = true;

            SplitContainer splitter = new SplitContainer();
            splitter.Dock = DockStyle.Fill;
            splitter.Panel1.Controls.Add(tree);
            splitter.Panel2.Controls.Add(content);

            Controls.Add(splitter);
            Controls.Add(addressText);
            Size = new System.Drawing.Size(640, 400);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                iconList.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
