/*
 * Shows the controller's newly created content in a modal dialog through the application's forms
 * controller, then saves on OK and cancels on any other result.
 */
using System.Windows.Forms;
using Syvafen;

namespace Syvafen.Fenix.Forms
{
    public class ShowEditDialogCommand : CommandWithTitle
    {
        private IEditableContentController controller;

        public override void Execute()
        {
            if (ApplicationFormsController.Instance.ShowAsDialogWindow(controller.CreateContent(), Title) == DialogResult.OK)
            {
                controller.Save();
            }
            else
            {
                // Any result other than OK, including closing the window, leads here.
                controller.Cancel();
            }
        }

        public ShowEditDialogCommand(IEditableContentController controller, TextWithIcon title) : base(title)
        {
            this.controller = controller;
        }
    }
}
