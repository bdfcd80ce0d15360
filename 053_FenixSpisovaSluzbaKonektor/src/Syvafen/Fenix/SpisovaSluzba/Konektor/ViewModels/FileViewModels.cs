using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Input;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels
{
    /// <summary>
    /// Holds the attachment list and current selection for the file-picking window, and returns the
    /// confirmed choice to the incoming-document view model.
    /// </summary>
    public class FileViewModels : INotifyPropertyChanged
    {
        KonektorDbContext dbContext;
        FrmFileModel frmFileModel;
        EssDoslyDokumentViewModel essDoslyDokumentViewModel;
        public event PropertyChangedEventHandler PropertyChanged;
        public ObservableCollection<AvaFileModel> File { get; set; } = new ObservableCollection<AvaFileModel>();
        AvaFileModel fileModel;
        public AvaFileModel FileModel
        {
            get { return fileModel; }
            set
            {
                // The field is assigned before SetProperty runs, so SetProperty always finds the
                // values equal and raises nothing. Listeners get the notification above on every
                // assignment, even when the value is unchanged.
                fileModel = value;

                NotifyPropertyChanged(nameof(FileModel));

                SetProperty(ref fileModel, value);
            }
        }
        #region Commands

        ICommand _cmdVyber;

        public ICommand CmdVyber
        {
            get
            {
                // Created on first access and reused afterwards, so bindings always see the same
                // command instance.
                return _cmdVyber ??
                   (_cmdVyber = new CommandHandler((Action)(() => KlikNaTlacitko()), true));
            }
        }



        #endregion

        #region Konstruktor 

        public FileViewModels()
        {

        }

        public FileViewModels(KonektorDbContext _dbContext, EssDoslyDokumentViewModel essDoslyDokument, FrmFileModel frm, ObservableCollection<AvaFileModel> isdoc)
        {
            frmFileModel = frm;
            dbContext = _dbContext;
            essDoslyDokumentViewModel = essDoslyDokument;
            // Keeps the caller's collection itself, so later changes made through the caller's
            // reference show up in this list.
            File = isdoc;
        }

        /// <summary>
        /// Lists the given files to pick one; the choice is read back from FileModel.
        /// </summary>
        public FileViewModels(KonektorDbContext _dbContext, FrmFileModel frm, ObservableCollection<AvaFileModel> files, string zdroj, string tabulka, bool jenCteni, bool zobrazBtnDropFiles)
            : this(_dbContext, null, frm, files)
        {
        }



        #endregion
        void KlikNaTlacitko()
        {
            // With no selection the click does nothing and the window stays open.
            if (FileModel != null)
            {
                if (essDoslyDokumentViewModel != null)
                {
                    essDoslyDokumentViewModel.vybranyFile = FileModel;
                }


                // Closes even when there is no incoming-document view model to receive the choice.
                frmFileModel.Close();
            }
        }

        void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        {
            if (PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }


        /// <summary>
        /// Checks if a property already matches a desired value.  Sets the property and
        /// notifies listeners only when necessary.
        /// </summary>
        /// <typeparam name="T">Type of the property.</typeparam>
        /// <param name="field">Reference to a property with both getter and setter.</param>
        /// <param name="newValue">Desired value for the property.</param>
        /// <param name="propertyName">Name of the property used to notify listeners.  This
        /// value is optional and can be provided automatically when invoked from compilers that
        /// support CallerMemberName.</param>
        /// <returns>True if the value was changed, false if the existing value matched the
        /// desired value.</returns>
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
