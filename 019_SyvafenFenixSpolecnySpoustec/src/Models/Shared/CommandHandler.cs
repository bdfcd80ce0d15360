using System;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    /// <summary>
    /// A RelayCommand for a parameterless action that can or cannot run.
    /// </summary>
    public class CommandHandler : RelayCommand
    {
        public CommandHandler(Action action, bool canExecute)
            : base(_ => action(), () => canExecute)
        {
        }
    }
}
