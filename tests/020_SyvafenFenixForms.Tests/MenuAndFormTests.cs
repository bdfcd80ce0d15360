using System.Drawing;
using System.Windows.Forms;
using Syvafen.Fenix.Forms;
using Xunit;

public class MenuAndFormTests
{
    private class Command : ICommand
    {
        public int Runs;
        public void Execute() => Runs++;
    }

    private class Checker : IPermissionChecker
    {
        public bool Permitted;
        public bool IsPermitted() => Permitted;
        public string PermissionName => "Správa uživatelů";
    }

    [Fact]
    public void ContextMenuHasActionsASeparatorAndRefreshAndMarksProhibitedCommands()
    {
        Command edit = new Command(), prohibited = new Command(), refresh = new Command();
        Checker checker = new Checker();
        PermittableCommandWithTitle permittable = new PermittableCommandWithTitle(checker, edit, new TextWithIcon("Upravit"));
        permittable.WhenProhibitedAlternative = prohibited;
        ContextMenuModel model = new ContextMenuModel { RefreshCommand = refresh };
        model.Actions.Add(new PermittableCommandMenuItemController(permittable));
        model.Actions.Add(new SubMenuMenuItemController("Další", new MenuItemControllerCollection { new CommandMenuItemController("Kopírovat", new Command()) }));

        ContextMenuStrip menu = ContextMenuBuilder.Build(model);

        Assert.Equal(4, menu.Items.Count);
        Assert.IsType<ToolStripSeparator>(menu.Items[2]);
        Assert.Equal("Aktualizovat", menu.Items[3].Text);
        Assert.Equal(Color.Gray, menu.Items[0].ForeColor);
        Assert.True(menu.Items[0].Font.Italic);
        Assert.Equal("Kopírovat", ((ToolStripMenuItem)menu.Items[1]).DropDownItems[0].Text);

        menu.Items[0].PerformClick();
        checker.Permitted = true;
        menu.Items[0].PerformClick();
        menu.Items[3].PerformClick();
        Assert.Equal(1, prohibited.Runs);
        Assert.Equal(1, edit.Runs);
        Assert.Equal(1, refresh.Runs);
        Assert.Equal("Je vyžadováno oprávnění \"Správa uživatelů\".", new ProhibitedFeatureDialog(checker).BuildText());
    }

    private class Editor : IEditableContentController
    {
        public string Result = "";
        public Control CreateContent()
        {
            Panel content = new Panel { Size = new Size(300, 200) };
            content.VisibleChanged += (s, e) => { if (content.Visible) content.BeginInvoke((MethodInvoker)(() => content.FindForm().Close())); };
            return content;
        }
        public bool CanRemoveContent() => true;
        public void CleanUpAfterContentRemoved() { }
        public void Save() => Result = "saved";
        public void Cancel() => Result = "cancelled";
    }

    [Fact]
    public void EditDialogClosedWithoutOkCancelsTheEdit()
    {
        Editor editor = new Editor();
        new ShowEditDialogCommand(editor, new TextWithIcon("Úprava")).Execute();
        Assert.Equal("cancelled", editor.Result);
    }

    [Fact]
    public void MainFormIsAnMdiContainerWithTheApplicationsTitleAndIcon()
    {
        using (MainForm form = MainFormBuilder.CreateWithoutMenus(new ApplicationModel { Icon = SystemIcons.Application, MainFormTitle = "Účetnictví" }))
        {
            Assert.True(form.IsMdiContainer);
            Assert.Equal("Účetnictví", form.Text);
        }
    }
}
