/*
 * Collects the settings for sending one document in a modal WPF dialog: the application settings,
 * the addressees from the given subject, attachments picked from disk, and the target case file or
 * document. The full constructor first stores its arguments. It then fills the choice lists from
 * enums, shows the first addressee, turns each settings entry into a display text plus an inactive
 * flag, and preselects an address kind and dispatch method for every addressee by priority rank.
 * Picker keys go through ProvedAkciClick, which creates a child view model that receives this
 * instance and shows its window modally. Ok validates the collected state and either shows every
 * problem in one warning, or copies everything into a parameters object, puts that on the shared
 * result object and closes the form. Zrusit only closes the form.
 */
using ASOL.FenixAvaConnector.Contracts;
using ASOL.FenixAvaConnector.Contracts.AvaModels;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Microsoft.EntityFrameworkCore;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Text;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Input;

namespace Fenix.SpisovaSluzba.Konektor.ViewModels
{
    /// <summary>
    /// Change notification has two paths: NotifyPropertyChanged raises the event unconditionally,
    /// while SetProperty raises it only when Equals says the value differs. Some setters call one
    /// of them, some call both.
    /// </summary>
    public class NastaveniKomunikaceEssViewModel : INotifyPropertyChanged
    {

        /// <summary>
        /// Událost, která se spustí jako reakce na vyvolání metody NotifyPropertyChanged
        /// </summary>
        public event PropertyChangedEventHandler? PropertyChanged;

        /// <summary>
        /// metoda volaná do DataGridu FrmNastaveniKomunikace formu,
        /// která zobrazuje stromovou strukturu disků a složek
        /// </summary>
        public Func<FolderFilterRequest, Task<List<FolderModelDetail>>>? getFoldersFunc;

        /// <summary>
        /// Shared with every child picker and editor view model, and used for the lookups in Ok,
        /// KontrolaNazvuSpisu and IsFileExtensionAllowed. NastaveniForm dereferences it without a
        /// null check, so it must be assigned before that method runs, as the full constructor
        /// does.
        /// </summary>
        public KonektorDbContext? dbContext;

        /// <summary>
        /// The caller passes in this result object, and Ok writes the finished parameters and the
        /// subject into it. Ok creates a new one only when the field is null.
        /// </summary>
        VysledekStatusEssForm? vysledek;

        //Formulář při otevírání komunikace
        public FrmNastaveniKomunikaceEss? frmNastaveniKomunikace;
        //Přiložené soubory
        public List<short> Priorita { get; set; } = new List<short>();
        /// <summary>
        /// NastaveniAtributu fills this with the description text of each EnPraceSeSpisem value, in
        /// the enum's declaration order.
        /// </summary>
        public List<string> PraceSeSpisemNazev { get; set; } = new List<string>();
        /// <summary>
        /// VybratSoubor appends a row for each picked file that passes the extension check. Ok
        /// later replaces the whole collection with the rows that have Check set, and that filtered
        /// collection is what the parameters receive.
        /// </summary>
        public ObservableCollection<Prilohy> PrilohySouboru { get; set; } = new ObservableCollection<Prilohy>();
        /// <summary>
        /// When the subject is not null, the full constructor replaces this with the subject's own
        /// AdresatSubjektuSeznam. The same collection object is shared with the subject and is
        /// later assigned to the parameters, so edits made to its rows here are visible through
        /// both.
        /// </summary>
        public ObservableCollection<AdresatSubjektu> Subjekty { get; set; } = new ObservableCollection<AdresatSubjektu>();

        //Obory záznamů
        public List<tSubjektTypSubjektu> TypSubjektu { get; set; } = new List<tSubjektTypSubjektu>();
        /// <summary>
        /// Holds the EnDruhPriloh descriptions offered as the attachment form. Ok maps the chosen
        /// NastaveniAplikace.EssFormaNazev back to its enum value by this same description text.
        /// </summary>
        public List<string> EssFormaNazev { get; set; } = new List<string>();
        public List<tAdresaElektronickaTyp> TypAdresyEl { get; set; } = new List<tAdresaElektronickaTyp>();
        public List<tAdresaPostovniTypAdresy> TypAdresyPost { get; set; } = new List<tAdresaPostovniTypAdresy>();
        /// <summary>
        /// NastaveniAtributu splits the postal address types so that TrvaleBydliste goes only into
        /// TypAdresyTrval, and every other postal type goes only into this list.
        /// </summary>
        public List<tAdresaPostovniTypAdresy> TypAdresyDoruc { get; set; } = new List<tAdresaPostovniTypAdresy>();
        public List<tAdresaPostovniTypAdresy> TypAdresyTrval { get; set; } = new List<tAdresaPostovniTypAdresy>();
        /// <summary>
        /// Filled in NastaveniAtributu with the description of every EnUloha value.
        /// </summary>
        public List<string> ZdrojTypNazev { get; set; } = new List<string>();
        EnUloha uloha;
        EnFenixZdrojTyp zdrojTyp;

        //combobox s menu eSSL
        CisDruhPrilohViewModel? cisDruhPrilohViewModel;
        /// <summary>
        /// Each field holds the view model of the picker of that kind that was opened most
        /// recently. Every click in ProvedAkciClick overwrites the field with a new instance.
        /// </summary>
        CisSpisPlanViewModel? cisSpisPlanViewModel;
        CisDruhDokumentuViewModel? cisDruhDokumentuViewModel;
        CisZpusVypraveniViewModel? cisZpusVypraveniViewModel;
        CisSpisovyUzelViewModel? cisSpisovyUzelViewModel;
        EssSpisVyberViewModel? essSpisVyberViewModel;

        private bool enableAtributChange;
        public bool EnableAtributChange
        {
            get { return enableAtributChange; }
            set { SetProperty(ref enableAtributChange, value); }
        }
        /// <summary>
        /// These are scratch values for the per-addressee dispatch picker. OtevriZpusobVypraveni
        /// resets the Id and the name before it opens the picker. After the picker closes, it
        /// copies a nonzero Id and a non-empty name onto the clicked row.
        /// </summary>
        public int CisZpusobVypraveniId = 0;
        public string CisZpusobVypraveniNazev = string.Empty;
        public bool CisZpusobVypraveniStav = false;

        private ICommand? cmdZpusobVypraveni;
        /// <summary>
        /// The command is created once on first access and then cached. Its command parameter goes
        /// straight to OtevriZpusobVypraveni, which acts only when that parameter is an
        /// AdresatSubjektu.
        /// </summary>
        public ICommand CmdZpusobVypraveni
        {
            get
            {
                return cmdZpusobVypraveni ??=
                    new Shared.CommandHandler(param => OtevriZpusobVypraveni(param), true);
            }
        }

        /// <summary>
        /// NactiSubjekt sets this from the first addressee's birth date using ToShortDateString, so
        /// its format follows the current culture. The value is left unchanged when that addressee
        /// has no date.
        /// </summary>
        private string? datumNarozeniText;
        public string? DatumNarozeniText
        {
            get { return datumNarozeniText; }
            set
            {
                datumNarozeniText = value;
                NotifyPropertyChanged("DatumNarozeniText");
            }
        }
        private string? idDbText;
        public string? IdDbText
        {
            get { return idDbText; }
            set
            {
                idDbText = value;
                NotifyPropertyChanged("IdDbText");
            }
        }

        private bool jeTlacitkoPovolenoSpisovyUzel;
        /// <summary>
        /// Vrací a nastavuje přístupnost tlačítka "Spisový uzel"
        /// </summary>
        public bool JeTlacitkoPovolenoSpisovyUzel
        {
            get
            {
                return jeTlacitkoPovolenoSpisovyUzel;
            }
            set
            {
                jeTlacitkoPovolenoSpisovyUzel = value;
                NotifyPropertyChanged("JeTlacitkoPovolenoSpisovyUzel");
            }
        }

        private bool jeTlacitkoPovolenoVecnaSkupina;
        /// <summary>
        /// Vrací a nastavuje přístupnost tlačítka "Věcná skupina"
        /// </summary>
        public bool JeTlacitkoPovolenoVecnaSkupina
        {
            get
            {
                return jeTlacitkoPovolenoVecnaSkupina;
            }
            set
            {
                jeTlacitkoPovolenoVecnaSkupina = value;
                NotifyPropertyChanged("JeTlacitkoPovolenoVecnaSkupina");
            }
        }

        private bool jeTlacitkoPovolenoDruhDokumentu;
        /// <summary>
        /// Vrací a nastavuje přístupnost tlačítka "Druh dokumentu"
        /// </summary>
        public bool JeTlacitkoPovolenoDruhDokumentu
        {
            get
            {
                return jeTlacitkoPovolenoDruhDokumentu;
            }
            set
            {
                jeTlacitkoPovolenoDruhDokumentu = value;
                NotifyPropertyChanged("JeTlacitkoPovolenoDruhDokumentu");
            }
        }

        private bool enableReadOnlySpis;
        /// <summary>
        /// Vrací a nastavuje ReadOnly u všech polí Spisu 
        /// </summary>
        public bool EnableReadOnlySpis
        {
            get { return enableReadOnlySpis; }
            set
            {
                enableReadOnlySpis = value;
                NotifyPropertyChanged("EnableReadOnlySpis");
            }
        }

        private bool enableReadOnlyDokument;
        /// <summary>
        /// Vrací a nastavuje ReadOnly u všech polí Dokumentu 
        /// </summary>
        public bool EnableReadOnlyDokument
        {
            get { return enableReadOnlyDokument; }
            set
            {
                enableReadOnlyDokument = value;
                NotifyPropertyChanged("EnableReadOnlyDokument");
            }
        }

        /// <summary>
        /// Neither constructor sets this flag, so it is false when NastaveniForm runs. When it is
        /// true at Ok, the dispatch method and address of every checked addressee are validated.
        /// </summary>
        private bool evidovatVeSpisoveSluzbe;

        /// <summary>
        /// Vrací a nastavuje zaškrtnutí u Evidovat ve spisové službě
        /// </summary>
        public bool EvidovatVeSpisoveSluzbe
        {
            get { return evidovatVeSpisoveSluzbe; }
            set
            {
                evidovatVeSpisoveSluzbe = value;
                NotifyPropertyChanged("EvidovatVeSpisoveSluzbe");
            }
        }

        /// <summary>
        /// NactiSubjekt derives this from the first addressee's type code. Because the property is
        /// a non-nullable enum, it keeps its default value when no code matches.
        /// </summary>
        private tSubjektTypSubjektu typSubjektuText;
        public tSubjektTypSubjektu TypSubjektuText
        {
            get { return typSubjektuText; }
            set
            {
                typSubjektuText = value;
                NotifyPropertyChanged("TypSubjektuText");
            }
        }

