/*
 * Backs a window that lists owner (majitel) records and their vlastnik settings rows. The
 * constructor loads every owner with its rows and appends a placeholder entry for adding another
 * owner. Selecting an owner swaps in its rows, while selecting the placeholder opens the owner
 * dialog. Buttons pass a string parameter that chooses between open, create and delete. Afterwards
 * the lists are reloaded from the shared KonektorDbContext and the selections are restored by Id.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;

using Microsoft.EntityFrameworkCore;

using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Input;
using System.Windows.Media.Imaging;

using static Fenix.SpisovaSluzba.Konektor.Shared.UlohaConvertor;

namespace Fenix.SpisovaSluzba.Konektor.ViewModels
{
    public class VyberNastaveniVlastnikViewModel : INotifyPropertyChanged
    {
        /// <summary>
        /// This context is shared with the child view models and dialogs opened from here, so their
        /// changes are visible in the entities tracked here.
        /// </summary>
        KonektorDbContext dbContext;

        private object vybranyMajitelNazev;

        public object VybranyMajitelNazev
        {
            get { return vybranyMajitelNazev; }
            set { this.SetProperty(ref vybranyMajitelNazev, value); }
        }

        private List<NastaveniVlastnik> nastaveniVlastnikCol;

        /// <summary>
        /// The getter never returns null. The setter raises PropertyChanged only when a different
        /// list instance is assigned.
        /// </summary>
        public List<NastaveniVlastnik> NastaveniVlastnikCol
        {
            get {
                if (nastaveniVlastnikCol == null)
                {
                    nastaveniVlastnikCol = new List<NastaveniVlastnik>();
                }
                return nastaveniVlastnikCol; 
            }
            set 
            { 
                if (nastaveniVlastnikCol != value)
                {
                    nastaveniVlastnikCol = value;
                    NotifyPropertyChanged();
                }
            }
        }

        private ObservableCollection<NastaveniMajitel> nastaveniMajitelCol;

        public ObservableCollection<NastaveniMajitel> NastaveniMajitelCol
        {            
            get {

                if (nastaveniMajitelCol == null)
                {
                    nastaveniMajitelCol = new ObservableCollection<NastaveniMajitel>();
                }
                return nastaveniMajitelCol; 
            }
            set
            {
                nastaveniMajitelCol = value;
                NotifyPropertyChanged();
                this.SetProperty(ref nastaveniMajitelCol, value);
            }
        }
        public ICommand CmdProvedAkciClick
        {
            get { return new DelegateCommand(null, ProvedAkciClick); }
        }

        public ICommand CmdOtevriNastaveniMajitele
        {
            get { return new DelegateCommand(null, OtevriNastaveniMajitele); }
        }

        private NastaveniVlastnik vybranyVlastnik;

        private NastaveniMajitel vybranyMajitel;

        /// <summary>
        /// The setter assigns the field and notifies before SetProperty runs, so this property
        /// always raises PropertyChanged.
        /// </summary>
        public NastaveniVlastnik VybranyVlastnik
        {
            get { return vybranyVlastnik; }
            set {
                vybranyVlastnik = value;
                NotifyPropertyChanged();
                this.SetProperty(ref vybranyVlastnik, value); }
        }

        /// <summary>
        /// The setter does not compare values. A non-null value triggers ZmenaVybranehoMajitele,
        /// but assigning null only notifies, which is what prevents recursion when that method
        /// clears the selection.
        /// </summary>
        public NastaveniMajitel VybranyMajitel
        {
            get { return vybranyMajitel; }
            set 
            { 
                vybranyMajitel = value;

                NotifyPropertyChanged();

                if (vybranyMajitel != null)
                    ZmenaVybranehoMajitele();
            }
        }

        /// <summary>
        /// Pro base_ctor
        /// </summary>
        public VyberNastaveniVlastnikViewModel()
        { }

        /// <summary>
        /// Vstupní ctor
        /// </summary>
        /// <param name="_dbContext"></param>
        public VyberNastaveniVlastnikViewModel(KonektorDbContext _dbContext)
        {
            this.dbContext = _dbContext;

            UpdateMajitelCollection();
        }

        private void ProvedAkciClick(object obj)
        {
            // A selected row is required for every action except Create_Click.
            if (vybranyVlastnik == null && !(obj.ToString().Equals("Create_Click")))
            {
                MessageBox.Show("Je nutné vybrat záznam.", "Chyba");
                return;
            }

            switch (obj.ToString())
            {
                case "Open_Click":
                    FrmNastaveniApp editWindow3 = new FrmNastaveniApp();
                    // The id of the selected row is passed so that the form edits the existing
                    // settings.
                    editWindow3.DataContext = new NastaveniAppViewModel(dbContext, vybranyVlastnik.NastaveniAppId, editWindow3, VybranyMajitel, this);
                    editWindow3.ShowModal();
                    break;
                case "Create_Click":
                    if (VybranyMajitel == null)
                    {
                        MessageBox.Show("Majitel neni nastaven.");
                        break;
                    }
                    FrmNastaveniApp editWindow = new FrmNastaveniApp();
                    // A null id makes the form create new settings, and it still needs an owner to
                    // attach them to.
                    editWindow.DataContext = new NastaveniAppViewModel(dbContext, null, editWindow, VybranyMajitel, this);
                    editWindow.ShowModal();

                    break;
                case "Delete_CLick":
                    DeleteNastaveni();
                    break;
            }
        }
        private void DeleteNastaveni()
        {
            // The id is read before the selection is cleared, because clearing it drops the only
            // reference to the row.
            int nastaveniAppId = vybranyVlastnik.NastaveniAppId;

            VybranyVlastnik = null;

            // Load pulls the whole table into the context first. The Where query then finds the
            // record by Id, and Remove marks it for deletion.
            dbContext.NastaveniAplikace.Load();
            dbContext.NastaveniAplikace.Remove(dbContext.NastaveniAplikace.Where(where => where.Id == nastaveniAppId).FirstOrDefault());

            dbContext.NastaveniVlastnik.Load();
            dbContext.NastaveniVlastnik.Remove(dbContext.NastaveniVlastnik.Where(where => where.NastaveniAppId == nastaveniAppId).FirstOrDefault());

            // A single SaveChanges commits both removals together.
            dbContext.SaveChanges();

            // The refresh reads VybranyMajitel.Id, so an owner must still be selected here.
            UpdateMajitel();
        }

        public void UpdateMajitel()
        {
            dbContext.NastaveniVlastnik.Load();
        
             // Only the rows that belong to the selected owner are taken.
             var vlastnici = (dbContext.NastaveniVlastnik.Where(where => where.NastaveniMajitelId == VybranyMajitel.Id).ToList());
        
             NastaveniVlastnikCol = new List<NastaveniVlastnik>(vlastnici);

            for (int i = 0; i < NastaveniVlastnikCol.Count(); i++)
            {
                if (NastaveniVlastnikCol[i].Uloha != 0)
                {
                    // The icon path comes from GetUlohaIconPath, so each Uloha must be a value
                    // that method maps. Rows with Uloha 0 get no icon or description.
                    NastaveniVlastnikCol[i].Icon = new BitmapImage(new Uri(GetUlohaIconPath(NastaveniVlastnikCol[i].Uloha), UriKind.RelativeOrAbsolute));
                    NastaveniVlastnikCol[i].ZdrojTypNazev = (NastaveniVlastnikCol[i].Uloha).GetDescription();
                }
                if (NastaveniVlastnikCol[i].ZdrojTyp == ASOL.FenixAvaConnector.Contracts.FenixEnums.EnFenixZdrojTyp.Zadny)
                {
                    // The visibility is held as the strings Hidden or Visible. Rows whose ZdrojTyp
                    // is Zadny hide their source id.
                    NastaveniVlastnikCol[i].ZdrojIdVisible = "Hidden";
                }
                else
                {
                    NastaveniVlastnikCol[i].ZdrojIdVisible = "Visible";
                }
            }

            NastaveniVlastnikCol = NastaveniVlastnikCol;
        }

        private void OtevriNastaveniMajitele(object obj)
        {
            FrmNastaveniMajitel editWindow = new FrmNastaveniMajitel();

            // Passing a null id opens the dialog for a new owner. RequestClose lets the dialog's
            // view model close the window.
            NastaveniMajitelViewModel nastaveniMajitelViewModel = new NastaveniMajitelViewModel(dbContext, VybranyMajitel?.Id);
            nastaveniMajitelViewModel.RequestClose += new Action(editWindow.Close);
            editWindow.DataContext = nastaveniMajitelViewModel;

            editWindow.ShowDialog();

            // After an existing owner was edited, the list is rebuilt and the selection is set to
            // the entry whose Id matches the dialog's record. If none matches, FirstOrDefault
            // leaves it null.
            if (VybranyMajitel != null && VybranyMajitel.Id >= 0) //pokud je updatovan tak nastavi aktualni spise sluzby v listu podle ID
            {
                UpdateMajitelCollection();
                VybranyMajitel = null;
                VybranyMajitel = (NastaveniMajitelCol.Where(where => where.Id == nastaveniMajitelViewModel.NastaveniMajitel.Id)).FirstOrDefault();   
            }
            else if (VybranyMajitel == null && nastaveniMajitelViewModel.NastaveniMajitel.Id > 0) //pokud je novy tak nastavi aktualni spise sluzby v listu podle ID
            {
                UpdateMajitelCollection();
                VybranyMajitel = (NastaveniMajitelCol.Where(where => where.Id == nastaveniMajitelViewModel.NastaveniMajitel.Id)).FirstOrDefault();
            }
        }

        private void ZmenaVybranehoMajitele()
        {
            VybranyVlastnik = null;

            // The placeholder is recognised by both its text and Id -1, the same values
            // UpdateMajitelCollection gives it.
            if (VybranyMajitel.Nazev.Equals("Přidat další ...") && VybranyMajitel.Id == -1)
            {
                // The placeholder selection is cleared before the dialog opens.
                // OtevriNastaveniMajitele then sees no owner and takes its new-owner branch.
                VybranyMajitel = null;
                NastaveniVlastnikCol = new List<NastaveniVlastnik>();
                CmdOtevriNastaveniMajitele.Execute(null);
            }
            else
            {
                // The list shown is the owner's own navigation collection, not a fresh query.
                NastaveniVlastnikCol = VybranyMajitel.NastaveniVlastniku;
            }
        }
        public void UpdateMajitelCollection()
        {
            // Include loads every owner together with its vlastnik rows. Local then returns all
            // owners the context tracks.
            dbContext.NastaveniMajitelu.Include(vlastnik => vlastnik.NastaveniVlastniku).Load();

            List<NastaveniMajitel> d = (dbContext.NastaveniMajitelu.Local.ToList());

            d.ForEach(x => x.NastaveniVlastniku.ForEach(nastaveniVlastnik =>
            {
                // Unlike UpdateMajitel, this pass sets only the description and the visibility,
                // not the icons.
                if (nastaveniVlastnik.Uloha != 0)
                {
                    nastaveniVlastnik.ZdrojTypNazev = (nastaveniVlastnik.Uloha).GetDescription();
                }
                if (nastaveniVlastnik.ZdrojTyp == ASOL.FenixAvaConnector.Contracts.FenixEnums.EnFenixZdrojTyp.Zadny)
                {
                    nastaveniVlastnik.ZdrojIdVisible = "Hidden";
                }
                else
                {
                    nastaveniVlastnik.ZdrojIdVisible = "Visible";
                }
            }));

            // The placeholder is added last, so it appears at the end of the list. Its Id of -1
            // keeps it apart from stored owners.
            d.Add(new NastaveniMajitel() { Nazev = "Přidat další ...", Id = -1});

            NastaveniMajitelCol = new ObservableCollection<NastaveniMajitel>(d);
        }

        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Vlastní notify nastavuji název property který se změnil:-)
        /// tímto nemusím v každém prop nastavovat zvlášť vlastní názov
        /// Pomocí Callermemberという属性
        /// </summary>
        /// <param name="propertyName"></param>
        private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        {
            if (this.PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Returns true and raises PropertyChanged only when the value differs according to
        /// object.Equals. The property name comes from the calling member.
        /// </summary>
        protected bool SetProperty<T>(ref T field, T newValue, [CallerMemberName] string propertyName = null)
        {
            //Pokud se nová hodnota rvná stávájící nemá cenu hodnotu nastavovat
            if (!Equals(field, newValue))
            {
                //předal p referenci nebo input pokuds e zeně
                field = newValue;
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
                return true;
            }
            return false;
        }
    }
}
