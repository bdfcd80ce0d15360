/*
 * Adapts a plain ICommand into a CommandWithTitle by storing it with a title and forwarding
 * Execute to it; a null command is rejected at construction.
 */
using System;
using Syvafen;

namespace Syvafen.Fenix.Forms {
    public class CommandExecutor : CommandWithTitle {

        private ICommand command;

        public override void Execute() {
            command.Execute();
        }

        public CommandExecutor(ICommand command, TextWithIcon title) : base(title) {
            if(command == null) {
                throw new ArgumentNullException("command");
            }
            this.command = command;

        }

    }
}