        /// <summary>
        /// Not read here except in Ok, which copies it unchanged into the parameters.
        /// </summary>
        private bool zobrazitDokument;
        public bool ZobrazitDokument
        {
            get { return zobrazitDokument; }
            set
            {
                zobrazitDokument = value;
                NotifyPropertyChanged("ZobrazitDokument");
            }
        }

        /// <summary>
        /// Steers Ok in two ways. When it is true, the case-file name must not already exist for
        /// this holder, and any VybranySpis is ignored. NastaveniForm forces it to false when
        /// PraceSeSpisem is 2.
        /// </summary>
        private bool zalozitNovySpis;
        public bool ZalozitNovySpis
        {
            get { return zalozitNovySpis; }
            set
            {
                zalozitNovySpis = value;
                NotifyPropertyChanged("ZalozitNovySpis");
            }
        }

        /// <summary>
        /// NactiSubjekt sets this to the first row of Subjekty. UpravitAdresata opens the editor
        /// only while it is not null.
        /// </summary>
        public AdresatSubjektu? UpravovanyAdresat { get; set; }

        private string? adresaDorucovaciText;
        public string? AdresaDorucovaciText
        {
            get { return adresaDorucovaciText; }
            set
            {
                adresaDorucovaciText = value;
                NotifyPropertyChanged("AdresaDorucovaciText");
            }
        }

        private string? adresaTrvalaText;
        public string? AdresaTrvalaText
        {
            get { return adresaTrvalaText; }
            set
            {
                adresaTrvalaText = value;
                NotifyPropertyChanged("AdresaTrvalaText");
            }
        }

        private decimal? ic;
        public decimal? Ic
        {
            get { return ic; }
            set
            {
                ic = value;
                NotifyPropertyChanged("Ic");
            }
        }

        private string? email;
        public string? Email
        {
            get { return email; }
            set
            {
                email = value;
                NotifyPropertyChanged("Email");
            }
        }

        NastaveniMajitel? nastaveniMajitel;
        public NastaveniMajitel? NastaveniMajitel
        {
            get { return nastaveniMajitel; }
            set
            {
                nastaveniMajitel = value;
                NotifyPropertyChanged("NastaveniMajitel");
            }
        }

        NastaveniVlastnik? vybranyVlastnik;
        public NastaveniVlastnik? VybranyVlastnik
        {
            get { return vybranyVlastnik; }
            set
            {
                vybranyVlastnik = value;
                NotifyPropertyChanged("VybranyVlastnik");
            }
        }

        /// <summary>
        /// Supplies the defaults for the whole dialog. NastaveniForm reads the display texts from
        /// it, NastaveniSubjektu reads the priorities and default dispatch methods, and Ok
        /// validates it and copies its Id and priority fields.
        /// </summary>
        NastaveniAplikace? nastaveniAplikace;
        public NastaveniAplikace? NastaveniAplikace
        {
            get { return nastaveniAplikace; }
            set
            {
                nastaveniAplikace = value;
                NotifyPropertyChanged("NastaveniAplikace");
                SetProperty(ref nastaveniAplikace, value);
            }
        }

        /// <summary>
        /// The subject given to the constructor. Ok stores it on the result only when it is not
        /// null.
        /// </summary>
        tSubjekt? tSubjekt;
        public tSubjekt? TSubjekt
        {
            get { return tSubjekt; }
            set
            {
                tSubjekt = value;
                NotifyPropertyChanged("TSubjekt");
                SetProperty(ref tSubjekt, value);
            }
        }

        /// <summary>
        /// Ok creates this only when it is null. If it is already set, Ok overwrites fields on the
        /// existing object, so any field that Ok does not assign keeps its earlier value.
        /// </summary>
        NastaveniESSSParametry? nastaveniESSSParametry;
        public NastaveniESSSParametry? NastaveniESSSParametry
        {
            get { return nastaveniESSSParametry; }
            set
            {
                nastaveniESSSParametry = value;
                NotifyPropertyChanged("NastaveniESSSParametry");
                SetProperty(ref nastaveniESSSParametry, value);
            }
        }


        private tAdresy? tAdresy;
        public tAdresy? TAdresy
        {
            get { return tAdresy; }
            set
            {
                tAdresy = value;
                NotifyPropertyChanged("TAdresy");
                SetProperty(ref tAdresy, value);
            }
        }

        private tAdresaElektronicka? tAdresaElektronicka;
        public tAdresaElektronicka? TAdresaElektronicka
        {
            get { return tAdresaElektronicka; }
            set
            {
                tAdresaElektronicka = value;
                NotifyPropertyChanged("TAdresaElektronicka");
                SetProperty(ref tAdresaElektronicka, value);
            }
        }

        private tAdresaPostovni? tAdresaTrvala;
        public tAdresaPostovni? TAdresaTrvala
        {
            get { return tAdresaTrvala; }
            set
            {
                tAdresaTrvala = value;
                NotifyPropertyChanged("TAdresaTrvala");
                SetProperty(ref tAdresaTrvala, value);
            }
        }

        private tAdresaPostovni? tAdresaDoruc;
        public tAdresaPostovni? TAdresaDoruc
        {
            get { return tAdresaDoruc; }
            set
            {
                tAdresaDoruc = value;
                NotifyPropertyChanged("TAdresaDoruc");
                SetProperty(ref tAdresaDoruc, value);
            }
        }

        private tAdresaDS? tAdresaDS;
        public tAdresaDS? TAdresaDS
        {
            get { return tAdresaDS; }
            set
            {
                tAdresaDS = value;
                NotifyPropertyChanged("TAdresaDS");
                SetProperty(ref tAdresaDS, value);
            }
        }

        private tIdentifikator? tIdentifikatorSubjekt;
        public tIdentifikator? TIdentifikatorSubjekt
        {
            get { return tIdentifikatorSubjekt; }
            set
            {
                tIdentifikatorSubjekt = value;
                NotifyPropertyChanged("TIdentifikatorSubjekt");
                SetProperty(ref tIdentifikatorSubjekt, value);
            }
        }

        public string? spisUzelText;
        /// <summary>
        /// NastaveniForm sets this to the configured case-file node's name, or to "??" when that
        /// node's EssStav is 0.
        /// </summary>
        public string? SpisUzelText
        {
            get
            {
                return spisUzelText;
            }
            set
            {
                spisUzelText = value;
                NotifyPropertyChanged("SpisUzelText");
            }
        }

        /// <summary>
        /// True marks the configured node as inactive. NastaveniForm sets it, and Ok refuses to
        /// save while it is true.
        /// </summary>
        public bool spisUzelStav;
        public bool SpisUzelStav
        {
            get
            {
                return spisUzelStav;
            }
            set
            {
                spisUzelStav = value;
                NotifyPropertyChanged("SpisUzelStav");
            }
        }

        public string? spis;
        /// <summary>
        /// Used by Ok only when ZalozitNovySpis is false. The repository then converts it into the
        /// case-file record that the parameters carry.
        /// </summary>
        public FolderModelDetail? VybranySpis { get; set; }
        public string? Spis
        {
            get
            {
                return spis;
            }
            set
            {
                spis = value;
                NotifyPropertyChanged("Spis");
            }
        }

        public string? dokument;
        /// <summary>
        /// Ok assigns this to the parameters only when it is not null, so a parameters object
        /// reused from an earlier Ok keeps its previous document otherwise.
        /// </summary>
        public EssDokument? VybranyDokument { get; set; }
        public string? Dokument
        {
            get
            {
                return dokument;
            }
            set
            {
                dokument = value;
                NotifyPropertyChanged("Dokument");
            }
        }

        private tIdentifikator? tIdentifikatorAdresaTrvala;
        public tIdentifikator? TIdentifikatorAdresaTrvala
        {
            get { return tIdentifikatorAdresaTrvala; }
            set
            {
                tIdentifikatorAdresaTrvala = value;
                NotifyPropertyChanged("TIdentifikatorAdresaTrvala");
                SetProperty(ref tIdentifikatorAdresaTrvala, value);
            }
        }

        private tIdentifikator? tIdentifikatorAdresaDoruc;
        public tIdentifikator? TIdentifikatorAdresaDoruc
        {
            get { return tIdentifikatorAdresaDoruc; }
            set
            {
                tIdentifikatorAdresaDoruc = value;
                NotifyPropertyChanged("TIdentifikatorAdresaDoruc");
                SetProperty(ref tIdentifikatorAdresaDoruc, value);
            }
        }

        private tIdentifikator? tIdentifikatorAdresaEl;
        public tIdentifikator? TIdentifikatorAdresaEl
        {
            get { return tIdentifikatorAdresaEl; }
            set
            {
                tIdentifikatorAdresaEl = value;
                NotifyPropertyChanged("TIdentifikatorAdresaEl");
                SetProperty(ref tIdentifikatorAdresaEl, value);
            }
        }

        DefineceNastaveniESSS? defineceNastaveniESSS;
        public DefineceNastaveniESSS? DefineceNastaveniESSS
        {
            get { return defineceNastaveniESSS; }
            set
            {
                defineceNastaveniESSS = value;
                NotifyPropertyChanged("DefineceNastaveniESSS");
                SetProperty(ref defineceNastaveniESSS, value);
            }
        }

        FenixMajitel? fenixMajitel;
        public FenixMajitel? FenixMajitel
        {
            get { return fenixMajitel; }
            set
            {
                fenixMajitel = value;
                NotifyPropertyChanged("FenixMajitel");
            }
        }

        public string? druhPrilohText;
        public string? DruhPrilohText
        {
            get
            {
                return druhPrilohText;
            }
            set
            {
                druhPrilohText = value;
                NotifyPropertyChanged("DruhPrilohText");
            }
        }

        public string? nazevDokumentu;
        public string? NazevDokumentu
        {
            get
            {
                return nazevDokumentu;
            }
            set
            {
                nazevDokumentu = value;
                NotifyPropertyChanged("NazevDokumentu");
            }
        }

        /// <summary>
        /// Ok requires this name to be non-empty. When a new case file is being founded, the name
        /// must also not match an existing case file of the same holder.
        /// </summary>
        public string? nazevSpisu;
        public string? NazevSpisu
        {
            get
            {
                return nazevSpisu;
            }
            set
            {
                nazevSpisu = value;
                NotifyPropertyChanged("NazevSpisu");
            }
        }

