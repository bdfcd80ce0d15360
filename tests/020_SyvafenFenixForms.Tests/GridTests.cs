using System.Collections.ObjectModel;
using System.Windows.Forms;
using Syvafen.Fenix.Forms;
using Xunit;

public class GridTests
{
    public class Role
    {
        public string Name { get; set; }
        public int Level { get; set; }
    }

    private class Detail : IDetailContentController<Role>
    {
        public Role Shown;
        public Control CreateContent() => new Panel();
        public bool CanRemoveContent() => true;
        public void CleanUpAfterContentRemoved() { }
        public void ChangeDataInContentFor(Role master) => Shown = master;
    }

    private static Collection<Role> roles() =>
        new Collection<Role> { new Role { Name = "Admin", Level = 1 }, new Role { Name = "Účetní", Level = 2 } };

    [Fact]
    public void GridShowsModelColumnsOrPropertiesAndReportsTheCurrentItem()
    {
        GridModel<Role> model = new GridModel<Role>();
        model.Columns.Add(new GridModelColumn("Name", "Název"));
        SimpleGridController<Role> withModel = new SimpleGridController<Role>(roles(), model);
        DataGridView grid = ((GridControl)withModel.CreateContent()).Grid;
        Assert.Equal(new[] { "Název" }, new[] { grid.Columns[0].HeaderText });
        Assert.Equal(2, grid.Rows.Count);
        Assert.Equal("Účetní", grid[0, 1].Value);

        SimpleGridController<Role> byProperties = new SimpleGridController<Role>(roles());
        GridControl view = (GridControl)byProperties.CreateContent();
        Assert.Equal(2, view.Grid.Columns.Count);
        Assert.Equal(DataGridViewContentAlignment.MiddleRight, view.Grid.Columns["Level"].DefaultCellStyle.Alignment);
        Assert.Equal("Admin", byProperties.CurrentValue.Name);

        Role current = null;
        byProperties.CurrentItemChanged += (s, e) => current = e.CurrentItem;
        byProperties.CurrentRow = 1;
        Assert.Equal("Účetní", current.Name);
    }

    [Fact]
    public void MasterDetailPassesTheMastersCurrentItemToTheDetail()
    {
        SimpleGridController<Role> master = new SimpleGridController<Role>(roles());
        Detail detail = new Detail();
        MasterDetailController<Role> controller = new MasterDetailController<Role> { Detail = detail, Master = master };
        MasterDetailControl content = (MasterDetailControl)controller.CreateContent();

        Assert.IsType<GridControl>(content.MasterPanel.Controls[0]);
        master.CurrentRow = 1;
        Assert.Equal("Účetní", detail.Shown.Name);
    }
}
