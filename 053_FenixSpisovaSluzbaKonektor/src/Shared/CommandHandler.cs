/*
 * Provides two ICommand implementations for binding actions to WPF controls. CommandHandler has a
 * fixed enable flag and runs a delegate with or without the command parameter. DelegateCommand
 * evaluates an optional predicate on every query and lets callers raise CanExecuteChanged so bound
 * controls query it again.
 */
using System;
using System.Windows.Input;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
	/// <summary>
	/// Only one of the two delegates is set, depending on which constructor is used.
	/// CanExecuteChanged is never raised, so the enabled state stays as given at construction.
	/// </summary>
	public class CommandHandler : ICommand
	{
		private Action _action;
        private Action<object> _actionObjekt;
		private bool _canExecute;
		public CommandHandler(Action action, bool canExecute)
		{
			_action = action;
			_canExecute = canExecute;
		}
        public CommandHandler(Action<object> action, bool canExecute)
        {
            _actionObjekt = action;
            _canExecute = canExecute;
        }

        public bool CanExecute(object parameter)
		{
			return _canExecute;
		}

		public event EventHandler CanExecuteChanged;

		/// <summary>
		/// The parameterless delegate takes precedence. If neither delegate is set, the call does
		/// nothing.
		/// </summary>
		public void Execute(object parameter)
		{
            //Kontroluje jestli je action naplněn a podle toho vykonává akci s objektem či bez
            if (_action != null)
            {
                _action();
            }
            else if (_actionObjekt != null)               
            {
                _actionObjekt(parameter);
            }
		}
	}

    /// <summary>
    /// With a null predicate the command is always executable. A null execute delegate makes
    /// Execute a no-op.
    /// </summary>
    public class DelegateCommand : ICommand
    {
        private readonly Action<object> execute;
        private readonly Predicate<object> canExecute;

        public DelegateCommand(Predicate<object> canExecute, Action<object> execute)
        {
            this.canExecute = canExecute;
            this.execute = execute;
        }

        public DelegateCommand(Action<object> execute) : this(null, execute) { }

        public event EventHandler CanExecuteChanged;

        /// <summary>
        /// Call this after the state the predicate reads has changed, so that bound controls call
        /// CanExecute again.
        /// </summary>
        public void RaiseCanExecuteChanged()
        {
            CanExecuteChanged?.Invoke(this, EventArgs.Empty);
        }

        public bool CanExecute(object parameter) => canExecute == null || canExecute(parameter);
        public void Execute(object parameter)
        {
            if (execute != null)
                execute(parameter);
        }
    }
}