        public string? nazevSpisuPuvodni;
        public string? NazevSpisuPuvodni
        {
            get
            {
                return nazevSpisuPuvodni;
            }
            set
            {
                nazevSpisuPuvodni = value;
                NotifyPropertyChanged("NazevSpisuPuvodni");
            }
        }

        public string? typDokumentuText;
        public string? TypDokumentuText
        {
            get
            {
                return typDokumentuText;
            }
            set
            {
                typDokumentuText = value;
                NotifyPropertyChanged("TypDokumentuText");
            }
        }

        /// <summary>
        /// True marks the configured document type as inactive (EssStav 0). NastaveniForm then
        /// shows "??", and Ok reports it and blocks the save.
        /// </summary>
        public bool typDokumentuStav;
        public bool TypDokumentuStav
        {
            get
            {
                return typDokumentuStav;
            }
            set
            {
                typDokumentuStav = value;
                NotifyPropertyChanged("TypDokumentuStav");
            }
        }

        /// <summary>
        /// NactiSubjekt copies this from the first addressee.
        /// </summary>
        public string? nazevKomplet;
        public string? NazevKomplet
        {
            get
            {
                return nazevKomplet;
            }
            set
            {
                nazevKomplet = value;
                NotifyPropertyChanged("NazevKomplet");
            }
        }


        public string? spisPlanText;
        public string? SpisPlanText
        {
            get
            {
                return spisPlanText;
            }
            set
            {
                spisPlanText = value;
                NotifyPropertyChanged("SpisPlanText");
            }
        }

        /// <summary>
        /// True marks the configured subject plan as inactive. NastaveniForm sets it, and Ok
        /// reports it as an inactive plan.
        /// </summary>
        public bool spisPlanStav;
        public bool SpisPlanStav
        {
            get
            {
                return spisPlanStav;
            }
            set
            {
                spisPlanStav = value;
                NotifyPropertyChanged("SpisPlanStav");
            }
        }

        /// <summary>
        /// Datová schránka
        /// </summary>
        public string? zpusVypraveniDsText;
        /// <summary>
        /// Shows the default data-box dispatch method, or "??" when its EssStav is 0. Unlike the
        /// plan, type and node, no dialog-level flag is set here; the per-row ZpusVypraveniStav set
        /// in NastaveniSubjektu is what Ok checks.
        /// </summary>
        public string? ZpusVypraveniDsText
        {
            get
            {
                return zpusVypraveniDsText;
            }
            set
            {
                zpusVypraveniDsText = value;
                NotifyPropertyChanged("ZpusVypraveniDsText");
            }
        }

        /// <summary>
        /// Elektronická pošta
        /// </summary>
        public string? zpusVypraveniElText;
        public string? ZpusVypraveniElText
        {
            get
            {
                return zpusVypraveniElText;
            }
            set
            {
                zpusVypraveniElText = value;
                NotifyPropertyChanged("ZpusVypraveniElText");
            }
        }

        /// <summary>
        /// Poštovní adresa
        /// </summary>
        public string? zpusVypraveniPoText;
        public string? ZpusVypraveniPoText
        {
            get
            {
                return zpusVypraveniPoText;
            }
            set
            {
                zpusVypraveniPoText = value;
                NotifyPropertyChanged("ZpusVypraveniPoText");
            }
        }

        /// <summary>
        /// Shows the name of the default dispatch method for the delivery address, or "??" when
        /// that method's EssStav is 0.
        /// </summary>
        public string? zpusVypraveniDoText;
        public string? ZpusVypraveniDoText
        {
            get
            {
                return zpusVypraveniDoText;
            }
            set
            {
                zpusVypraveniDoText = value;
                NotifyPropertyChanged("ZpusVypraveniDoText");
            }
        }

        /// <summary>
        /// Passed to the case-file and document picker in ProvedAkciClick, and not used otherwise.
        /// </summary>
        public int Uzivatel { get; set; }

        /// <summary>
        /// Unlike the other commands, this getter builds a new DelegateCommand on every read. The
        /// parameter is a string action key that ProvedAkciClick switches on.
        /// </summary>
        public ICommand CmdProvedAkciKlik
        {
            get
            {
                return new DelegateCommand(null, ProvedAkciClick);
            }
        }

        /// <summary>
        /// The visibility properties hold the strings "Hidden" or "Visible". The parameterless
        /// constructor starts this one hidden and the three case-file ones visible.
        /// </summary>
        private string? enableVisibility;
        public string? EnableVisibility
        {
            get
            {
                return enableVisibility;
            }
            set
            {
                SetProperty(ref enableVisibility, value);
            }
        }

        /// <summary>
        /// NastaveniForm sets this to "Hidden" when PraceSeSpisem is 1 or when
        /// EvidovatVeSpisoveSluzbe is false. Nothing here sets it back to "Visible" afterwards.
        /// </summary>
        private string? enableVisibilitySpis;
        public string? EnableVisibilitySpis
        {
            get
            {
                return enableVisibilitySpis;
            }
            set
            {
                SetProperty(ref enableVisibilitySpis, value);
            }
        }

        private string? enableVisibilityNazevSpis;
        public string? EnableVisibilityNazevSpis
        {
            get
            {
                return enableVisibilityNazevSpis;
            }
            set
            {
                SetProperty(ref enableVisibilityNazevSpis, value);
            }
        }

        private string? enableVisibilityNewSpis;
        public string? EnableVisibilityNewSpis
        {
            get
            {
                return enableVisibilityNewSpis;
            }
            set
            {
                SetProperty(ref enableVisibilityNewSpis, value);
            }
        }

        private string? zobrazVzdyNastaveniApp;
        public string? ZobrazVzdyNastaveniApp
        {
            get { return zobrazVzdyNastaveniApp; }
            set
            {
                SetProperty(ref zobrazVzdyNastaveniApp, value);
            }
        }

        private ICommand? _cmdVybratSoubor;

        /// <summary>
        /// Each of the four commands that follow is created lazily and cached in its backing field,
        /// so every read returns the same instance. Each wraps one private method without a
        /// parameter.
        /// </summary>
        public ICommand CmdVybratSoubor
        {
            get
            {
                return _cmdVybratSoubor ??=
                    new Shared.CommandHandler(() => VybratSoubor(), true);
            }
        }

        private ICommand? _cmdUpravitAdresata;

        public ICommand CmdUpravitAdresata
        {
            get
            {
                return _cmdUpravitAdresata ??=
                    new Shared.CommandHandler(() => UpravitAdresata(), true);
            }
        }

        private ICommand? _cmdOk;

        public ICommand CmdOk
        {
            get
            {
                return _cmdOk ??=
                    new Shared.CommandHandler(() => Ok(), true);
            }
        }

        private ICommand? _cmdZrusit;

        public ICommand CmdZrusit
        {
            get
            {
                return _cmdZrusit ??=
                    new Shared.CommandHandler(() => Zrusit(), true);
            }
        }

        /// <summary>
        /// The case file already tied to the document. Ok falls back to it when no other case file
        /// can be resolved.
        /// </summary>
        EssSpis? EssSpisFromDokument { get; set; }
        /// <summary>
        /// Together with FenixDokumentId, this is passed only to the case-file and document picker.
        /// </summary>
        string? FenixDokumentZdroj { get; set; }
        long FenixDokumentId { get; set; }

        /// <summary> 
        /// IČO majitele, bude uloženo do Nastavení_ESSS_Parametry
        /// </summary>
        decimal? IcoMajitele = null;


        #region Construktor

        /// <summary>
        /// ViewModel, potřebný k otevření okna "NastaveniKomunikaceEss"
        /// </summary>
        public NastaveniKomunikaceEssViewModel()
        {
            // The full constructor runs this first through this(). That way NastaveniForm can
            // later override these starting values, for example by hiding the case-file section.
            EnableVisibility = "Hidden";
            EnableVisibilitySpis = "Visible";
            EnableVisibilityNewSpis = "Visible";
            EnableVisibilityNazevSpis = "Visible";
            EnableReadOnlySpis = false;
            EnableReadOnlyDokument = false;
            JeTlacitkoPovolenoSpisovyUzel = true;
            JeTlacitkoPovolenoVecnaSkupina = true;
            JeTlacitkoPovolenoDruhDokumentu = true;
        }

        /// <summary>
        /// The dialog for one Fenix document: the application settings, the holder, the document's case file and
        /// its addressees; Ok fills the given result in place.
        /// </summary>
        public NastaveniKomunikaceEssViewModel(KonektorDbContext _dbContext, FrmNastaveniKomunikaceEss frm, NastaveniAplikace nastaveniAplikace, decimal icoMajitele, string fenixDokumentZdroj, long fenixDokumentId, EssSpis? essSpisFromDokument, int uzivatel, tSubjekt subjekt, string nazev, string nazevSpisu, VysledekStatusEssForm vysledekStatusEssForm) : this()
        {
            // The order here matters. The stored fields must be in place before the four setup
            // calls, because NactiSubjekt reads Subjekty, NastaveniForm reads dbContext and
            // NastaveniAplikace, and NastaveniSubjektu needs both Subjekty and the settings.
            dbContext = _dbContext;
            frmNastaveniKomunikace = frm;
            NastaveniAplikace = nastaveniAplikace;
            IcoMajitele = icoMajitele;
            FenixDokumentZdroj = fenixDokumentZdroj;
            FenixDokumentId = fenixDokumentId;
            EssSpisFromDokument = essSpisFromDokument;
            Uzivatel = uzivatel;
            TSubjekt = subjekt;
            NazevDokumentu = nazev;
            NazevSpisu = nazevSpisu;
            vysledek = vysledekStatusEssForm;
            // Without a subject, Subjekty stays the empty collection from its initializer.
            // NactiSubjekt then shows nothing and the addressee loop in NastaveniSubjektu runs
            // zero times, yet the attachment form is still set to the paper value.
            if (subjekt != null)
                Subjekty = subjekt.AdresatSubjektuSeznam;
            NastaveniAtributu();
            NactiSubjekt();
            NastaveniForm();
            NastaveniSubjektu();
        }

        #endregion

        #region Public methody

