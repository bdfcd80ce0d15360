/*
 * Backs a dialog that edits one NastaveniMajitel record. The constructor loads the record or
 * starts a new one. The save command fills a missing name from the fenix.majitel table by Ico and
 * validates the data annotations. It then either shows per-field errors, or adds or updates the
 * record, saves it and raises RequestClose. Error texts and EnableIcoChange reach the view through
 * PropertyChanged, and Uloz relies on the context from the two-argument constructor.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Microsoft.EntityFrameworkCore;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Input;

using ASOL.FenixAvaConnector.Contracts.FenixModels;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels
{
    public class NastaveniMajitelViewModel : INotifyPropertyChanged
    {
        private KonektorDbContext dbContext;
        /// <summary>
        /// Hold the first validation message for the Nazev and Ico members from the last save
        /// attempt, or null when that member had none.
        /// </summary>
        private object nazevError;
        private object icoError;
        private bool enableIcoChange;
        private ICommand _cmdSave;
        private global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniMajitel nastaveniMajitel;
        private FenixMajitel fenixMajitel;


        public event Action RequestClose;
        public object NazevError
        {
            get
            {
                return nazevError;
            }
            set
            {
                SetProperty<object>(ref nazevError, value, nameof(NazevError));

            }
        }
        public object IcoError
        {
            get
            {
                return icoError;
            }
            set
            {
                SetProperty<object>(ref icoError, value, nameof(IcoError));
            }
        }
        public bool EnableIcoChange
        {
            get
            {
                return enableIcoChange;
            }
            set
            {
                SetProperty<bool>(ref enableIcoChange, value, nameof(EnableIcoChange));
            }
        }

        public ICommand CmdSave
        {
            get
            {
                // The command is created on the first read and reused afterwards; it simply calls
                // Uloz.
                return _cmdSave ?? (_cmdSave = new CommandHandler(() => Uloz(), true));
            }
        }
        public event PropertyChangedEventHandler PropertyChanged;
        public global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniMajitel NastaveniMajitel
        {
            get { return nastaveniMajitel; }
            set { nastaveniMajitel = value; NotifyPropertyChanged("NastaveniMajitel"); }
        }

        public FenixMajitel FenixMajitel
        {
            get { return fenixMajitel; }
            set { fenixMajitel = value; NotifyPropertyChanged("FenixMajitel"); }
        }

        public List<decimal> MajitelIcos { get; set; } = new List<decimal>();

        public NastaveniMajitelViewModel()
        {
        }

        /// <summary>
        /// Edits the holder with the given id, or a new one when there is none.
        /// </summary>
        public NastaveniMajitelViewModel(KonektorDbContext _dbContext, int? id)
        {
            dbContext = _dbContext;
            // A null id, or an id with no matching row, yields a fresh record with Id 0; for
            // example, a found id 5 gives that tracked entity.
            NastaveniMajitel = (id.HasValue ? dbContext.NastaveniMajitelu.Find(id.Value) : null) ?? new global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniMajitel();
            // Ico can be edited only on a record not yet stored, whose Id is still 0.
            EnableIcoChange = NastaveniMajitel.Id == 0;
        }

        private void Uloz()
        {
            // When only an Ico is given, the name is copied from the first fenix.majitel row with
            // that Ico. An existing name or a non-positive Ico skips the lookup, and if no row
            // matches, Nazev stays null for validation to report.
            if(NastaveniMajitel.Nazev == null && NastaveniMajitel.Ico > 0)
            {
                FenixMajitel = dbContext.Majitele.FromSqlRaw("select * from fenix.majitel").Where(where => where.Ico == NastaveniMajitel.Ico).FirstOrDefault();
                if (FenixMajitel != null)
                    NastaveniMajitel.Nazev = FenixMajitel.NazevOrganizace;
            }
                
            
            // Passing true checks every annotated property, not only the Required ones.
            Validate(NastaveniMajitel, out var validationResults);
            if (validationResults.Count > 0 || NastaveniMajitel == null)
            {
                // Each field shows the first message that names it; a field with no error gets
                // null, which clears an earlier message.
                NazevError = validationResults.FirstOrDefault(where => where.MemberNames.Contains("Nazev"))?.ErrorMessage;
                IcoError = validationResults.FirstOrDefault(where => where.MemberNames.Contains("Ico"))?.ErrorMessage;
            }
            else
            {
                // A positive Id marks a stored row to update, while Id 0 means a new row to
                // insert.
                if (NastaveniMajitel.Id > 0)
                {
                    dbContext.NastaveniMajitelu.Update(NastaveniMajitel);
                }
                else
                {
                    dbContext.NastaveniMajitelu.Add(NastaveniMajitel);
                }

                dbContext.SaveChanges();

                // This is reached only after SaveChanges returns, so a save that throws leaves the
                // dialog open.
                RequestClose.Invoke();
            }
        }

        private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        {
            if (PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Assigns the value and raises PropertyChanged only when it differs by object.Equals,
        /// which also handles nulls; returns whether anything changed.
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

        private static bool Validate<T>(T obj, out ICollection<ValidationResult> results)
        {
            results = new List<ValidationResult>();
            return Validator.TryValidateObject(obj, new ValidationContext(obj), results, true);
        }
    }
}
