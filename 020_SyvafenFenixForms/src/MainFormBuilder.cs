/*
 * Creates the application's main form as an MDI container, taking its icon and title from the
 * application model, with no menus added.
 */
namespace Syvafen.Fenix.Forms
{
    public class MainFormBuilder
    {
        public static MainForm CreateWithoutMenus(ApplicationModel model)
        {
            MainForm form = new MainForm();
            
            form.IsMdiContainer = true;
            form.Icon = model.Icon;
            form.Text = model.MainFormTitle;
            
            return form;
        }
    }
}