        /// <summary>
        /// Provede načtení vybraného subjektu ze seznamu (bud Příjemci nebo odesílatelé) a nastaví textboxy
        /// </summary>
        public void NactiSubjekt()
        {
            // Only the first row fills the detail boxes and becomes UpravovanyAdresat. An empty
            // list leaves all of these properties unchanged.
            if (Subjekty != null)
            {
                if (Subjekty.Count > 0)
                {
                    UpravovanyAdresat = Subjekty[0];
                    AdresaDorucovaciText = Subjekty[0].AdresaKomplet;
                    AdresaTrvalaText = Subjekty[0].AdresaKompletTrvala;
                    Ic = Subjekty[0].Ic;
                    NazevKomplet = Subjekty[0].NazevKomplet;
                    Email = Subjekty[0].Email;
                    IdDbText = Subjekty[0].IdDb;
                    // The birth date text is set only when a date exists, so a value left from a
                    // previous call stays otherwise.
                    if (Subjekty[0].DatumNarozeni != null)
                    {
                        DatumNarozeniText = Subjekty[0].DatumNarozeni.Value.ToShortDateString();
                    }
                    // Maps the stored type code to the enum. "F" and "1" both give FO, "P" gives
                    // PFO and "B" gives PO. Any other code, or null, leaves TypSubjektuText
                    // unchanged.
                    switch (Subjekty[0].TypSubjektu)
                    {
                        case "F":
                            TypSubjektuText = tSubjektTypSubjektu.FO;
                            break;
                        case "1"://FO
                            TypSubjektuText = tSubjektTypSubjektu.FO;
                            break;
                        case "P":
                            TypSubjektuText = tSubjektTypSubjektu.PFO;
                            break;
                        case "B":
                            TypSubjektuText = tSubjektTypSubjektu.PO;
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Nastaví správné texty do prvků
        /// </summary>
        public void NastaveniForm()
        {
            // Load reads every row of these five code tables into the context's change tracker. EF
            // Core uses the tracked rows to fill navigation properties of other entities that the
            // same context tracks.
            dbContext.CisDruhyPriloh.Load(); //Seznam druhu dokumentů
            dbContext.CisSpisovePlany.Load(); //Seznam věcných skupin
            dbContext.CisTypyDokumentu.Load(); //Seznam Typu dokumentů
            dbContext.CisZpusobyVypraveni.Load(); //Seznam způsobů vypravení
            dbContext.CisSpisovyUzel.Load(); //Seznam způsobů spisových uzlů

            // The null test reads the backing field, and the lines below read through the
            // property; both refer to the same object.
            if (nastaveniAplikace != null)
            {
                if (NastaveniAplikace.DruhPriloh != null)
                    DruhPrilohText = NastaveniAplikace.DruhPriloh.Nazev;

                if (NastaveniAplikace.SpisovyPlan != null)
                {
                    // The sign and the name are joined with one space; for example, the sign "A.1"
                    // and the name "Plan" show as "A.1 Plan". An EssStav of 0 then replaces this
                    // text with "??" and sets SpisPlanStav.
                    SpisPlanText = NastaveniAplikace.SpisovyPlan.SpisovyPlanZnak +
                          " " + NastaveniAplikace.SpisovyPlan.Nazev;
                    // The flag is reset to false before the check, so a plan with a null EssStav
                    // counts as active.
                    SpisPlanStav = false;
                    if (NastaveniAplikace.SpisovyPlan.EssStav != null)
                    {
                        if (NastaveniAplikace.SpisovyPlan.EssStav.Value == 0)
                        {
                            SpisPlanStav = true;
                            SpisPlanText = "??";
                        }
                    }
                }
                if (NastaveniAplikace.TypDokumentu != null)
                {
                    TypDokumentuText = NastaveniAplikace.TypDokumentu.Nazev;
                    TypDokumentuStav = false;
                    if (NastaveniAplikace.TypDokumentu.EssStav != null)
                    {
                        if (NastaveniAplikace.TypDokumentu.EssStav.Value == 0)
                        {
                            TypDokumentuStav = true;
                            TypDokumentuText = "??";
                        }
                    }
                }

                // The four default dispatch methods follow one pattern: show the name, or "??"
                // when EssStav is 0. A null EssStav keeps the name.
                if (NastaveniAplikace.ZpusobVypDs != null)
                {
                    ZpusVypraveniDsText = NastaveniAplikace.ZpusobVypDs.Nazev;
                    //Stav = true - Value =0 , nelze vyvolat
                    if (NastaveniAplikace.ZpusobVypDs.EssStav != null)
                    {
                        if (NastaveniAplikace.ZpusobVypDs.EssStav.Value == 0)
                        {
                            ZpusVypraveniDsText = "??";
                        }
                    }
                }
                if (NastaveniAplikace.ZpusobVypEl != null)
                {
                    ZpusVypraveniElText = NastaveniAplikace.ZpusobVypEl.Nazev;
                    //Stav = true - Value =0 , nelze vyvolat
                    if (NastaveniAplikace.ZpusobVypEl.EssStav != null)
                    {
                        if (NastaveniAplikace.ZpusobVypEl.EssStav.Value == 0)
                        {
                            ZpusVypraveniElText = "??";
                        }
                    }
                }

                if (NastaveniAplikace.ZpusobVypPostovni != null)
                {
                    ZpusVypraveniPoText = NastaveniAplikace.ZpusobVypPostovni.Nazev;
                    //Stav = true - Value =0 , nelze vyvolat
                    if (NastaveniAplikace.ZpusobVypPostovni.EssStav != null)
                    {
                        if (NastaveniAplikace.ZpusobVypPostovni.EssStav.Value == 0)
                        {
                            ZpusVypraveniPoText = "??";
                        }
                    }
                }

                if (NastaveniAplikace.ZpusobVypDoruc != null)
                {
                    ZpusVypraveniDoText = NastaveniAplikace.ZpusobVypDoruc.Nazev;
                    //Stav = true - Value =0 , nelze vyvolat
                    if (NastaveniAplikace.ZpusobVypDoruc.EssStav != null)
                    {
                        if (NastaveniAplikace.ZpusobVypDoruc.EssStav.Value == 0)
                        {
                            ZpusVypraveniDoText = "??";
                        }
                    }
                }

                // The node follows the same rule as the plan: an EssStav of 0 sets SpisUzelStav
                // and shows "??". Ok then blocks the save until another node is chosen.
                if (NastaveniAplikace.SpisovyUzel != null)
                {
                    SpisUzelText = NastaveniAplikace.SpisovyUzel.Nazev;
                    SpisUzelStav = false;
                    if (NastaveniAplikace.SpisovyUzel.EssStav.HasValue)
                    {
                        if (NastaveniAplikace.SpisovyUzel.EssStav.Value == 0)
                        {
                            SpisUzelStav = true;
                            NastaveniAplikace.SpisovyUzel.Id = 0;
                            SpisUzelText = "??";
                        }
                    }
                }

                // Two independent checks can hide the case-file section. Because
                // EvidovatVeSpisoveSluzbe is false when the constructor calls this method, the
                // second check applies on that path whatever PraceSeSpisem is.
                if (NastaveniAplikace.PraceSeSpisem == 1)//Bez spisu
                {
                    EnableVisibilitySpis = "Hidden";
                }
                if (EvidovatVeSpisoveSluzbe == false)
                {
                    EnableVisibilitySpis = "Hidden";
                }
                // With PraceSeSpisem 2, ZalozitNovySpis is forced off. Ok then takes the selected
                // case file or the document's own case file instead of founding one.
                if (NastaveniAplikace.PraceSeSpisem == 2)//Je použití spisu přinucen
                {
                    ZalozitNovySpis = false;
                }
            }
        }

        #endregion

        #region Private methody


        /// <summary>
        /// Metoda, která zkontroluje zda se spis s daným názvem nenachází v aktuální databázi spisy
        /// </summary>
        /// <param name="NazevSpisu"></param>
        /// <returns></returns>
        private bool KontrolaNazvuSpisu(string NazevSpisu)
        {
            // Returns true only when a case file with exactly this name exists for the current
            // IcoMajitele. An empty name skips the query and returns false.
            bool Stav = false;
            if (NazevSpisu != string.Empty)
            {
                // The filter runs in the database, so case sensitivity follows the column
                // collation. AsNoTracking keeps the row out of the change tracker, and
                // FirstOrDefault stops at the first match.
                var check = dbContext.EssSpis.AsNoTracking()
                    .Where(where => where.Nazev == NazevSpisu &&
                    where.IcoMajitele == IcoMajitele)
                    .FirstOrDefault();
                if (check != null)
                {
                    Stav = true;
                }
            }
            return Stav;
        }

        /// <summary>
        /// Provede uložení nastavení
        /// </summary>
        private void Ok()
        {
            // Stav records whether any rule failed, and Chyba gathers the messages. Each failing
            // rule appends its text, preceded by a line break unless it is the first, so one
            // warning lists every problem. Example: a missing plan plus an inactive node gives two
            // lines.
            var Stav = false;
            string Chyba = "";
            //Nesmí být věcná skupina, neaktivní věcná skupina, nezadán název spisu, typ dokumentu, žádný způsob vypravení = 0
            if (NastaveniAplikace != null)
            {
                // The duplicate-name check runs only when a new case file is being founded.
                // Picking an existing case file skips it.
                if (ZalozitNovySpis)//Pokud zakládáme nový spis
                {
                    //Načtení ze seznamu
                    if (NazevSpisu != string.Empty)
                    {
                        //Kontrola zda neexistuje ve spisové službě Spis s daným názvem
                        var check = KontrolaNazvuSpisu(NazevSpisu);
                        if (check)
                        {
                            Stav = true;
                            Chyba += string.IsNullOrEmpty(Chyba) ? "Spis s daným názvem již existuje. Zadejte jiný název spisu, nebo vyberte již existující spis." : "\r\nSpis s daným názvem již existuje. Zadejte jiný název spisu, nebo vyberte již existující spis.";
                        }
                    }
                }

                // EssForma is derived here from the description that NastaveniSubjektu preset or
                // the user changed. A value of 0 afterwards is reported as no attachment form.
                NastaveniAplikace.EssForma = (short)EnumHelper.GetEnumIntValueFromDescription<EnDruhPriloh>(NastaveniAplikace.EssFormaNazev);

                if (NastaveniAplikace.EssForma == 0)
                {
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Není nastavena Forma příloh." : "\r\nNení nastavena Forma příloh.";
                }
                // SpisovyPlanId is nullable, and only an explicit 0 matches this check. The save
                // path later copies the Id only when it is not null.
                if (NastaveniAplikace.SpisovyPlanId == 0)
                {
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Není nastaven Spisový plán." : "\r\nNení nastaven Spisový plán.";
                }
                // These three flags come from NastaveniForm and mark a configured plan, node or
                // document type whose EssStav is 0.
                if (SpisPlanStav == true)
                {
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Nastavený Spisový plán není aktivní." : "\r\nNastavený Spisový plán není aktivní.";
                }
                if (SpisUzelStav == true)
                {
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Nastavený Spisový uzel není aktivní." : "\r\nNastavený Spisový uzel není aktivní.";
                }

                if (TypDokumentuStav == true)
                {
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Nastavený Druh dokumentu není aktivní." : "\r\nNastavený Druh dokumentu není aktivní.";
                }
                // Addressee checks run only when EvidovatVeSpisoveSluzbe is true, and only for
                // rows with Check set. Unchecked rows are not validated, but they still reach the
                // parameters inside the full Subjekty list.
                if (EvidovatVeSpisoveSluzbe)
                {
                    var subjekty = Subjekty.Where(where => where.Check == true).ToList();
                    if (subjekty.Count > 0)
                    {
                        for (int i = 0; i < subjekty.Count; i++)
                        {
                            //Kontrola zda je způsob vypravení neaktivní
                            if (subjekty[i].ZpusVypraveniStav)
                            {
                                Stav = true;
                                Chyba += string.IsNullOrEmpty(Chyba) ? "Nastavený Způsob vypravení není aktivní." : "\r\nNastavený Způsob vypravení není aktivní.";
                            }

                            //Kontrola zda je zadán způsob vypravení a zda způsob vypravení a adresa odpovídají 
                            if (subjekty[i].ZpusobVypraveniId == 0)
                            {
                                // A row without a dispatch method skips the address-match checks
                                // in the else branch below, because those checks look up the
                                // method's record by its Id.
                                Stav = true;
                                Chyba += string.IsNullOrEmpty(Chyba) ? "Chybí způsob vypravení." : "\r\nChybí způsob vypravení.";
                            }
                            else
                            {
                                //Kontrola adresy
                                //Typ elektronické adresy neodpovídá
                                //Typ poštovní adresy neodpovídá 

                                subjekty[i].AdresaVypraveni = (EnAdresaVypraveni)EnumHelper.GetEnumIntValueFromDescription<EnAdresaVypraveni>(subjekty[i].AdresaVypraveniText);
                                //Adresa vypraveni odpovida el. posta
                                if (subjekty[i].AdresaVypraveni == EnAdresaVypraveni.EAdresa)
                                {
                                    // The address kind is re-derived from its display text just
                                    // above, so the text shown in the grid decides the kind. For
                                    // an e-mail address, the method's linked handling code must be
                                    // ELEKTRONICKAPOSTA or EPODATELNAMAIL. Include fetches that
                                    // handling record in the same query.
                                    var cisZpusobVypraveni = dbContext.CisZpusobyVypraveni.AsNoTracking()
                                        .Include(where => where.EssCisZpusobManipulace).Where(where => where.Id == subjekty[i].ZpusobVypraveniId)
                                        .FirstOrDefault();
                                    // When the method has no linked handling record, no message is
                                    // added for this row.
                                    if (cisZpusobVypraveni.EssCisZpusobManipulace != null)
                                    {
                                        //Typ zpusobu manipulace el. adresy
                                        switch (cisZpusobVypraveni.EssCisZpusobManipulace.ZpusobManipulaceId)
                                        {
                                            case "ELEKTRONICKAPOSTA":
                                            case "EPODATELNAMAIL":
                                                break;
                                            default:
                                                Stav = true;
                                                Chyba += string.IsNullOrEmpty(Chyba) ? "Chybný způsob vypravení. Způsob manipulace neodpovídá typu elektronické adresy." : "\r\nChybný způsob vypravení. Způsob manipulace neodpovídá typu elektronické adresy.";
                                                break;
                                        }
                                    }
                                }
                                //Adresa vypraveni odpovida datove schránce
                                if (subjekty[i].AdresaVypraveni == EnAdresaVypraveni.DS)
                                {
                                    // For a data-box address, the linked handling code must be
                                    // exactly DATOVASCHRANKA; any other code adds the data-box
                                    // mismatch message.
                                    var cisZpusobVypraveni = dbContext.CisZpusobyVypraveni.AsNoTracking()
                                        .Include(where => where.EssCisZpusobManipulace).Where(where => where.Id == subjekty[i].ZpusobVypraveniId)
                                        .FirstOrDefault();
                                    if (cisZpusobVypraveni.EssCisZpusobManipulace != null)
                                    {
                                        //Typ zpusobu manipulace ds
                                        switch (cisZpusobVypraveni.EssCisZpusobManipulace.ZpusobManipulaceId)
                                        {
                                            case "DATOVASCHRANKA":
                                                break;
                                            default:
                                                Stav = true;
                                                Chyba += string.IsNullOrEmpty(Chyba) ? "Chybný způsob vypravení. Způsob manipulace neodpovídá typu datové schránky." : "\r\nChybný způsob vypravení. Způsob manipulace neodpovídá typu datové schránky.";
                                                break;
                                        }
                                    }
                                }
                                //Adresa vypraveni odpovida trvale posta
                                if (subjekty[i].AdresaVypraveni == EnAdresaVypraveni.TrvalaAdresa && subjekty[i].AdresaTrvala != 0)
                                {
                                    // The postal checks apply only when the AdresaTrvala reference
                                    // is nonzero. Type "Z" is validated as foreign: it needs a
                                    // foreign postcode plus either a country or a foreign house
                                    // number. Example: postcode and house number filled with an
                                    // empty country passes.
                                    if (!string.IsNullOrWhiteSpace(subjekty[i].TypAdresyTrvala) && subjekty[i].TypAdresyTrvala == "Z")
                                    {
                                        if (string.IsNullOrWhiteSpace(subjekty[i].PscZahranicniTrvala) || ((string.IsNullOrWhiteSpace(subjekty[i].StatTrvala)) && string.IsNullOrWhiteSpace(subjekty[i].CisdomZahranicniTrvala)))
                                        {
                                            Stav = true;
                                            Chyba += string.IsNullOrEmpty(Chyba) ? "U zahraniční poštovní adresy musí být vyplněna ulice, č. domu, obec a stát." : "\r\nU zahraniční poštovní adresy musí být vyplněna ulice, č. domu, obec a stát.";
                                        }
                                    }
                                    else if (subjekty[i]?.CisdomTrvala == null || ((subjekty[i]?.CisdomTrvala != null) && (subjekty[i]?.CisdomTrvala == 0)) || string.IsNullOrWhiteSpace(subjekty[i].TypCislaDomuTrvala) || string.IsNullOrWhiteSpace(subjekty[i].ObecTrvala) || subjekty[i]?.PscTrvala == null || ((subjekty[i]?.PscTrvala != null) && (subjekty[i]?.PscTrvala == 0)) || (string.IsNullOrWhiteSpace(subjekty[i].UliceTrvala) && string.IsNullOrWhiteSpace(subjekty[i].CastObecTrvala)))
                                    {
                                        // A domestic address fails when the house number or
                                        // postcode is null or 0, the house-number type or
                                        // municipality is blank, or both the street and the
                                        // municipality part are blank. Example: house 12, type and
                                        // municipality filled, postcode 11000, blank street but
                                        // filled part passes.
                                        Stav = true;
                                        Chyba += string.IsNullOrEmpty(Chyba) ? "U poštovní adresy musí být vyplněno č. domu, typ č. domu, obec, psč a zároveň buď ulice, nebo část obce." : "\r\nU poštovní adresy musí být vyplněno č. domu, typ č. domu, obec, psč a zároveň buď ulice, nebo část obce.";
                                    }
                                }
                                //Adresa vypraveni odpovida doručovací posta
                                if (subjekty[i].AdresaVypraveni == EnAdresaVypraveni.DoruccovaciAdresa && subjekty[i].Adresa != 0)
                                {
                                    // The delivery address follows the same rules as the permanent
                                    // address above, applied to its own fields and gated on Adresa
                                    // being nonzero.
                                    if (!string.IsNullOrWhiteSpace(subjekty[i].TypAdresy) && subjekty[i].TypAdresy == "Z")
                                    {
                                        if (string.IsNullOrWhiteSpace(subjekty[i].PscZahranicni) || ((string.IsNullOrWhiteSpace(subjekty[i].Stat)) && string.IsNullOrWhiteSpace(subjekty[i].CisdomZahranicni)))
                                        {
                                            Stav = true;
                                            Chyba += string.IsNullOrEmpty(Chyba) ? "U zahraniční doručovací adresy musí být vyplněna ulice, č. domu, obec a stát." : "\r\nU zahraniční doručovací adresy musí být vyplněna ulice, č. domu, obec a stát.";
                                        }
                                    }
                                    else if (subjekty[i]?.Cisdom == null || ((subjekty[i]?.Cisdom != null) && (subjekty[i]?.Cisdom == 0)) || string.IsNullOrWhiteSpace(subjekty[i].TypCislaDomu) || string.IsNullOrWhiteSpace(subjekty[i].Obec) || subjekty[i]?.Psc == null || ((subjekty[i]?.Psc != null) && (subjekty[i]?.Psc == 0)) || (string.IsNullOrWhiteSpace(subjekty[i].Ulice) && string.IsNullOrWhiteSpace(subjekty[i].CastObec)))
                                    {
                                        Stav = true;
                                        Chyba += string.IsNullOrEmpty(Chyba) ? "U doručovací adresy musí být vyplněno č. domu, typ č. domu, obec, psč a zároveň buď ulice, nebo část obce." : "\r\nU doručovací adresy musí být vyplněno č. domu, typ č. domu, obec, psč a zároveň buď ulice, nebo část obce.";
                                    }
                                }
                            }
                        }
                    }

                }
                //Název dokumentu je povinný
                if (NazevDokumentu == string.Empty)
                {
                    // Both names are required on every path, including when an existing case file
                    // or document was picked.
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Chybí název dokumentu." : "\r\nChybí název dokumentu.";
                }
                //Název spisu je povinný
                if (NazevSpisu == string.Empty)
                {
                    Stav = true;
                    Chyba += string.IsNullOrEmpty(Chyba) ? "Chybí název spisu." : "\r\nChybí název spisu.";
                }

            }
            // When NastaveniAplikace is null, none of the checks above run. Stav stays false and
            // the save path runs directly.
            if (Stav)
            {
                MessageBox.Show("Nastavení vstupní obrazovky není kompletní. \r\n" + Chyba, "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
            }
            else
            {
                //Provede se uložení Nastavení_ESSS_Parametry pro zaslání 
                if (NastaveniESSSParametry == null)
                    NastaveniESSSParametry = new NastaveniESSSParametry();
                // Nullable settings values are copied only when present. A parameters object
                // reused from an earlier Ok therefore keeps its previous value for any setting
                // that is now null.
                if (NastaveniAplikace != null)
                {
                    //Do ESSS parametru
                    NastaveniESSSParametry.PraceSeSpisem = NastaveniAplikace.PraceSeSpisem;
                    if (NastaveniAplikace.PrioritaDs != null) NastaveniESSSParametry.PrioritaDs = NastaveniAplikace.PrioritaDs.Value;
                    if (NastaveniAplikace.PrioritaEl != null) NastaveniESSSParametry.PrioritaEl = NastaveniAplikace.PrioritaEl.Value;
                    if (NastaveniAplikace.PrioritaTrvala != null) NastaveniESSSParametry.PrioritaTrvala = NastaveniAplikace.PrioritaTrvala.Value;
                    if (NastaveniAplikace.Prioritadoruc != null) NastaveniESSSParametry.Prioritadoruc = NastaveniAplikace.Prioritadoruc.Value;


                    if (NastaveniAplikace.SpisovyPlanId != null) NastaveniESSSParametry.SpisovyPlanId = NastaveniAplikace.SpisovyPlanId.Value;
                    //Musí být až dovnitř aplikace
                    if (NastaveniAplikace.TypDokumentuId != null) NastaveniESSSParametry.TypDokumentuId = NastaveniAplikace.TypDokumentuId.Value;
                    if (NastaveniAplikace.DruhPrilohId != null) NastaveniESSSParametry.DruhPrilohId = NastaveniAplikace.DruhPrilohId.Value;
                    if (NastaveniAplikace.ZpusobVypDsId != null) NastaveniESSSParametry.ZpusobVypDsId = NastaveniAplikace.ZpusobVypDsId.Value;
                    if (NastaveniAplikace.ZpusobVypElId != null) NastaveniESSSParametry.ZpusobVypElId = NastaveniAplikace.ZpusobVypElId.Value;
                    if (NastaveniAplikace.ZpusobVypPostovniId != null) NastaveniESSSParametry.ZpusobVypPostovniId = NastaveniAplikace.ZpusobVypPostovniId.Value;
                    if (NastaveniAplikace.ZpusobVypDorucId != null) NastaveniESSSParametry.ZpusobVypDorucId = NastaveniAplikace.ZpusobVypDorucId.Value;
                    if (NastaveniAplikace.SpisovyUzelId != null) NastaveniESSSParametry.SpisovyUzelId = NastaveniAplikace.SpisovyUzelId.Value;

                    if (NastaveniAplikace.EssForma != null) NastaveniESSSParametry.EssForma = NastaveniAplikace.EssForma.Value;
                }
                // Only checked attachments are kept, and the filtered collection replaces
                // PrilohySouboru itself. Example: three picked files with two checked leave two
                // rows in the dialog and in the parameters.
                if (PrilohySouboru.Count > 0)
                {
                    ObservableCollection<Prilohy> check = new ObservableCollection<Prilohy>();
                    foreach (var prilohySouboru in PrilohySouboru)
                    {
                        if (prilohySouboru.Check == true)
                        {
                            check.Add(prilohySouboru);
                        }
                    }
                    PrilohySouboru = check;
                }

                NastaveniESSSParametry.PrilohySouboru = PrilohySouboru;

                NastaveniESSSParametry.ZalozitNovySpis = ZalozitNovySpis;
                NastaveniESSSParametry.EvidovatVeSpisoveSluzbe = EvidovatVeSpisoveSluzbe;

                NastaveniESSSParametry.ZobrazitDokument = ZobrazitDokument;
                NastaveniESSSParametry.NazevDokumentu = NazevDokumentu;
                NastaveniESSSParametry.NazevSpisu = NazevSpisu;
                // Value throws InvalidOperationException when IcoMajitele is null. The full
                // constructor always sets it from a non-nullable argument.
                NastaveniESSSParametry.IcoMajitele = IcoMajitele.Value;
                NastaveniESSSParametry.Subjekty = Subjekty;
                // Starts as an empty record. That empty record is sent when a new case file is
                // being founded and the document has no case file of its own.
                var essSpis = new EssSpis();

                //Pokud je vybráno zadání do jiného než nového spisu, uloží se do ESSS parametru SPIS
                if (!ZalozitNovySpis && VybranySpis != null)
                {
                    // For a chosen existing case file, the repository maps the folder detail to a
                    // record. If that yields null, the document's own case file is used, and if
                    // that is also null, the parameters get null.
                    essSpis = FenixRepository.GetEssSpisFromFolderDetail(dbContext, VybranySpis);
                    if (essSpis == null)
                    {
                        if (EssSpisFromDokument != null)
                            essSpis = EssSpisFromDokument;
                    }
                }
                else
                {
                    // This branch covers founding a new case file, and also the case where no
                    // existing one was selected. The document's own case file, when present,
                    // replaces the empty record.
                    if (EssSpisFromDokument != null)
                        essSpis = EssSpisFromDokument;
                }

                if (VybranyDokument != null)
                {
                    NastaveniESSSParametry.EssDokument = VybranyDokument;
                }
                // Assigned unconditionally, so the parameters always get this Ok's result: null, a
                // blank record, the mapped selection or the document's case file.
                NastaveniESSSParametry.EssSpis = essSpis;
                if (vysledek == null)
                    vysledek = new VysledekStatusEssForm();
                // The caller holds the same result object, so after this method closes the form
                // the caller can read the parameters from it.
                vysledek.NastaveniESSSParametry = NastaveniESSSParametry;
                //Subjekt se načte při odeslání
                if (TSubjekt != null)
                    vysledek.Subjekt = TSubjekt;

                //Pokud je Fenix aktuálně otevřen, tak se pošlou informace formu
                if (frmNastaveniKomunikace != null)
                    frmNastaveniKomunikace.Close();
            }
        }

        /// <summary>
        /// Zavření formu Nastavení komunikace
        /// </summary>
        private void Zrusit()
        {
            //Pokud je Fenix aktuálně otevřen, tak se pošlou informace formu
            if (frmNastaveniKomunikace != null)
            {
                // Closing without touching vysledek leaves the result as the caller supplied it.
                // That is the only difference between this and a successful Ok.
                frmNastaveniKomunikace.Close();
            }
        }

        /// <summary>
        /// Metoda, která otevře Form pro úpravu adresáta
        /// </summary>
        private void UpravitAdresata()
        {
            // Only the row chosen in NactiSubjekt can be edited from here. The editor's view model
            // receives this instance and the very object stored in Subjekty, not a copy, so field
            // changes land on that same row.
            if (UpravovanyAdresat != null)
            {
                FrmUpravitAdresat formUpravit = new FrmUpravitAdresat();
                UpravitAdresatViewModel upravitAdresatViewModel = new UpravitAdresatViewModel(dbContext, this, UpravovanyAdresat, formUpravit);
                formUpravit.DataContext = upravitAdresatViewModel;
                formUpravit.ShowModal();
            }
        }

        private void VybratSoubor()
        {
            // The dialog offers every file type and allows several files at once; the extension
            // filtering happens afterwards, one file at a time.
            OpenFileDialog ofd = new OpenFileDialog();
            ofd.Filter = "All files (*.*)|*.*";
            ofd.Multiselect = true;
            if (ofd.ShowDialog() == true)
            {
                // Select is lazy, so each row is built when the loop reaches it. Nazev is the file
                // name with invalid characters and spaces removed, while Cesta keeps the full
                // original path. Example: "C:\docs\my report.pdf" gives Nazev "myreport.pdf".
                IEnumerable<Prilohy> Files = ofd.FileNames.Select(x => new Prilohy() { Nazev = KontrolaNazvu(Path.GetFileName(x)), Cesta = x, Check = true });
                foreach (var prilohy in Files)
                {
                    // The check uses the cleaned name. Allowed files are appended without a
                    // duplicate check, so picking a file twice lists it twice, and each rejected
                    // file gets its own warning box.
                    if (IsFileExtensionAllowed(prilohy.Nazev))
                    {
                        PrilohySouboru.Add(prilohy);
                    }
                    else
                    {
                        System.Windows.MessageBox.Show("Soubor " + prilohy.Nazev + " má nepovolený typ.", "Varování", MessageBoxButton.OK, MessageBoxImage.Warning);
                    }
                }
            }
        }

        /// <summary>
        /// Zkontroluje, zda se v názvu nevyskytuje neplatný znak pro ukládání souborů
        /// </summary>
        /// <param name="nazev"></param>
        /// <returns></returns>
        private string KontrolaNazvu(string nazev)
        {
            // Characters are removed rather than replaced. Example: "a b?.txt" becomes "ab.txt". A
            // name made only of such characters returns an empty string.
            char[] invalidFileNameChars = Path.GetInvalidFileNameChars(); // Získejte nelegální znaky pro Windows
            HashSet<char> invalidChars = new HashSet<char>(invalidFileNameChars);
            invalidChars.Add(' '); // Přidejte mezeru jako další nelegální znak

            StringBuilder validFileName = new StringBuilder();
            foreach (char c in nazev)
            {
                if (!invalidChars.Contains(c))
                {
                    validFileName.Append(c);
                }
            }

            return validFileName.ToString();
        }

        /// <summary>
        /// Otevře formulář pro vybrání
        /// </summary>
        /// <param name="obj"></param>
        private void ProvedAkciClick(object obj)
        {
            // The parameter's text is a fixed action key from the view. A key that matches no case
            // does nothing.
            switch (obj.ToString())
            {
                case "VyberDokumentu_Click":

                    // Every code-list picker follows the same pattern. It creates the window,
                    // attaches a new view model built from the shared context, this instance and
                    // IcoMajitele, and shows the window modally only if the view model loaded at
                    // least one row, so an empty code list opens nothing.
                    FrmCisDruhDokumentu _CalFormVybS = new FrmCisDruhDokumentu();
                    cisDruhDokumentuViewModel = new CisDruhDokumentuViewModel(dbContext, this, _CalFormVybS, IcoMajitele);
                    _CalFormVybS.DataContext = cisDruhDokumentuViewModel;
                    if (cisDruhDokumentuViewModel.DruhDokumentu != null)
                        if (cisDruhDokumentuViewModel.DruhDokumentu.Count > 0)
                            _CalFormVybS.ShowModal();

                    break;
                case "VyberSpis_Click":

                    FrmCisSpisPlan _CalFormVyb = new FrmCisSpisPlan();
                    cisSpisPlanViewModel = new CisSpisPlanViewModel(dbContext, this, _CalFormVyb, IcoMajitele);
                    _CalFormVyb.DataContext = cisSpisPlanViewModel;
                    if (cisSpisPlanViewModel.SpisovyPlan != null)
                        if (cisSpisPlanViewModel.SpisovyPlan.Count > 0)
                            _CalFormVyb.ShowModal();
                    break;
                case "VyberSpisUzel_Click":
                    FrmCisSpisovyUzel _CalFormVybSpisUzel = new FrmCisSpisovyUzel();
                    cisSpisovyUzelViewModel = new CisSpisovyUzelViewModel(dbContext, this, _CalFormVybSpisUzel, IcoMajitele);
                    _CalFormVybSpisUzel.DataContext = cisSpisovyUzelViewModel;
                    if (cisSpisovyUzelViewModel.SpisovyUzel != null)
                        if (cisSpisovyUzelViewModel.SpisovyUzel.Count > 0)
                            _CalFormVybSpisUzel.ShowModal();
                    break;
                case "VyberDruhu_Click":

                    FrmCisDruhPriloh _CalFormVybDrP = new FrmCisDruhPriloh();
                    cisDruhPrilohViewModel = new CisDruhPrilohViewModel(dbContext, this, _CalFormVybDrP, IcoMajitele);
                    _CalFormVybDrP.DataContext = cisDruhPrilohViewModel;
                    if (cisDruhPrilohViewModel.DruhPriloh != null)
                        if (cisDruhPrilohViewModel.DruhPriloh.Count > 0)
                            _CalFormVybDrP.ShowModal();

                    break;
                case "VyberVypraveniDs_Click":

                    FrmCisZpusVypraveni _CalFormVybVypDs = new FrmCisZpusVypraveni();
                    // The four dispatch-method cases share one window type and differ only in the
                    // property name string passed in: ZpusobVypDsId, ZpusobVypElId,
                    // ZpusobVypPostovniId or ZpusobVypDorucId.
                    cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, _CalFormVybVypDs, "ZpusobVypDsId", IcoMajitele);
                    _CalFormVybVypDs.DataContext = cisZpusVypraveniViewModel;
                    if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
                        if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
                            _CalFormVybVypDs.ShowModal();
                    break;
                case "VyberVypraveniEl_Click":

                    FrmCisZpusVypraveni _CalFormVybVypEl = new FrmCisZpusVypraveni();
                    cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, _CalFormVybVypEl, "ZpusobVypElId", IcoMajitele);
                    _CalFormVybVypEl.DataContext = cisZpusVypraveniViewModel;
                    if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
                        if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
                            _CalFormVybVypEl.ShowModal();
                    break;
                case "VyberVypraveniPa_Click":

                    FrmCisZpusVypraveni _CalFormVybVypPa = new FrmCisZpusVypraveni();
                    cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, _CalFormVybVypPa, "ZpusobVypPostovniId", IcoMajitele);
                    _CalFormVybVypPa.DataContext = cisZpusVypraveniViewModel;
                    if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
                        if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
                            _CalFormVybVypPa.ShowModal();
                    break;

                case "VyberVypraveniDa_Click":
                    FrmCisZpusVypraveni _CalFormVybVypDa = new FrmCisZpusVypraveni();
                    cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, _CalFormVybVypDa, "ZpusobVypDorucId", IcoMajitele);
                    _CalFormVybVypDa.DataContext = cisZpusVypraveniViewModel;
                    if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
                        if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
                            _CalFormVybVypDa.ShowModal();
                    break;
                case "VyberEssSpis_Click":
                    FrmEssSpisVyber _CalFormVybEssSpis = new FrmEssSpisVyber();
                    // The case-file and document picker opens without a row-count check. The
                    // case-file key passes 0 and an empty name, and the document key passes 1 and
                    // NazevDokumentu; the other arguments are the same.
                    essSpisVyberViewModel = new EssSpisVyberViewModel(dbContext, _CalFormVybEssSpis, this, 0, FenixDokumentZdroj, FenixDokumentId, "", IcoMajitele, Uzivatel);
                    _CalFormVybEssSpis.DataContext = essSpisVyberViewModel;
                    _CalFormVybEssSpis.ShowModal();
                    break;
                case "VyberEssDokument_Click":
                    FrmEssSpisVyber _CalFormVybEssDokument = new FrmEssSpisVyber();
                    essSpisVyberViewModel = new EssSpisVyberViewModel(dbContext, _CalFormVybEssDokument, this, 1, FenixDokumentZdroj, FenixDokumentId, NazevDokumentu, IcoMajitele, Uzivatel);
                    _CalFormVybEssDokument.DataContext = essSpisVyberViewModel;
                    _CalFormVybEssDokument.ShowModal();
                    break;
            }
        }

        /// <summary>
        /// Metoda pro otevření formu zpusobu vypraveni
        /// </summary>
        /// <param name="parameter"></param>
        private void OtevriZpusobVypraveni(object parameter)
        {
            // The parameter is the clicked row. Rows are matched back by Radek rather than by
            // reference, so every row carrying that same Radek value gets the chosen method.
            if (Subjekty != null)
            {
                var celyAdresat = parameter as AdresatSubjektu; // Přetypování parametru na AdresatSubjektu
                if (celyAdresat != null)
                {
                    int id = celyAdresat.Radek;
                    FrmCisZpusVypraveni _CalFormVybVypDa = new FrmCisZpusVypraveni();
                    // These values are reset before the picker opens. If it is closed without a
                    // choice, or is not shown because it has no rows, they stay 0 and empty, and
                    // the loop below changes nothing.
                    CisZpusobVypraveniId = 0;
                    CisZpusobVypraveniNazev = string.Empty;
                    cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, _CalFormVybVypDa, "ZpusobVypAdresatSubjektu", IcoMajitele);
                    _CalFormVybVypDa.DataContext = cisZpusVypraveniViewModel;
                    if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
                        if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
                            _CalFormVybVypDa.ShowModal();

                    //Doplnění do kolekce Subjekty
                    for (int i = 0; i < Subjekty.Count; i++)
                    {
                        // Rows are changed in place without change notification, which is why the
                        // list view's items are refreshed after the loop.
                        if (Subjekty[i].Radek == id)
                        {
                            if (CisZpusobVypraveniId != 0)
                            {
                                Subjekty[i].ZpusobVypraveniId = CisZpusobVypraveniId;
                            }
                            if (CisZpusobVypraveniNazev != string.Empty)
                            {
                                // A new method name also clears the row's inactive flag, so Ok no
                                // longer reports that row as having an inactive method.
                                Subjekty[i].ZpusVypraveniStav = false;
                                Subjekty[i].ZpusobVypraveniText = CisZpusobVypraveniNazev;
                            }
                        }
                    }
                    //Refresh LV
                    frmNastaveniKomunikace.lvAdresati.Items.Refresh();
                }
            }
        }

