/*
 * Command that shows a message box with the text, caption, buttons and icon fixed at construction.
 */
using System.Windows.Forms;
using Syvafen;

namespace Syvafen.Fenix.Forms {
    public class MessageBoxDialogCommand : ICommand {

        private string text = string.Empty;
        private string caption = string.Empty;
        private MessageBoxButtons buttons;
        private MessageBoxIcon icon;
        private DialogResult result;
        
        private DialogResult Result { get { return result; } }

        public void Execute() {
            // The pressed button is not returned; Execute only returns once the modal box is
            // closed.
            MessageBox.Show(text, caption, buttons, icon);
        }

        public MessageBoxDialogCommand(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) {
            this.text = text;
            this.caption = caption;
            this.buttons = buttons;
            this.icon = icon;
        }

    }
}
