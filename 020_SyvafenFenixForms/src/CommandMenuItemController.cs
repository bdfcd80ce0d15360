/*
 * Ties a menu item's title to an ICommand: each registered ToolStripMenuItem gets a Click handler
 * that runs the command, and a Tag pointing back at this controller. The title-only constructors
 * leave the command unset, and a click then throws an InvalidOperationException whose data carries
 * the title text.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Syvafen.Fenix.Internals;

namespace Syvafen.Fenix.Forms {
    public class CommandMenuItemController : MenuItemController {

        private ICommand command;

        public ICommand Command { 
            get { return command; }
            set {
                if(value == null) {
                    throw new ArgumentNullException("value");
                }
                command = value;
            }
        }

        /// <summary>
        /// Each call adds another Click handler, so registering the same item twice makes one click
        /// run the command twice.
        /// </summary>
        internal void RegisterMenuControl(ToolStripMenuItem control) {
            control.Click += new EventHandler(registeredMenu_Click);
            control.Tag = this;
        }        

        private void registeredMenu_Click(object sender, System.EventArgs e) {
            if(command == null) {
                InvalidOperationException exception = new InvalidOperationException("Command is null.");
                // The data key is the runtime type name plus ".Text", so a subclass reports its
                // own type name.
                ExceptionDataAdder.AddToData(exception, GetType().ToString()+".Text", Title.Text);
                throw exception;
            }
            command.Execute();
        }

        /// <summary>
        /// The same argument supplies the title and is the command run on click.
        /// </summary>
        public CommandMenuItemController(CommandWithTitle command) {
            if(command == null) {
                throw new ArgumentNullException("command");
            }
            setTitleValue(command.Title);
            this.command = command;
        }

        public CommandMenuItemController(TextWithIcon title, ICommand command) : this(title) {
            this.Command = command;
        }

        public CommandMenuItemController(TextWithIcon title)
            : base(title) {
        }

        public CommandMenuItemController(string text, Icon icon, ICommand command)
            : base(text, icon) {
            this.Command = command ;
        }

        public CommandMenuItemController(string text, ICommand command)
            : base(text) {
            this.Command = command;
        }

        public CommandMenuItemController(string text, Icon icon)
            : base(text, icon) {
        }

        public CommandMenuItemController(string text)
            : base(text) {
        }
    }
}