        private void NastaveniIkon()
        {
            if (VybranyVlastnik.Uloha != EnUloha.NONE)
            {
                string sPath = UlohaConvertor.GetUlohaIconPath(VybranyVlastnik.Uloha);
                if (File.Exists(sPath))
                {
                    VybranyVlastnik.Icon = new System.Windows.Media.Imaging.BitmapImage(new Uri(sPath, UriKind.RelativeOrAbsolute));
                }
                VybranyVlastnik.ZdrojTypNazev = EnumConvertor.GetDescription(VybranyVlastnik.Uloha);
            }
        }

        private void NastaveniSubjektu()
        {
            // Builds a map from address kind to rank and sorts it ascending by rank. For each
            // addressee, it takes the first kind in that order whose value is not blank, and sets
            // the address kind, its text and the matching default dispatch method.
            Dictionary<string, int> Priorita = new Dictionary<string, int>();
            if (Subjekty != null && NastaveniAplikace != null)
            {
                //Nastavení pro prioritu
                bool Stav = NastaveniAplikace.PrioritaDefault;
                // When PrioritaDefault is set, fixed ranks are used: data box 1, delivery address
                // 2, permanent address 3, e-mail 4. Otherwise the settings ranks apply, and a kind
                // whose rank is null is left out of the map and is never chosen.
                if (!Stav)
                {
                    if (NastaveniAplikace.PrioritaDs != null)
                        Priorita.Add("PrioritaDs", NastaveniAplikace.PrioritaDs.Value);
                    if (NastaveniAplikace.PrioritaEl != null)
                        Priorita.Add("PrioritaEl", NastaveniAplikace.PrioritaEl.Value);
                    if (NastaveniAplikace.PrioritaTrvala != null)
                        Priorita.Add("PrioritaTrvala", NastaveniAplikace.PrioritaTrvala.Value);
                    if (NastaveniAplikace.Prioritadoruc != null)
                        Priorita.Add("Prioritadoruc", NastaveniAplikace.Prioritadoruc.Value);
                }
                else
                {
                    Priorita.Add("PrioritaDs", 1);
                    Priorita.Add("PrioritaEl", 4);
                    Priorita.Add("PrioritaTrvala", 3);
                    Priorita.Add("Prioritadoruc", 2);
                }
                //ORDER ASC hodnoty
                var sortedList = Priorita.OrderBy(p => p.Value);

                // Becomes true when any addressee is given a data-box or e-mail address. After the
                // loop, that alone decides the attachment form for the whole document: electronic
                // when true, paper when false.
                bool ZpusobVypraveniStav = false;

                // Example with the default ranks: a row with a blank IdDb but filled delivery,
                // permanent and e-mail addresses skips the data box and takes the delivery address
                // at rank 2. E-mail at rank 4 is never reached, and the row does not make the form
                // electronic.
                for (int i = 0; i < Subjekty.Count; i++)
                {
                    foreach (var priorita in sortedList)
                    {
                        string key = priorita.Key;
                        int value = priorita.Value;
                        //Pokud je hodnota value = 1 =>IDDB
                        if (key == "PrioritaDs")
                        {
                            // Null or whitespace-only values fall through to the next rank.
                            // TrimEnd is applied before comparing with the empty string, so
                            // trailing spaces alone do not count as a value.
                            if (Subjekty[i].IdDb != null)
                            {
                                //ISDS(QT) adresa - Předvolit hodnotu datová schránka
                                if (Subjekty[i].IdDb.TrimEnd() != "")
                                {
                                    Subjekty[i].AdresaVypraveni = EnAdresaVypraveni.QT;
                                    Subjekty[i].AdresaVypraveniText = EnumConvertor.GetDescription(Subjekty[i].AdresaVypraveni);//Text
                                    ZpusobVypraveniStav = true;
                                    if (NastaveniAplikace != null)
                                    {
                                        if (NastaveniAplikace.ZpusobVypDs != null)
                                        {
                                            // The row's inactive flag mirrors the default method's
                                            // EssStav: 0 marks it inactive, while null or any
                                            // other value marks it active. When there is no
                                            // default method, the row keeps its earlier Id, text
                                            // and flag, but the break still ends the search.
                                            Subjekty[i].ZpusobVypraveniId = NastaveniAplikace.ZpusobVypDs.Id;
                                            Subjekty[i].ZpusobVypraveniText = NastaveniAplikace.ZpusobVypDs.Nazev;

                                            Subjekty[i].ZpusVypraveniStav = false;
                                            if (NastaveniAplikace.ZpusobVypDs.EssStav != null)
                                            {
                                                if (NastaveniAplikace.ZpusobVypDs.EssStav.Value == 0)
                                                    Subjekty[i].ZpusVypraveniStav = true;
                                            }
                                        }
                                    }
                                    break;
                                }
                            }
                        }
                        //Pokud je hodnota value = 4 => Email
                        if (key == "PrioritaEl")
                        {
                            // The e-mail branch works like the data-box branch, but uses the
                            // EAdresa kind and the default electronic dispatch method.
                            if (Subjekty[i].Email != null)
                            {
                                //Elektronická pošta (AdresaVypraveni - id=40)
                                if (Subjekty[i].Email.TrimEnd() != "")
                                {
                                    Subjekty[i].AdresaVypraveni = EnAdresaVypraveni.EAdresa;
                                    Subjekty[i].AdresaVypraveniText = EnumConvertor.GetDescription(Subjekty[i].AdresaVypraveni);//Text
                                    ZpusobVypraveniStav = true;
                                    if (NastaveniAplikace != null)
                                    {
                                        if (NastaveniAplikace.ZpusobVypEl != null)
                                        {
                                            Subjekty[i].ZpusobVypraveniId = NastaveniAplikace.ZpusobVypEl.Id;
                                            Subjekty[i].ZpusobVypraveniText = NastaveniAplikace.ZpusobVypEl.Nazev;

                                            Subjekty[i].ZpusVypraveniStav = false;
                                            if (NastaveniAplikace.ZpusobVypEl.EssStav != null)
                                            {
                                                if (NastaveniAplikace.ZpusobVypEl.EssStav.Value == 0)
                                                    Subjekty[i].ZpusVypraveniStav = true;
                                            }
                                        }
                                    }
                                    break;
                                }
                            }
                        }
                        //Pokud je hodnota value = 3 =>No
                        if (key == "PrioritaTrvala")
                        {
                            //Trvalá adresa (AdresaVypraveni - id=30) => Předvolit hodnotu poštovní adresa
                            if (Subjekty[i].AdresaKompletTrvala != null)
                            {
                                if (Subjekty[i].AdresaKompletTrvala.TrimEnd() != "")
                                {
                                    Subjekty[i].AdresaVypraveni = EnAdresaVypraveni.TrvalaAdresa;
                                    Subjekty[i].AdresaVypraveniText = EnumConvertor.GetDescription(Subjekty[i].AdresaVypraveni);//Text
                                    // The two postal kinds do not set ZpusobVypraveniStav, so by
                                    // themselves they never switch the attachment form to
                                    // electronic.
                                    if (NastaveniAplikace != null)
                                    {
                                        if (NastaveniAplikace.ZpusobVypPostovni != null)
                                        {
                                            Subjekty[i].ZpusobVypraveniId = NastaveniAplikace.ZpusobVypPostovni.Id;
                                            Subjekty[i].ZpusobVypraveniText = NastaveniAplikace.ZpusobVypPostovni.Nazev;
                                            Subjekty[i].ZpusVypraveniStav = false;
                                            if (NastaveniAplikace.ZpusobVypPostovni.EssStav != null)
                                            {
                                                if (NastaveniAplikace.ZpusobVypPostovni.EssStav.Value == 0)
                                                    Subjekty[i].ZpusVypraveniStav = true;
                                            }
                                        }
                                    }
                                    break;
                                }
                            }
                        }
                        //Pokud je hodnota value = 2 =>No
                        if (key == "Prioritadoruc")
                        {
                            if (Subjekty[i].AdresaKomplet != null)
                            {
                                //Doručovací adresa (AdresaVypraveni - id=20)
                                if (Subjekty[i].AdresaKomplet.TrimEnd() != "")
                                {
                                    Subjekty[i].AdresaVypraveni = EnAdresaVypraveni.DoruccovaciAdresa;
                                    Subjekty[i].AdresaVypraveniText = EnumConvertor.GetDescription(Subjekty[i].AdresaVypraveni);//Text
                                    if (NastaveniAplikace != null)
                                    {
                                        if (NastaveniAplikace.ZpusobVypDoruc != null)
                                        {
                                            Subjekty[i].ZpusobVypraveniId = NastaveniAplikace.ZpusobVypDoruc.Id;
                                            Subjekty[i].ZpusobVypraveniText = NastaveniAplikace.ZpusobVypDoruc.Nazev;
                                            Subjekty[i].ZpusVypraveniStav = false;
                                            if (NastaveniAplikace.ZpusobVypDoruc.EssStav != null)
                                            {
                                                if (NastaveniAplikace.ZpusobVypDoruc.EssStav.Value == 0)
                                                    Subjekty[i].ZpusVypraveniStav = true;
                                            }
                                        }
                                    }
                                    break;
                                }
                            }
                        }
                    }


                }
                // Example: with one addressee given a data box and another given only a postal
                // address, the flag is true and the whole document gets the electronic form.
                if (ZpusobVypraveniStav)
                {
                    //Pokud je DS => Forma přípisu na elektronickou
                    NastaveniAplikace.EssFormaNazev = EnumConvertor.GetDescription(EnDruhPriloh.ELEKTRONICKY);//ELEKTRONICKÝ Přibližný slovní popis
                }
                else
                {
                    //Pokud není DS => Forma přípisu na listinnou
                    NastaveniAplikace.EssFormaNazev = EnumConvertor.GetDescription(EnDruhPriloh.LISTOVNY);//LISTOVNÝ Přibližný slovní popis
                }
            }
        }

