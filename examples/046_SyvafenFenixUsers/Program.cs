using System;
using System.Windows.Forms;
using Syvafen.Fenix.Forms;
using Syvafen.Fenix.SpolecneKlient.Data;
using Syvafen.Fenix.Users.Controller;
using Syvafen.Fenix.Users.Forms;

/// <summary>
/// The host's part: sign in through the shared client (login dialog, or quietly with
/// "-px &lt;session file&gt;" from the launcher), then show the permissions tree in the MDI main window.
/// </summary>
static class Program
{
    [STAThread]
    static void Main()
    {
        Application.EnableVisualStyles();
        Connector.Connect();
        if (!Connector.IsConnected)
        {
            return;
        }

        TextWithIcon title = new TextWithIcon("Oprávnění uživatelů", UsersIconSet.Permissions.Icon);
        MainForm main = MainFormBuilder.CreateWithoutMenus(new ApplicationModel { Icon = title.Icon, MainFormTitle = title.Text });
        TreeBrowserController browser = new TreeBrowserController(new PermissionsTreeRootController());
        FormContentContainer window = new FormContentContainer(new Form { MdiParent = main });
        window.ChangeTitle(title);
        window.ArrangeContent(browser.CreateContent());
        main.Shown += (sender, e) => window.Show();
        Application.Run(main);
    }
}
