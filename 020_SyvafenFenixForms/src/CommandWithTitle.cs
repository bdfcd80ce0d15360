/*
 * Base command that carries a TextWithIcon title the setter keeps non-null; its own Execute throws
 * NotImplementedException, so subclasses must override it.
 */
using System;
using Syvafen;

namespace Syvafen.Fenix.Forms {
    public class CommandWithTitle : ICommand {

        private TextWithIcon title;

        public TextWithIcon Title {
            get {
                return title;
            }
            set {
                if (value == null) {
                    throw new ArgumentNullException("value");
                }
                title = value;
            }
        }

        public virtual void Execute() {
            throw new NotImplementedException();
        }

        public CommandWithTitle(TextWithIcon title) {
            Title = title;
        }

        /// <summary>
        /// Leaves the title null, since only the Title setter rejects null.
        /// </summary>
        public CommandWithTitle() { }

    }
}