        /// <summary>
        /// Fills every choice list from enum values in declaration order: priorities 1 to 4,
        /// subject types, electronic and postal address types, and the description texts of three
        /// enums.
        /// </summary>
        private void NastaveniAtributu()
        {
            //Seznam prirozenych cisel pro prioritu

            short[] values = { 1, 2, 3, 4 };

            // AddRange and the Add calls below append to the lists instead of replacing them, so
            // running this method a second time would list every entry twice.
            Priorita.AddRange(values);

            TypSubjektu = ((tSubjektTypSubjektu[])Enum.GetValues(typeof(tSubjektTypSubjektu))).ToList();
            TypAdresyEl = ((tAdresaElektronickaTyp[])Enum.GetValues(typeof(tAdresaElektronickaTyp))).ToList();
            TypAdresyPost = ((tAdresaPostovniTypAdresy[])Enum.GetValues(typeof(tAdresaPostovniTypAdresy))).ToList();
            foreach (tAdresaPostovniTypAdresy t in TypAdresyPost)
            {
                if (t == tAdresaPostovniTypAdresy.TrvaleBydliste)
                    TypAdresyTrval.Add(t);
                else
                    TypAdresyDoruc.Add(t);
            }
            //Vykreslení základní forny komunikace
            var praceSeSpisem = ((EnPraceSeSpisem[])Enum.GetValues(typeof(EnPraceSeSpisem))).ToList();
            foreach (var item in praceSeSpisem)
            {
                PraceSeSpisemNazev.Add(EnumConvertor.GetDescription(item));
            }

            var druhyPriloh = ((EnDruhPriloh[])Enum.GetValues(typeof(EnDruhPriloh))).ToList();
            foreach (var item in druhyPriloh)
            {
                EssFormaNazev.Add(EnumConvertor.GetDescription(item));
            }

            //Zdroj Typ
            var uloha = ((EnUloha[])Enum.GetValues(typeof(EnUloha))).ToList();
            foreach (var item in uloha)
            {
                ZdrojTypNazev.Add(EnumConvertor.GetDescription(item));
            }
        }

