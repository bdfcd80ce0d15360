using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    /// <summary>
    /// Base of the launcher's view models: raises PropertyChanged.
    /// </summary>
    public abstract class BaseViewModel : INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;

        protected void NotifyPropertyChanged([CallerMemberName] string propertyName = null)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
        }
    }
}
