using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Shows contents in the application's windows.
    /// </summary>
    public class ApplicationFormsController
    {
        private static readonly ApplicationFormsController instance = new ApplicationFormsController();

        public static ApplicationFormsController Instance { get { return instance; } }

        /// <summary>
        /// Shows the content in a modal FormDialog with the given title.
        /// </summary>
        public DialogResult ShowAsDialogWindow(Control content, TextWithIcon title)
        {
            using (FormDialogContentContainer container = new FormDialogContentContainer())
            {
                container.ChangeTitle(title);
                container.ArrangeContent(content);
                return container.ShowDialog();
            }
        }

        private ApplicationFormsController()
        {
        }
    }
}
