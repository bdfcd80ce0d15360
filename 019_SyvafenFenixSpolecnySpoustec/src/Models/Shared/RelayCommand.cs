/*
 * Implements ICommand by handing Execute, with its parameter, to a stored action and asking a
 * parameterless function whether the command may run. Without a function the command is always
 * enabled. CanExecuteChanged fires only when RaiseCanExecuteChanged is called, so callers must
 * call it after the state behind canExecute changes.
 */
using System;
using System.Windows.Input;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

public class RelayCommand : ICommand
{
    private readonly Action<object> execute;
    private readonly Func<bool> canExecute;

    public RelayCommand(Action<object> execute) 
        : this(execute, null)
    {
    }

    public RelayCommand(Action<object> execute, Func<bool> canExecute)
    {
        if (execute == null)
        {
            throw new ArgumentNullException("execute");
        }
        this.execute = execute;
        this.canExecute = canExecute;
    }

    public event EventHandler CanExecuteChanged;

    public bool CanExecute(object parameter)
    {
        return this.canExecute == null || this.canExecute();
    }

    public void Execute(object parameter)
    {
        this.execute(parameter);
    }

    public void RaiseCanExecuteChanged()
    {
        // The handler is copied to a local first, so a handler removed between the null check and
        // the call cannot cause a null dereference.
        EventHandler eventHandler = this.CanExecuteChanged;
        if (eventHandler != null)
        {
            eventHandler.Invoke(this, EventArgs.Empty);
        }
    }
}
