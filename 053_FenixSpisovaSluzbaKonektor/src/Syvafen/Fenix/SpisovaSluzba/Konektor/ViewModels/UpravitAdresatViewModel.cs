/*
 * Backs the dialog that edits one addressee of a subject. The constructor reads the addressee and
 * derives which radio button of each address pair is checked and which input groups start enabled,
 * and fills the choice lists. The OK command checks the name and both addresses and shows one
 * message box per failing group. Only when nothing failed does it write the personal data and
 * address fields through the shared database context and call SaveChanges. After a successful save
 * it copies the edited values back into the parent view model's Subjekty row at index Radek - 1,
 * refreshes the parent's texts and list, and closes the window.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using Microsoft.EntityFrameworkCore;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Input;
using static System.Net.Mime.MediaTypeNames;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels
{
    /// <summary>
    /// View model bound to FrmUpravitAdresat. Every bindable property raises PropertyChanged
    /// through NotifyPropertyChanged, which takes the property name from CallerMemberName.
    /// </summary>
    class UpravitAdresatViewModel : INotifyPropertyChanged
    {
        /// <summary>
        /// Context passed in by the caller and shared with it. Entity changes made in Ok are
        /// tracked here until SaveChanges, and raw SQL updates run through its Database facade.
        /// </summary>
        KonektorDbContext dbContext;
        /// <summary>
        /// Parent view model. Its Subjekty list is read and written at index
        /// UpravovanyAdresat.Radek - 1, so Radek is treated as 1-based: Radek 3 maps to
        /// Subjekty[2].
        /// </summary>
        NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
        /// <summary>
        /// Window that Ok and Zrusit close. When it is null, a successful save still commits but
        /// neither closes a window nor updates the parent.
        /// </summary>
        FrmUpravitAdresat frmUpravitAdresat;

        /// <summary>
        /// Trimmed trading name captured in the constructor from the parent row. Ok compares the
        /// edited name against it to decide whether the trading-name UPDATE is needed.
        /// </summary>
        string obchodniNazev;
                
        /// <summary>
        /// Addressee being edited. The window binds to it directly, so user input lands in its
        /// properties before Ok reads them.
        /// </summary>
        private AdresatSubjektu upravovanyAdresat;

        public AdresatSubjektu UpravovanyAdresat { 
            get => upravovanyAdresat;
            // The field is assigned and notified first, so SetProperty then finds the field
            // already equal to value and raises nothing further. The assignment yields exactly one
            // notification.
            set {upravovanyAdresat = value;
                NotifyPropertyChanged();
                SetProperty(ref upravovanyAdresat, value); } }

        /// <summary>
        /// Backing field for the selected subject type. It keeps the enum default when the
        /// constructor's switch matches none of its codes.
        /// </summary>
        tSubjektTypSubjektu typSubjektuText;

        public tSubjektTypSubjektu TypSubjektuText
        {
            get =>typSubjektuText;
            set { typSubjektuText = value; NotifyPropertyChanged(); }
        } // switch case kontroluje na "Typ"; datovou strukturu "Typ" budu mít uloženou v seznamu => specifický název není třeba, ale poslouží pro použití v kódu

        /// <summary>
        /// Filled in the constructor with every tSubjektTypSubjektu value, in declaration order, as
        /// the choices for the subject type.
        /// </summary>
        public List<tSubjektTypSubjektu> TypSubjektu { get; set; } = new List<tSubjektTypSubjektu>();
        /// <summary>
        /// House number type choices. The constructor adds "P" and "E", the only two values it
        /// accepts for a domestic address.
        /// </summary>
        public List<string> TypCislaDomu { get; set; } = new List<string>(2);

        /// <summary>
        /// Enables the personal-name inputs. The constructor sets it true for subject codes "F",
        /// "1" and "B".
        /// </summary>
        bool zmenaAdresatProFyzickeOsoby = false;

        /// <summary>
        /// The pairs without Trvala belong to the delivery address (Adresa), and the pairs with
        /// Trvala belong to the permanent address (AdresaTrvala). The first flag of a pair starts
        /// true and is cleared only when that address id is 0. The second flag ("2") becomes true
        /// only for a domestic address with a nonzero id.
        /// </summary>
        bool zmenaAdresyProFyzickeOsoby = false;
        bool zmenaAdresyProFyzickeOsoby2;

        bool zmenaAdresyProFyzickeOsobyTrvala;
        bool zmenaAdresyProFyzickeOsoby2Trvala;

        /// <summary>
        /// doručovací adresa bydliště
        /// </summary>
        bool tuzemskaRadioButtonTrvala;
        
        /// <summary>
        /// doručovací adresa bydliště
        /// </summary>
        bool zahranicniRadioButtonTrvala;

        /// <summary>
        /// doručovací adresa korespondenční
        /// </summary>
        bool tuzemskaRadioButton;

        /// <summary>
        /// doručovací adresa korespondenční
        /// </summary>
        bool zahranicniRadioButton;

        public bool ZmenaAdresatProFyzickeOsoby
        {
            get => zmenaAdresatProFyzickeOsoby;
            set { zmenaAdresatProFyzickeOsoby = value;
                NotifyPropertyChanged();
            }
        }

        public bool ZmenaAdresyProFyzickeOsoby
        {
            get => zmenaAdresyProFyzickeOsoby;
            set { zmenaAdresyProFyzickeOsoby = value;
                NotifyPropertyChanged();
            }
        }

        public bool ZmenaAdresyProFyzickeOsoby2
        {
            get => zmenaAdresyProFyzickeOsoby2;
            set
            {
                zmenaAdresyProFyzickeOsoby2 = value;
                NotifyPropertyChanged();
            }
        }

        public bool ZmenaAdresyProFyzickeOsobyTrvala
        {
            get => zmenaAdresyProFyzickeOsobyTrvala;
            set
            {
                zmenaAdresyProFyzickeOsobyTrvala = value;
                NotifyPropertyChanged();
            }
        }

        public bool ZmenaAdresyProFyzickeOsoby2Trvala
        {
            get => zmenaAdresyProFyzickeOsoby2Trvala;
            set
            {
                zmenaAdresyProFyzickeOsoby2Trvala = value;
                NotifyPropertyChanged();
            }
        }

        /// <summary>
        /// Radio buttons for the permanent address, domestic or foreign. Checking one unchecks its
        /// partner. Unchecking one never checks the other, so both may be false, as the constructor
        /// first sets them.
        /// </summary>
        public bool TuzemskaRadioButtonTrvala
        {
            get => tuzemskaRadioButtonTrvala;
            set
            {
                // The equality guard stops the mutual setters from recursing. Example: Zahranicni
                // is true and Tuzemska is set true. The field becomes true, and Zahranicni is set
                // false; it changes, but false does not cascade back. Each property then raises
                // exactly one notification.
                if (tuzemskaRadioButtonTrvala != value)
                {
                    tuzemskaRadioButtonTrvala = value; 
                    if (value)
                        ZahranicniRadioButtonTrvala = false;
                    NotifyPropertyChanged();
                }
            }
        }
        public bool ZahranicniRadioButtonTrvala
        {
            get => zahranicniRadioButtonTrvala;
            set
            {
                if (zahranicniRadioButtonTrvala != value)
                {
                    zahranicniRadioButtonTrvala = value;
                    if (value)
                        TuzemskaRadioButtonTrvala = false;
                    NotifyPropertyChanged();
                }
            }
        }


        /// <summary>
        /// Same mutual exclusion for the delivery address pair, with the same guard against
        /// recursion and the same allowance for both being false.
        /// </summary>
        public bool TuzemskaRadioButton
        {
            get => tuzemskaRadioButton;
            set
            {
                if (tuzemskaRadioButton != value)
                {
                    tuzemskaRadioButton = value;
                    if(value)
                        ZahranicniRadioButton = false;
                    NotifyPropertyChanged();
                }
            }
        }
        public bool ZahranicniRadioButton
        {
            get => zahranicniRadioButton;
            set {
                if (zahranicniRadioButton != value)
                {
                    zahranicniRadioButton = value; 
                    if(value)
                        TuzemskaRadioButton = false;
                    NotifyPropertyChanged();
                }
            }
        }

        /// <summary>
        /// Parameterless form leaves every reference null. Ok then does nothing because
        /// UpravovanyAdresat is null, and Zrusit does nothing because the window is null.
        /// </summary>
        public UpravitAdresatViewModel() { }
        /// <summary>
        /// Initialises the dialog state from the addressee. The order matters: defaults are set
        /// first, then overridden by address type, then by zero address ids, and finally by subject
        /// type.
        /// </summary>
        public UpravitAdresatViewModel(KonektorDbContext dbContext, NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel, AdresatSubjektu upravovanyAdresat, FrmUpravitAdresat frmUpravitAdresat)
        {
            this.dbContext = dbContext;
            this.nastaveniKomunikaceEssViewModel = nastaveniKomunikaceEssViewModel;
            this.UpravovanyAdresat = upravovanyAdresat;
            this.frmUpravitAdresat = frmUpravitAdresat;

            // Both pairs are cleared before the real state is applied, so the mutual setters start
            // from a known state.
            TuzemskaRadioButtonTrvala = false;
            ZahranicniRadioButtonTrvala = false;
            TuzemskaRadioButton = false;
            ZahranicniRadioButton = false;


            ZmenaAdresatProFyzickeOsoby = false;

            // Defaults assume both addresses exist. The Adresa == 0 and AdresaTrvala == 0 checks
            // below switch the groups off again.
            ZmenaAdresyProFyzickeOsoby = true;
            ZmenaAdresyProFyzickeOsoby2 = false;

            ZmenaAdresyProFyzickeOsobyTrvala = true;
            ZmenaAdresyProFyzickeOsoby2Trvala = false;

            if (UpravovanyAdresat != null)
            {
                // Throws when Radek is 0 or beyond the list, because the index Radek - 1 is used
                // unchecked here and throughout Ok.
                obchodniNazev = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].ObchodniNazev?.Trim();

                // "Z" marks a foreign permanent address. Any other value, including null, is
                // handled as domestic.
                if (UpravovanyAdresat.TypAdresyTrvala == "Z")
                {
                    TuzemskaRadioButtonTrvala = false;
                    ZahranicniRadioButtonTrvala = true;
                    // A foreign address has no house number type, so the value is blanked in the
                    // bound model. Ok later writes a blank value only into the domestic address
                    // record.
                    UpravovanyAdresat.TypCislaDomuTrvala = "";
                }
                else
                {
                    TuzemskaRadioButtonTrvala = true;
                    ZahranicniRadioButtonTrvala = false;

                    ZmenaAdresyProFyzickeOsoby2Trvala = true;

                    // Normalises a domestic address that exists: any house number type other than
                    // "E" or "P", including null or blank, becomes "P". Example: "X" becomes "P".
                    // With AdresaTrvala 0 the value is left untouched.
                    if (UpravovanyAdresat.AdresaTrvala != 0 && UpravovanyAdresat.TypCislaDomuTrvala != "E" && UpravovanyAdresat.TypCislaDomuTrvala != "P")
                        UpravovanyAdresat.TypCislaDomuTrvala = "P";
                }

                // Same derivation for the delivery address, using TypAdresy, Adresa and
                // TypCislaDomu.
                if (UpravovanyAdresat.TypAdresy == "Z")
                {
                    TuzemskaRadioButton = false;
                    ZahranicniRadioButton = true;
                    UpravovanyAdresat.TypCislaDomu = "";
                }
                else
                {
                    TuzemskaRadioButton = true;
                    ZahranicniRadioButton = false;

                    ZmenaAdresyProFyzickeOsoby2 = true;

                    if (UpravovanyAdresat.Adresa != 0 && UpravovanyAdresat.TypCislaDomu != "E" && UpravovanyAdresat.TypCislaDomu != "P")
                        UpravovanyAdresat.TypCislaDomu = "P";
                }

                // An address id of 0 means the addressee has no such address. Both input flags for
                // it are switched off, overriding the defaults and the domestic branch above.
                if (UpravovanyAdresat.Adresa == 0)
                {
                    ZmenaAdresyProFyzickeOsoby = false;
                    ZmenaAdresyProFyzickeOsoby2 = false;
                }
                if (UpravovanyAdresat.AdresaTrvala == 0)
                {
                    ZmenaAdresyProFyzickeOsobyTrvala = false;
                    ZmenaAdresyProFyzickeOsoby2Trvala = false;
                }

                // Maps single-letter and digit codes to the enum. Codes "F" and "1" select
                // Fyzicka, "P" and "0" select Pravnicka, and "B" selects Organ. Only Fyzicka and
                // Organ enable the name inputs. Any other code leaves both TypSubjektuText and the
                // flag unchanged.
                switch (UpravovanyAdresat.TypSubjektu)
                {
                    case "F":
                        TypSubjektuText = tSubjektTypSubjektu.Fyzicka;
                        ZmenaAdresatProFyzickeOsoby = true;             
                        break;
                    case "1":
                        TypSubjektuText = tSubjektTypSubjektu.Fyzicka;
                        ZmenaAdresatProFyzickeOsoby = true;
                        break;
                    case "P":
                        TypSubjektuText = tSubjektTypSubjektu.Pravnicka;
                        break;
                    case "0":
                        TypSubjektuText = tSubjektTypSubjektu.Pravnicka;
                        break;
                    case "B":
                        TypSubjektuText = tSubjektTypSubjektu.Organ;
                        ZmenaAdresatProFyzickeOsoby = true;
                        break;
                }

                // Both lists are populated only inside this non-null branch, so with a null
                // addressee they stay empty.
                TypSubjektu = Enum.GetValues(typeof(tSubjektTypSubjektu)).Cast<tSubjektTypSubjektu>().ToList();
                TypCislaDomu.Add("P");
                TypCislaDomu.Add("E");
            }

        }
        
        #region Commands
        /// <summary>
        /// Command objects are created lazily on first read and cached, so every binding gets the
        /// same instance.
        /// </summary>
        ICommand _cmdOk;
        public ICommand CmdOk
        {
            get
            {
                if (_cmdOk == null)
                    _cmdOk = new CommandHandler(() => Ok(), true);
                return _cmdOk;
            }
        }
       
        ICommand _cmdZrusit;
        public ICommand CmdZrusit
        {
            get
            {
                if (_cmdZrusit == null)
                    _cmdZrusit = new CommandHandler(() => Zrusit(), true);
                return _cmdZrusit;
            }
        }
        #endregion
        /// <summary>
        /// Uložení údajů v okně pro úpravu selektovaného adresáta. 
        /// </summary>
        private void Ok()
        {
            if (UpravovanyAdresat != null)
            {
                // err collects all validation failures. Several message boxes can appear in one
                // click, one per failing group.
                bool err = false;
                // Cleared when a person-type record carries a legal-entity code ("P" or "0"). The
                // personal fields are then neither written to the database nor copied back to the
                // parent, while the addresses are still saved.
                bool provadetZmenu = true;

                // FYZ addressees with a person code must have a first name and a surname.
                // Whitespace-only counts as missing.
                if (UpravovanyAdresat.organizaceTyp == EnFenixSubejktTyp.FYZ)
                {
                    if (UpravovanyAdresat.TypSubjektu == "P" || UpravovanyAdresat.TypSubjektu == "0")
                    {
                        provadetZmenu = false;
                    }
                    else
                    {
                        if (string.IsNullOrWhiteSpace(UpravovanyAdresat.Jmeno) || string.IsNullOrWhiteSpace(UpravovanyAdresat.Prijmeni))
                        {
                            err = true;
                            MessageBox.Show("Jméno a příjmení musí být vyplněno.", "Nevyplněné povinné údaje", MessageBoxButton.OK, MessageBoxImage.Error);
                        }
                    }
                }

                // PDO addressees follow the same rule as FYZ. Their data goes to a different table
                // below.
                if (UpravovanyAdresat.organizaceTyp == EnFenixSubejktTyp.PDO)
                {
                    if (UpravovanyAdresat.TypSubjektu == "P" || UpravovanyAdresat.TypSubjektu == "0")
                    {
                        provadetZmenu = false;
                    }
                    else
                    {
                        if (string.IsNullOrWhiteSpace(UpravovanyAdresat.Jmeno) || string.IsNullOrWhiteSpace(UpravovanyAdresat.Prijmeni))
                        {
                            err = true;
                            MessageBox.Show("Jméno a příjmení musí být vyplněno.", "Nevyplněné povinné údaje", MessageBoxButton.OK, MessageBoxImage.Error);
                        }
                    }
                }

                // Snapshot of the values the parent row holds before this save. The PDO branch
                // compares against them so the debtor UPDATE runs only when something actually
                // changed.
                var datumNarozeniPDO = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].DatumNarozeni;

                var jmenoPDO = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Jmeno?.Trim();
                var prijmeniPDO = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Prijmeni?.Trim();
                var titulPredPDO = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].TitulPred?.Trim();
                var titulZaPDO = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].TitulZa?.Trim();

                // Permanent foreign address with a nonzero id: house number, street, town,
                // postcode and state must all be non-blank. The message labels this group "Adresa
                // poštovní".
                if (UpravovanyAdresat.TypAdresyTrvala == "Z" && UpravovanyAdresat.AdresaTrvala != 0)
                {
                    if (string.IsNullOrWhiteSpace(UpravovanyAdresat.CisdomZahranicniTrvala) || string.IsNullOrWhiteSpace(UpravovanyAdresat.UliceTrvala) || string.IsNullOrWhiteSpace(UpravovanyAdresat.ObecTrvala) || string.IsNullOrWhiteSpace(UpravovanyAdresat.PscZahranicniTrvala) || string.IsNullOrWhiteSpace(UpravovanyAdresat.StatTrvala))
                    {
                        err = true;
                        MessageBox.Show("Adresa poštovní - není vyplněno některé z povinných polí: " + Environment.NewLine + "č. domu, obec, PSČ, ulice a stát. " + Environment.NewLine + "Vyplňte.",
                            "Nevyplněné povinné údaje", MessageBoxButton.OK, MessageBoxImage.Error);
                    }
                }
                else
                {
                    // Domestic rule, checked only for a nonzero id. Because && binds tighter than
                    // ||, the last clause fails when the postcode is null or when both street and
                    // district are blank. Example: house number 12, type "P", town filled,
                    // postcode set, street blank, district filled passes. The same data with the
                    // district blank fails. A house number of 0 or less also fails.
                    if (UpravovanyAdresat.AdresaTrvala != 0 && (UpravovanyAdresat.CisdomTrvala == null || UpravovanyAdresat.CisdomTrvala <= 0
                                || string.IsNullOrWhiteSpace(UpravovanyAdresat.ObecTrvala) || string.IsNullOrWhiteSpace(UpravovanyAdresat.TypCislaDomuTrvala)
                                || (UpravovanyAdresat.PscTrvala == null || string.IsNullOrWhiteSpace(UpravovanyAdresat.UliceTrvala) && string.IsNullOrWhiteSpace(UpravovanyAdresat.CastObecTrvala))))
                    {
                        err = true;
                        MessageBox.Show("Adresa poštovní - není vyplněno některé z povinných polí: " + Environment.NewLine + "č. domu, typ č. domu, obec, PSČ a zároveň buď ulice, nebo část obce. " + Environment.NewLine + "Vyplňte.",
                            "Nevyplněné povinné údaje", MessageBoxButton.OK, MessageBoxImage.Error);
                    }
                }

                // Same two rules for the delivery address, reported as "Adresa doručení".
                if (UpravovanyAdresat.TypAdresy == "Z" && UpravovanyAdresat.Adresa != 0)
                {
                    if (string.IsNullOrWhiteSpace(UpravovanyAdresat.CisdomZahranicni) || string.IsNullOrWhiteSpace(UpravovanyAdresat.Ulice) || string.IsNullOrWhiteSpace(UpravovanyAdresat.Obec) || string.IsNullOrWhiteSpace(UpravovanyAdresat.PscZahranicni) || string.IsNullOrWhiteSpace(UpravovanyAdresat.Stat))
                    {
                        err = true;
                        MessageBox.Show("Adresa doručení - není vyplněno některé z povinných polí: " + Environment.NewLine + "č. domu, obec, PSČ, ulice a stát. " + Environment.NewLine + "Vyplňte.",
                            "Nevyplněné povinné údaje", MessageBoxButton.OK, MessageBoxImage.Error);
                    }
                }
                else
                {
                    if (UpravovanyAdresat.Adresa != 0 && (UpravovanyAdresat.Cisdom == null || UpravovanyAdresat.Cisdom <= 0 
                                || string.IsNullOrWhiteSpace(UpravovanyAdresat.Obec) || string.IsNullOrWhiteSpace(UpravovanyAdresat.TypCislaDomu) 
                                || (UpravovanyAdresat.Psc == null || string.IsNullOrWhiteSpace(UpravovanyAdresat.Ulice) && string.IsNullOrWhiteSpace(UpravovanyAdresat.CastObec))))
                    {
                        err = true;
                        MessageBox.Show("Adresa doručení - není vyplněno některé z povinných polí: " + Environment.NewLine + "č. domu, typ č. domu, obec, PSČ a zároveň buď ulice, nebo část obce. " + Environment.NewLine + "Vyplňte.",
                            "Nevyplněné povinné údaje", MessageBoxButton.OK, MessageBoxImage.Error);
                    }
                }

                #region FYZ - update ekp_subjekty_pfo
                // For FYZ, the personal data goes into the tracked FenixEkoSubPfo row whose
                // IdEkoSub equals organizace. If no row matches, the personal data is skipped
                // without any message.
                if (UpravovanyAdresat.organizaceTyp == EnFenixSubejktTyp.FYZ)
                {
                    if (!err && provadetZmenu)
                    {
                        var fenixEkoSubPfo = dbContext.FenixEkoSubPfo.Where(@where => @where.IdEkoSub == UpravovanyAdresat.organizace)?.FirstOrDefault();
                        if (fenixEkoSubPfo != null)
                        {
                            fenixEkoSubPfo.DatNar = UpravovanyAdresat.DatumNarozeni;
                            fenixEkoSubPfo.Jmeno = UpravovanyAdresat.Jmeno?.Trim();
                            fenixEkoSubPfo.Prijmeni = UpravovanyAdresat.Prijmeni?.Trim();
                            fenixEkoSubPfo.titulPred = UpravovanyAdresat.TitulPred?.Trim();
                            fenixEkoSubPfo.TitulZa = UpravovanyAdresat.TitulZa?.Trim();

                        }

                        // The trading name is written by raw SQL only when its trimmed value
                        // differs from the constructor snapshot. ExecuteSqlRaw turns {0} and {1}
                        // into database parameters and runs at once, not when SaveChanges is
                        // called.
                        if (UpravovanyAdresat.ObchodniNazev?.Trim() != obchodniNazev)
                        {
                            dbContext.Database.ExecuteSqlRaw("UPDATE fenix.kdf_ekosub SET naz_org = {0} WHERE ek_sub = {1}",
                                UpravovanyAdresat.ObchodniNazev?.Trim(), UpravovanyAdresat.organizace);                         
                        }
                    }
                }
                #endregion
                #region PDO - update poh_dluznik
                if (UpravovanyAdresat.organizaceTyp == EnFenixSubejktTyp.PDO)
                {
                    if (!err && provadetZmenu)
                    {
                        // Each trimmed field is compared with the trimmed parent snapshot.
                        // Example: " Jan" against "Jan" compares equal after trimming, so no
                        // UPDATE is issued.
                        if (UpravovanyAdresat.DatumNarozeni != datumNarozeniPDO
                            || UpravovanyAdresat.Jmeno?.Trim() != jmenoPDO 
                            || UpravovanyAdresat.Prijmeni?.Trim() != prijmeniPDO 
                            || UpravovanyAdresat.TitulPred?.Trim() != titulPredPDO 
                            || UpravovanyAdresat.TitulZa?.Trim() != titulZaPDO)
                        {
                            // The six values are bound in order to @p0 through @p5, with
                            // organizace as the debtor key. Like the trading-name update, it
                            // executes immediately.
                            dbContext.Database.ExecuteSqlRaw("UPDATE fenix.poh_dluznik SET narozeni = @p0, " +
                               " jmeno = @p1, " +
                               " prijmeni = @p2, " +
                               " titul_pred = @p3, " +
                               " titul_za = @p4" +
                               " WHERE dluznik = @p5",
                               UpravovanyAdresat.DatumNarozeni, 
                               UpravovanyAdresat.Jmeno?.Trim(), 
                               UpravovanyAdresat.Prijmeni?.Trim(), 
                               UpravovanyAdresat.TitulPred?.Trim(), 
                               UpravovanyAdresat.TitulZa?.Trim(),
                               UpravovanyAdresat.organizace);
                        }
                    }
                }
                #endregion
                #region UpravovanyAdresat.TypAdresyTrvala - Z
                // A foreign permanent address is split over two tables keyed by the same address
                // id. FenixAdresa2 takes postcode, house number and state, and FenixAdresa takes
                // street and town. Either row may be missing, and a missing row is skipped.
                if (UpravovanyAdresat.TypAdresyTrvala == "Z")
                {
                    if (!err && UpravovanyAdresat.AdresaTrvala != 0)
                    {
                        var adresaZahranicniTrvala = dbContext.FenixAdresa2.Where(@where => @where.Adresa == UpravovanyAdresat.AdresaTrvala).FirstOrDefault();
                        var adresaTuzemskaTrvala = dbContext.FenixAdresa.Where(@where => @where.Adresa == UpravovanyAdresat.AdresaTrvala).FirstOrDefault();

                        if (adresaZahranicniTrvala != null)
                        {
                            adresaZahranicniTrvala.PscZahranicni = UpravovanyAdresat.PscZahranicniTrvala?.Trim();
                            adresaZahranicniTrvala.CisdomZahranicni = UpravovanyAdresat.CisdomZahranicniTrvala?.Trim();
                            // No null check is needed here: reaching this line requires err to be
                            // false, and validation of this same branch already required
                            // StatTrvala to be non-blank.
                            adresaZahranicniTrvala.Stat = UpravovanyAdresat.StatTrvala.Trim();
                        }

                        if (adresaTuzemskaTrvala != null)
                        {
                            adresaTuzemskaTrvala.Ulice = UpravovanyAdresat.UliceTrvala?.Trim();
                            adresaTuzemskaTrvala.Obec = UpravovanyAdresat.ObecTrvala?.Trim();
                        }
                    }
                }
                else
                {
                    // A domestic permanent address updates only the FenixAdresa row, copying every
                    // domestic field including the numeric house numbers and the postcode.
                    if (!err && UpravovanyAdresat.AdresaTrvala != 0)
                    {
                        var adresaTuzemskaTrvala = dbContext.FenixAdresa.Where(@where => @where.Adresa == UpravovanyAdresat.AdresaTrvala).FirstOrDefault();

                        if (adresaTuzemskaTrvala != null)
                        {
                            adresaTuzemskaTrvala.Ulice = UpravovanyAdresat.UliceTrvala?.Trim();
                            adresaTuzemskaTrvala.Cisdom = UpravovanyAdresat.CisdomTrvala;
                            adresaTuzemskaTrvala.CisOrientacni = UpravovanyAdresat.CisOrientacniTrvala;
                            adresaTuzemskaTrvala.ZnakCisOrientacni = UpravovanyAdresat.ZnakCisOrientacniTrvala?.Trim();
                            adresaTuzemskaTrvala.TypCislaDomu = UpravovanyAdresat.TypCislaDomuTrvala?.Trim();
                            adresaTuzemskaTrvala.NazMesCast = UpravovanyAdresat.NazMesCastTrvala?.Trim();
                            adresaTuzemskaTrvala.CastObec = UpravovanyAdresat.CastObecTrvala?.Trim();
                            adresaTuzemskaTrvala.Obec = UpravovanyAdresat.ObecTrvala?.Trim();
                            adresaTuzemskaTrvala.Psc = UpravovanyAdresat.PscTrvala;
                        }
                    }
                }
                #endregion
                #region UpravovanyAdresat.TypAdresy - Z
                // Same split for the delivery address keyed by Adresa: foreign fields go to
                // FenixAdresa2 and street and town to FenixAdresa.
                if (UpravovanyAdresat.TypAdresy == "Z")
                {
                    if (!err && UpravovanyAdresat.Adresa != 0)
                    {
                        var adresaZahranicni = dbContext.FenixAdresa2.Where(@where => @where.Adresa == UpravovanyAdresat.Adresa).FirstOrDefault();
                        var adresaTuzemska = dbContext.FenixAdresa.Where(@where => @where.Adresa == UpravovanyAdresat.Adresa).FirstOrDefault();

                        if (adresaZahranicni != null)
                        {
                                adresaZahranicni.PscZahranicni = UpravovanyAdresat.PscZahranicni?.Trim();
                                adresaZahranicni.CisdomZahranicni = UpravovanyAdresat.CisdomZahranicni?.Trim();
                                adresaZahranicni.Stat = UpravovanyAdresat.Stat?.Trim();
                        }

                        if (adresaTuzemska != null)
                        {
                            adresaTuzemska.Ulice = UpravovanyAdresat.Ulice?.Trim();
                            adresaTuzemska.Obec = UpravovanyAdresat.Obec?.Trim();
                        }
                    }
                }
                else
                {
                    // Domestic delivery address: full field copy into FenixAdresa, mirroring the
                    // permanent branch.
                    if (!err && UpravovanyAdresat.Adresa != 0)
                    {
                        var adresaTuzemska = dbContext.FenixAdresa.Where(@where => @where.Adresa == UpravovanyAdresat.Adresa).FirstOrDefault();

                        if (adresaTuzemska != null)
                        {
                            adresaTuzemska.Ulice = UpravovanyAdresat.Ulice?.Trim();
                            adresaTuzemska.Cisdom = UpravovanyAdresat.Cisdom;
                            adresaTuzemska.CisOrientacni = UpravovanyAdresat.CisOrientacni;
                            adresaTuzemska.ZnakCisOrientacni = UpravovanyAdresat.ZnakCisOrientacni?.Trim();
                            adresaTuzemska.TypCislaDomu = UpravovanyAdresat.TypCislaDomu?.Trim();
                            adresaTuzemska.NazMesCast = UpravovanyAdresat.NazMesCast?.Trim();
                            adresaTuzemska.CastObec = UpravovanyAdresat.CastObec?.Trim();
                            adresaTuzemska.Obec = UpravovanyAdresat.Obec?.Trim();
                            adresaTuzemska.Psc = UpravovanyAdresat?.Psc;
                        }
                    }
                }
                #endregion

                // One SaveChanges commits every tracked entity edit above together.
                if (!err)
                {                    
                    bool ulozeno = true;
                    try
                    {
                        dbContext.SaveChanges();
                    }
                    catch (DbUpdateException ex)
                    {
                        ulozeno = false;
                        Console.WriteLine("Chyba při ukládání subjektu: " + ex.InnerException?.Message);
                        MessageBox.Show("Chyba při ukládání subjektu: " + (ex.InnerException?.Message ?? ex.Message),
                            "Chyba při ukládání", MessageBoxButton.OK, MessageBoxImage.Error);
                    }
                    finally
                    {
                        //upravit zobrazení v okně
                        if (ulozeno && frmUpravitAdresat != null)
                        {
                            if (nastaveniKomunikaceEssViewModel != null)
                            {
                                if (nastaveniKomunikaceEssViewModel.Subjekty != null)
                                {
                                    // Personal fields are copied back under the same condition
                                    // that allowed them to be written.
                                    if (provadetZmenu)
                                    {
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].DatumNarozeni = UpravovanyAdresat.DatumNarozeni;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Jmeno = UpravovanyAdresat.Jmeno;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Prijmeni = UpravovanyAdresat.Prijmeni;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].TitulPred = UpravovanyAdresat.TitulPred;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].TitulZa = UpravovanyAdresat.TitulZa;

                                        if (UpravovanyAdresat.organizaceTyp == EnFenixSubejktTyp.FYZ)
                                        {
                                            if (UpravovanyAdresat.ObchodniNazev != null)
                                            {
                                                // The trading name is copied back only for FYZ, only
                                                // when non-null, and only when it differs from the
                                                // row's value.
                                                if (UpravovanyAdresat.ObchodniNazev != nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].ObchodniNazev)
                                                {
                                                    nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].ObchodniNazev = UpravovanyAdresat.ObchodniNazev?.Trim();
                                                }
                                            }
                                        }

                                        // The parent's date text is replaced only when a birth
                                        // date is set. A cleared date leaves the previous text in
                                        // place.
                                        if (UpravovanyAdresat.DatumNarozeni != null)
                                            nastaveniKomunikaceEssViewModel.DatumNarozeniText = UpravovanyAdresat.DatumNarozeni.Value.ToShortDateString();
                                    }

                                    // Address fields are copied back only for an address that
                                    // exists. Both foreign and domestic fields are copied
                                    // regardless of address type.
                                    if (UpravovanyAdresat.Adresa != 0)
                                    {
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].PscZahranicni = UpravovanyAdresat.PscZahranicni?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CisdomZahranicni = UpravovanyAdresat.CisdomZahranicni?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Stat = UpravovanyAdresat.Stat?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Ulice = UpravovanyAdresat.Ulice?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Obec = UpravovanyAdresat.Obec?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Cisdom = UpravovanyAdresat.Cisdom;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CisOrientacni = UpravovanyAdresat.CisOrientacni;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].ZnakCisOrientacni = UpravovanyAdresat.ZnakCisOrientacni?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].TypCislaDomu = UpravovanyAdresat.TypCislaDomu?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].NazMesCast = UpravovanyAdresat.NazMesCast?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CastObec = UpravovanyAdresat.CastObec?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].Psc = UpravovanyAdresat.Psc;

                                    }

                                    if (UpravovanyAdresat.AdresaTrvala != 0)
                                    {
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].PscZahranicniTrvala = UpravovanyAdresat.PscZahranicniTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CisdomZahranicniTrvala = UpravovanyAdresat.CisdomZahranicniTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].StatTrvala = UpravovanyAdresat.StatTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].UliceTrvala = UpravovanyAdresat.UliceTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].ObecTrvala = UpravovanyAdresat.ObecTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CisdomTrvala = UpravovanyAdresat.CisdomTrvala;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CisOrientacniTrvala = UpravovanyAdresat.CisOrientacniTrvala;
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].ZnakCisOrientacniTrvala = UpravovanyAdresat.ZnakCisOrientacniTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].TypCislaDomuTrvala = UpravovanyAdresat.TypCislaDomuTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].NazMesCastTrvala = UpravovanyAdresat.NazMesCastTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].CastObecTrvala = UpravovanyAdresat.CastObecTrvala?.Trim();
                                        nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].PscTrvala = UpravovanyAdresat.PscTrvala;
                                    }

                                    // NastavAdresu must be called before AdresaKompletTrvala,
                                    // AdresaKomplet and NazevKomplet are read, because those three
                                    // values are what the parent's texts are set from.
                                    nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].NastavAdresu();
                                    nastaveniKomunikaceEssViewModel.AdresaTrvalaText = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].AdresaKompletTrvala;
                                    nastaveniKomunikaceEssViewModel.AdresaDorucovaciText = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].AdresaKomplet;

                                    nastaveniKomunikaceEssViewModel.NazevKomplet = nastaveniKomunikaceEssViewModel.Subjekty[UpravovanyAdresat.Radek - 1].NazevKomplet;

                                }

                                //refresh ListView                                                            
                                if (nastaveniKomunikaceEssViewModel.frmNastaveniKomunikace != null)
                                    nastaveniKomunikaceEssViewModel.frmNastaveniKomunikace.lvAdresati.Items.Refresh();
                            }

                            // The window closes only on this path. Validation errors and failed
                            // saves leave it open for correction.
                            frmUpravitAdresat.Close();
                        }
                    }
                }
            }            
        }

        /// <summary>
        /// Uzavření okna pro úpravu údajů selektovaného adresáta.
        /// </summary>
        private void Zrusit()
        {
            if (frmUpravitAdresat != null)
                frmUpravitAdresat.Close();
        }

        #region INotifyPropertyChanged members
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// CallerMemberName fills the name of the calling property, so setters call it without
        /// arguments.
        /// </summary>
        private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        { if (PropertyChanged != null)
                PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
        }

        /// <summary>
        /// Assigns and notifies only when Object.Equals reports a difference, and returns whether
        /// it did. For reference types without an Equals override, this compares references.
        /// </summary>
        protected bool SetProperty<T>(ref T field, T newValue, [CallerMemberName] string propertyName = null)
        {
            if (!Object.Equals(field, newValue))
            {
                field = newValue;
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
                return true;
            }
            return false;
        }
        #endregion
    }
}
