using System.Drawing;
using System.Windows.Forms;
using Syvafen.Fenix.Forms;
using Xunit;

public class TreeBrowserTests
{
    private class Node : EmptyTreeBrowserNodeController
    {
        private readonly string text;
        public TreeBrowserNodeControllerCollection Children = new TreeBrowserNodeControllerCollection();
        public IContentController Content;
        public int Loads;

        public Node(string text, IContentController content = null) { this.text = text; Content = content; }
        public override string Text => text;
        public override bool HasSubItems => Children.Count > 0;
        public override bool HasContent => Content != null;
        public override IContentController ContentController => Content;
        public override NamedIcon NamedIcon => new NamedIcon(text, SystemIcons.Application);
        public override TreeBrowserNodeControllerCollection CreateSubItems() { Loads++; return Children; }
    }

    private class Content : IContentController
    {
        public bool CanRemove = true;
        public int CleanUps;
        public Control CreateContent() => new Label();
        public bool CanRemoveContent() => CanRemove;
        public void CleanUpAfterContentRemoved() => CleanUps++;
    }

    [Fact]
    public void TreeShowsSubitemsLoadsChildrenOnExpandAndShowsTheSelectedNodesContent()
    {
        Content usersContent = new Content();
        Node users = new Node("Uživatelé", usersContent);
        users.Children.Add(new Node("novak"));
        Node root = new Node("root");
        root.Children.Add(users);
        root.Children.Add(new Node("Aplikace", new Content()));

        using (TreeBrowserController controller = new TreeBrowserController(root))
        using (Form form = new Form())
        {
            TreeBrowserControl view = (TreeBrowserControl)controller.CreateContent();
            form.Controls.Add(view);
            form.Show();

            Assert.Equal(2, view.Tree.Nodes.Count);
            Assert.Same(view.Tree.Nodes[0], view.Tree.SelectedNode);
            Assert.Equal("Uživatelé", view.AddressText.Text);
            Assert.IsType<Label>(view.Content.Controls[0]);
            Assert.Equal(2, view.IconList.Images.Count);

            view.Tree.Nodes[0].Expand();
            Assert.Equal("novak", view.Tree.Nodes[0].Nodes[0].Text);
            Assert.Equal(1, users.Loads);

            usersContent.CanRemove = false;
            view.Tree.SelectedNode = view.Tree.Nodes[1];
            Assert.Same(view.Tree.Nodes[0], view.Tree.SelectedNode);

            usersContent.CanRemove = true;
            view.Tree.SelectedNode = view.Tree.Nodes[1];
            Assert.Equal(1, usersContent.CleanUps);
            Assert.Equal("Aplikace", view.AddressText.Text);
            Assert.Single(view.Content.Controls);
        }
    }

    [Fact]
    public void EmptyTreeLetsTheHostSwitchAway()
    {
        using (TreeBrowserController controller = new TreeBrowserController(new Node("root")))
        {
            controller.CreateContent();
            Assert.True(controller.CanRemoveContent());
            controller.CleanUpAfterContentRemoved();
        }
    }

    [Fact]
    public void RefreshCommandFromTheContextMenuReloadsTheNodesSubitems()
    {
        Node users = new Node("Uživatelé");
        users.Children.Add(new Node("novak"));
        Node root = new Node("root");
        root.Children.Add(users);

        using (TreeBrowserController controller = new TreeBrowserController(root))
        {
            TreeBrowserControl view = (TreeBrowserControl)controller.CreateContent();
            view.Tree.Nodes[0].Expand();
            users.Children.Add(new Node("svoboda"));

            ContextMenuModel menu = new ContextMenuModel();
            users.AddRefreshThisNodeCommandToContextMenu(menu);
            menu.RefreshCommand.Execute();

            Assert.Equal(2, view.Tree.Nodes[0].Nodes.Count);
            Assert.Equal(2, users.Loads);
        }
    }
}