        /// <summary>
        /// Notifikace o změně "Property"
        /// </summary>
        /// <param name="propertyName"></param>
        private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        {
            // Most setters pass the name explicitly. Called with no argument, CallerMemberName
            // supplies the calling member's name.
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
        }

        /// <summary>
        /// Compares the values with object.Equals, so a reference type that does not override
        /// Equals counts as changed only when a different instance is assigned. The return value
        /// tells whether the field was replaced and the event raised.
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

        /// <summary>
        /// Metoda na základě licenčních nastavení rozhodne, zda je daný soubor povolen či nikoli
        /// </summary>
        /// <param name="fileName"></param>
        /// <returns></returns>
        private bool IsFileExtensionAllowed(string fileName)
        {
            // Pokud je systém ready jako kontext které měj informace z fenix.db 
            if (dbContext == null || string.IsNullOrEmpty(fileName))
            {
                // Without a context, or with an empty name, the file is rejected before any
                // lookup.
                return false;
            }
            // Získejte příponu souboru
            var extension = Path.GetExtension(fileName)?.Replace(".", string.Empty);

            // The extension is taken without its dot. AsEnumerable loads the whole table and
            // filters it in memory with ordinary string equality, so "PDF" and "pdf" are different
            // keys. Only rows whose IcoMajitele is set and equal to the current holder's are
            // considered.
            var existujeLicenceKPA = dbContext.EssCisKontrolaSouboru
                .AsEnumerable().Where(x => x.Pripona == extension && x.IcoMajitele != null && x.IcoMajitele == IcoMajitele);

            // A vrať že jestli je povoleni true či false 
            if (existujeLicenceKPA.Any()) //jsou licence
            {
                // If the holder has rows for this extension, the file is allowed when any one of
                // them has Povoleno set. Example: a single "exe" row with Povoleno false rejects
                // "a.exe", while "a.pdf", which has no row, is allowed.
                return existujeLicenceKPA.Any(x => x.Povoleno);
            }

            // Pokud nemáš žádné licence vracíš defaultní true, tedy f, xlsx, docx, png, jpg
            return true; //nemají licence


        }
        #endregion

    }

}
