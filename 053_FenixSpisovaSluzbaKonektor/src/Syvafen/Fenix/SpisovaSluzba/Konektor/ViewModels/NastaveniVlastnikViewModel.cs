/*
 * Exposes all NastaveniVlastnik rows as an observable list for binding. The list is taken from the
 * context's local cache, so adding or removing items in it is tracked by the same
 * KonektorDbContext. The NastaveniVlastnik property holds a single item and notifies the view when
 * it is set.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Microsoft.EntityFrameworkCore;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels
{
    public class NastaveniVlastnikViewModel : INotifyPropertyChanged
    {
        private KonektorDbContext dbContext;
        private global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniVlastnik nastaveniVlastnik;

        public event PropertyChangedEventHandler PropertyChanged;
        public global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniVlastnik NastaveniVlastnik
        {
            get { return nastaveniVlastnik; }
            set { nastaveniVlastnik = value; NotifyPropertyChanged("NastaveniVlastnik"); SetProperty(ref nastaveniVlastnik, value, "NastaveniVlastnik"); }
        }
        /// <summary>
        /// The constructor replaces this with the synced collection; the parameterless constructor
        /// leaves it empty and tied to no context.
        /// </summary>
        public ObservableCollection<global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniVlastnik> NastVlastnik { get; set; } = new ObservableCollection<global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniVlastnik>();

        public NastaveniVlastnikViewModel()
        {
        }

        public NastaveniVlastnikViewModel(KonektorDbContext _dbContext)
        {
            dbContext = _dbContext;
            // Load must come first because Local shows only entities the context already tracks,
            // so without it the list could miss stored rows.
            dbContext.NastaveniVlastnik.Load();
            NastVlastnik = dbContext.NastaveniVlastnik.Local.ToObservableCollection();
        }


        private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        {
            if (PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Raises PropertyChanged only when the value differs by object.Equals and returns whether
        /// it changed.
        /// </summary>
        protected bool SetProperty<T>(ref T field, T newValue, [CallerMemberName] string propertyName = null)
        {
            if (!Equals(field, newValue))
            {
                field = newValue;
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
                return true;
            }
            return false;
        }
    }
}
