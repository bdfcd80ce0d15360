using System.Linq;
using System.Windows.Forms;
using Syvafen.Fenix.Forms;
using Syvafen.Fenix.Users.Controller;
using Syvafen.Fenix.Users.Forms;
using Xunit;

public class PermissionsTreeTests
{
    private class Root : EmptyTreeBrowserNodeController
    {
        private readonly TestPermissionsData data;
        public Root(TestPermissionsData data) { this.data = data; }
        public override bool HasSubItems => true;
        public override TreeBrowserNodeControllerCollection CreateSubItems() =>
            new TreeBrowserNodeControllerCollection { new PermissionsTreeUsersController(data) };
    }

    [Fact]
    public void TreeLeadsFromUsersThroughGrantedApplicationsToTheRoleGrid()
    {
        using (TreeBrowserController controller = new TreeBrowserController(new Root(new TestPermissionsData())))
        using (Form form = new Form())
        {
            TreeBrowserControl view = (TreeBrowserControl)controller.CreateContent();
            form.Controls.Add(view);
            form.Show();

            TreeNode users = view.Tree.Nodes[0];
            users.Expand();
            Assert.Equal(new[] { "novak - Jan Novák", "svoboda - Eva Svobodová" }, users.Nodes.Cast<TreeNode>().Select(n => n.Text));
            Assert.Equal(view.IconList.Images.IndexOfKey(UsersIconSet.AdministratorUser.Name), users.Nodes[0].ImageIndex);

            users.Nodes[0].Expand();
            users.Nodes[0].Nodes[0].Expand();
            TreeNode ucr = users.Nodes[0].Nodes[0].Nodes.Cast<TreeNode>().Single();
            Assert.Equal("Účetnictví", ucr.Text);
            ucr.Expand();
            Assert.Equal(new[] { "Role", "Majitelé", "Omezení dat" }, ucr.Nodes.Cast<TreeNode>().Select(n => n.Text));

            view.Tree.SelectedNode = ucr.Nodes[0];
            DataGridView grid = ((GridControl)view.Content.Controls[0]).Grid;
            Assert.Equal(new[] { "Název", "Popis" }, grid.Columns.Cast<DataGridViewColumn>().Select(c => c.HeaderText));
            Assert.Equal(new object[] { "Účetní", "Čtenář" }, grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value));
        }
    }

    [Fact]
    public void AssignmentMenuOffersTheAdministratorsEditCommandAndRefresh()
    {
        TestPermissionsData data = new TestPermissionsData();
        var user = data.FindAllUsers()[0];
        var application = data.FindAllApplications()[0];
        ContextMenuModel menu = new PermissionsTreeAssignedPermissionsController(user, application, data).CreateContextMenu();

        PermittableCommandMenuItemController edit = (PermittableCommandMenuItemController)menu.Actions.Single();
        Assert.Equal("Upravit přidělená oprávnění", edit.Title.Text);
        Assert.IsType<AdministratorRequiredPermissionChecker>(edit.PermittableCommand.PermissionChecker);
        Assert.True(menu.HasRefreshCommand);
    }
}
