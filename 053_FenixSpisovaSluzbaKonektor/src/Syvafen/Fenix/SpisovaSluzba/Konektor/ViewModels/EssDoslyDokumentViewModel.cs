/*
 * Drives a WPF dialog that lists incoming ESS documents that are new and held by Spravce. The user
 * filters and pages the list and ticks exactly one document for Ok. The constructor picks the
 * mode. With vypravit false, Ok puts the ticked document into a folder through the AVA connector
 * client, updates the local record and reloads the parent EssDokumentViewModel's list. With
 * vypravit true, Ok checks the folder choice, downloads the document's files, picks an ISDOC XML
 * or a PDF that embeds one, saves it to the temp folder and fills VysledekStatus and
 * NastaveniESSSParametry. The form is refreshed by resetting its DataContext.
 */
using ASOL.FenixAvaConnector.Client;
using ASOL.FenixAvaConnector.Contracts.AvaModels;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using static Fenix.SpisovaSluzba.Konektor.Shared.Extensions;
using Microsoft.EntityFrameworkCore;
using Pathoschild.Http.Client;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Input;
using UglyToad.PdfPig;
using UglyToad.PdfPig.Content;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels
{
    public class EssDoslyDokumentViewModel : INotifyPropertyChanged
    {
        /// <summary>
        /// Result object that processing mode fills. The second constructor receives it from its
        /// caller, and Ok creates a new one only when none was passed.
        /// </summary>
        private VysledekStatus vysledek;
        /// <summary>
        /// Connector client for the AVA calls. In processing mode the constructor supplies it. In
        /// insert mode Ok builds it from the AvaKonfigurace table on first use. Every remote method
        /// here does nothing while it is null.
        /// </summary>
        private FenixAvaConnectorClient createFenixAvaConnectorClientOptions;
        private KonektorDbContext dbContext;
        private EssSpisVyberViewModel essSpisVyberViewModel;
        private CisSpisPlanViewModel cisSpisPlanViewModel;
        private EssDokumentViewModel essDokumentViewModel;
        private FrmEssDoslyDokument frmDokument;
        /// <summary>
        /// Task and Fenix document id from the first constructor. They are passed only to
        /// FenixRepository.UpdateDoslyDokumentVlozenyDoSpisu after a successful insert. They keep
        /// their defaults when aplname is empty or the id is null.
        /// </summary>
        private ASOL.FenixAvaConnector.Contracts.FenixEnums.EnUloha fenixUloha;
        private long fenixDokumentId;
        /// <summary>
        /// Full path and name of the saved result file. UlozSoubor and FindFile set them, and Ok
        /// copies them into vysledek. Both start as empty strings.
        /// </summary>
        private string cestaSoubor;
        private string nazevSoubor;
        /// <summary>
        /// Subject id, name and ICO defaults. Both constructors reset them to 0 or empty, and
        /// nothing in this class changes them. Ok copies them into vysledek before FindSubjekt may
        /// overwrite the vysledek fields.
        /// </summary>
        private int kdfEkosubId;
        private int uzivatelId;
        private string kdfEkosubNazev;
        private decimal kdfEkosubIco;
        /// <summary>
        /// True when FindFile showed a file picker, false when UlozSoubor saved one file directly.
        /// Ok runs FindSubjekt only when it is true and passes it on as vysledek.ZobrazitDokument.
        /// </summary>
        private bool zobrazitDokument;
        /// <summary>
        /// Id of the ESS document. The first constructor takes it from its argument, and in
        /// processing mode Ok sets it to the ticked document. FindFile lists files by it and
        /// ZobrazDokument looks it up.
        /// </summary>
        private int essDokumentId;
        /// <summary>
        /// Mode flag chosen by the constructor. False means insert the ticked document into a
        /// folder; true means process it and fill vysledek. Ok branches on it.
        /// </summary>
        public bool vypravit;

        /// <summary>
        /// Visibility of the folder controls, held as the names "Hidden" or "Visible". Each
        /// constructor sets them once, and SetProperty raises PropertyChanged only on a real
        /// change.
        /// </summary>
        private string enableVisibilitySpis;
        private string enableVisibilityVlozitSpis;
        public string EnableVisibilitySpis
        {
            get => enableVisibilitySpis;
            set => SetProperty(ref enableVisibilitySpis, value);
        }
        public string EnableVisibilityVlozitSpis
        {
            get => enableVisibilityVlozitSpis;
            set => SetProperty(ref enableVisibilityVlozitSpis, value);
        }
        /// <summary>
        /// Application settings from the processing constructor. Ok copies the folder node,
        /// document type and plan ids into NastaveniESSSParametry when present, and the constructor
        /// uses PraceSeSpisem and SpisovyPlan.
        /// </summary>
        public global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniAplikace FenixNactiNastaveniApp { get; set; }
        /// <summary>
        /// Result grid rows. Each row's Check flag marks a ticked document, and Ok acts only when
        /// exactly one is ticked. The property raises no change notification, so its replacements
        /// are shown by resetting the form's DataContext.
        /// </summary>
        public ObservableCollection<EssDokument> Dokument { get; set; }
        private ICommand _cmdOk;
        private ICommand _cmdDetail;
        private ICommand _cmdVyhledat;
        private ICommand _cmdSmazat;
        private ICommand _cmdZrusit;
        private bool isButtonEnabled;
        private bool zalozitNovySpis;
        private bool zalozitNovySpisEnabled;
        /// <summary>
        /// Files downloaded for the ticked document in processing mode. GetExternalFileById adds
        /// entries or updates them by Id, and FindFile chooses from them. Entries persist across Ok
        /// clicks.
        /// </summary>
        public ObservableCollection<AvaFileModel> FileModels { get; set; }
        /// <summary>
        /// PDFs found to embed an ISDOC. RozeberPDF only appends to it, and FindFile saves its
        /// single entry or shows all entries in a picker.
        /// </summary>
        private ObservableCollection<AvaFileModel> IsdocPDF { get; set; }
        public AvaFileModel vybranyFile { get; set; }
        /// <summary>
        /// Existing folder read by Ok when no new folder is to be created. It is not assigned
        /// anywhere in this class.
        /// </summary>
        public FolderModelDetail VybranySpis { get; set; }
        public string spis;
        private bool enableReadOnlySpis;
        private bool dokumentSeSpisem;
        public bool spisPlanStav;
        public string vecnaSkupinaText;
        public string nazevSpisuText;
        public string odesilatelText;
        private DateTime? datumDoruceni;
        public string icoText;
        public string nazevText;
        public string cisloJednaciText;
        public string offsetText;
        public string limitText;
        public string uzivatelText;
        public string nazevTlacitka;


        private NastaveniESSSParametry nastaveniESSSParametry;


        /// <summary>
        /// Created on first read and reused afterwards. CmdDetail below passes its command
        /// parameter, a grid row, on to OtevriDetail.
        /// </summary>
        public ICommand CmdOk
        {
            get
            {
                return _cmdOk ??
                  (_cmdOk = new CommandHandler(() => Ok(), true));
            }
        }
        public ICommand CmdDetail
        {
            get
            {
                return _cmdDetail ??
                  (_cmdDetail = new CommandHandler((object param) => OtevriDetail(param), true));
            }
        }
        public ICommand CmdVyhledat
        {
            get
            {
                return _cmdVyhledat ??
                  (_cmdVyhledat = new CommandHandler(() => Vyhledat(), true));
            }
        }
        public ICommand CmdSmazat
        {
            get
            {
                return _cmdSmazat ??
                  (_cmdSmazat = new CommandHandler(() => Smazat(), true));
            }
        }
        public bool IsButtonEnabled
        {
            get => isButtonEnabled;
            set
            {
                isButtonEnabled = value;
                NotifyPropertyChanged(nameof(IsButtonEnabled));
            }
        }
        public bool ZalozitNovySpis
        {
            get => zalozitNovySpis;
            set
            {
                zalozitNovySpis = value;
                NotifyPropertyChanged(nameof(ZalozitNovySpis));
            }
        }
        public bool ZalozitNovySpisEnabled
        {
            get => zalozitNovySpisEnabled;
            set
            {
                zalozitNovySpisEnabled = value;
                NotifyPropertyChanged(nameof(ZalozitNovySpisEnabled));
            }
        }
        public string Spis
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
        public bool EnableReadOnlySpis
        {
            get => enableReadOnlySpis;
            set
            {
                enableReadOnlySpis = value;
                NotifyPropertyChanged(nameof(EnableReadOnlySpis));
            }
        }
        public bool DokumentSeSpisem
        {
            get => dokumentSeSpisem;
            set
            {
                dokumentSeSpisem = value;
                NotifyPropertyChanged(nameof(DokumentSeSpisem));
            }
        }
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
        public string VecnaSkupinaText
        {
            get
            {
                return vecnaSkupinaText;
            }

            set
            {
                vecnaSkupinaText = value;
                NotifyPropertyChanged("VecnaSkupinaText");
            }
        }
        public string NazevSpisuText
        {
            get
            {
                return nazevSpisuText;
            }

            set
            {
                nazevSpisuText = value;
                NotifyPropertyChanged("NazevSpisuText");
            }
        }
        public string OdesilatelText
        {
            get
            {
                return odesilatelText;
            }

            set
            {
                odesilatelText = value;
                NotifyPropertyChanged("OdesilatelText");
            }
        }
        public DateTime? DatumDoruceni
        {
            get
            {
                return datumDoruceni;
            }

            set
            {
                datumDoruceni = value;
                NotifyPropertyChanged("DatumDoruceni");
            }
        }
        public string IcoText
        {
            get
            {
                return icoText;
            }

            set
            {
                icoText = value;
                NotifyPropertyChanged("IcoText");
            }
        }
        public string NazevText
        {
            get
            {
                return nazevText;
            }

            set
            {
                nazevText = value;
                NotifyPropertyChanged("NazevText");
            }
        }
        public string CisloJednaciText
        {
            get
            {
                return cisloJednaciText;
            }

            set
            {
                cisloJednaciText = value;
                NotifyPropertyChanged("CisloJednaciText");
            }
        }
        public string OffsetText
        {
            get
            {
                return offsetText;
            }

            set
            {
                offsetText = value;
                NotifyPropertyChanged("OffsetText");
            }
        }
        public string LimitText
        {
            get
            {
                return limitText;
            }

            set
            {
                limitText = value;
                NotifyPropertyChanged("LimitText");
            }
        }
        public string UzivatelText
        {
            get
            {
                return uzivatelText;
            }

            set
            {
                uzivatelText = value;
                NotifyPropertyChanged("UzivatelText");
            }
        }
        public string NazevTlacitka
        {
            get
            {
                return nazevTlacitka;
            }

            set
            {
                nazevTlacitka = value;
                NotifyPropertyChanged("NazevTlacitka");
            }
        }

        /// <summary>
        /// Assigns the field and always raises PropertyChanged once. The following SetProperty then
        /// finds the field already equal, so it returns false and raises nothing more.
        /// </summary>
        public NastaveniESSSParametry NastaveniESSSParametry
        {
            get => nastaveniESSSParametry;
            set
            {
                nastaveniESSSParametry = value;
                NotifyPropertyChanged(nameof(NastaveniESSSParametry));
                SetProperty(ref nastaveniESSSParametry, value);
            }
        }

        public ICommand CmdZrusit
        {
            get
            {
                return _cmdZrusit ??
                  (_cmdZrusit = new CommandHandler(() => Zrusit(), true));
            }
        }

        /// <summary>
        /// Unlike the other commands, this one is built anew on every read. Its parameter is the
        /// action name that ProvedAkciClick switches on.
        /// </summary>
        public ICommand CmdProvedAkciKlik => new DelegateCommand(null, ProvedAkciClick);
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Raises PropertyChanged on every set, even when the value is unchanged. Most setters in
        /// this class use it, and the property name defaults to the calling member through
        /// CallerMemberName.
        /// </summary>
        private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
        {
            if (PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }
        /// <summary>
        /// Assigns the value and raises PropertyChanged only when object.Equals reports a
        /// difference. Returns whether it did. For example, setting EnableVisibilitySpis to
        /// "Hidden" twice raises the event only the first time.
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
        /// Owner ICO, set by both parameterized constructors. Processing mode in Ok does nothing
        /// while it is null. It also restricts the duplicate-name check and is passed to the
        /// pickers and to PutDocumentInFolder.
        /// </summary>
        private decimal? IcoMajitele = null;
        public ObservableCollection<string> EmailyUzivatelu { get; set; } = new ObservableCollection<string>();

        /// <summary>
        /// Reference number of the ticked document, copied into vysledek.EssCisloJednaciId.
        /// </summary>
        private string CisloJednaci = string.Empty;
        #region Spis
        /// <summary>
        /// Target folder for PutDocumentInFolder. It stays 0 unless the first constructor finds a
        /// folder on the ESS document.
        /// </summary>
        private int VlozitDoSpisuID = 0;
        #endregion
        /// <summary>
        /// Source value passed to UpdateDoslyDokumentVlozenyDoSpisu. The processing constructor
        /// leaves it empty.
        /// </summary>
        private string fenixDokumentZdroj = string.Empty;
        #region konstruktor
        /// <summary>
        /// Leaves dbContext, frmDokument and every collection unset, so the commands here need an
        /// instance from one of the other constructors.
        /// </summary>
        public EssDoslyDokumentViewModel()
        {
        }
        /// <summary>
        /// Insert-into-folder mode. The folder of the given ESS document becomes the target, and
        /// essDokumentViewModel is the parent whose list Ok reloads afterwards. No client is
        /// passed. FileModels, IsdocPDF and Dokument stay null here; Dokument gets a list from
        /// Vyhledat or Smazat, and Ok does nothing before that.
        /// </summary>
        public EssDoslyDokumentViewModel(KonektorDbContext _dbContext, FrmEssDoslyDokument frmEssDokument, string aplname, long? FenixDokumentId, int essDokumentId, decimal ico, int uzivatel, string fenixDokumentZdroj, EssDokumentViewModel essDokumentViewModel)
        {
            frmDokument = frmEssDokument;
            dbContext = _dbContext;
            // An empty aplname skips AplnameConvertor, so fenixUloha keeps the enum's default
            // value.
            if (aplname != "")
                fenixUloha = AplnameConvertor.GetUloha(aplname);
            if (FenixDokumentId != null)
                fenixDokumentId = FenixDokumentId.Value;
            uzivatelId = uzivatel;
            this.essDokumentViewModel = essDokumentViewModel;
            IcoMajitele = ico;
            IsButtonEnabled = true;
            cestaSoubor = "";
            nazevSoubor = "";
            this.essDokumentId = essDokumentId;
            kdfEkosubId = 0;
            kdfEkosubNazev = "";
            kdfEkosubIco = 0;
            zobrazitDokument = false;
            // The folder field is read-only in this mode and editable in the processing
            // constructor.
            EnableReadOnlySpis = true;
            #region načtení filtrů Dokumenty doslé
            IcoText = string.Empty;
            CisloJednaciText = string.Empty;
            NazevText = string.Empty;
            OdesilatelText = string.Empty;
            // These defaults match Smazat, so a search before any filter edit returns the first
            // 100 matching documents.
            OffsetText = "0";
            LimitText = "100";
            DokumentSeSpisem = false;
            ZalozitNovySpisEnabled = true;
            #endregion
            this.fenixDokumentZdroj = fenixDokumentZdroj;

            // Folder selection controls are hidden, and the button reads "Vložit do spisu". The
            // processing constructor shows them and uses "Zpracovat dokument".
            EnableVisibilitySpis = "Hidden";
            EnableVisibilityVlozitSpis = "Hidden";
            NazevTlacitka = "Vložit do spisu";
            vypravit = false;

            #region combobox vše je možné fitrovat camove
            // The user list starts with an empty entry, so the combobox can be cleared to mean no
            // user filter, because Vyhledat skips that filter for empty text. All users with a
            // non-empty email follow in ascending order.
            var result = dbContext.FenixUzivatelOverovaci.Where(where => where.Email != "").OrderBy(item => item.Email).ToList();
            EmailyUzivatelu.Clear();
            EmailyUzivatelu.Add("");
            foreach (var item in result)
            {
                EmailyUzivatelu.Add(item.Email);
            }

            // Preselects the current user's email when a user with a non-empty email has that
            // IdUziv. Otherwise UzivatelText is left unset.
            FenixUzivatelOverovaci vysledek = dbContext.FenixUzivatelOverovaci
          .Where(where => where.Email != ""&& where.IdUziv == uzivatel).FirstOrDefault();
            if (vysledek != null)
            {
                UzivatelText = vysledek.Email;
                
            }
            #endregion

            #region Zjistit jaký spis je už vybrán
            // Reads the ESS document with its folder and that folder's subject group. The folder
            // Id becomes VlozitDoSpisuID. Without a document or folder, the id stays 0 and the
            // folder texts stay unset.
            if (essDokumentId > 0)
            {
                dbContext.EssDokument.Load();
                var essDokument = dbContext.EssDokument.AsNoTracking().Where(where => where.Id == essDokumentId).Include(d => d.Spis).ThenInclude(sp => sp.VecnaSkupina).FirstOrDefault();
                if (essDokument != null)
                {
                    if (essDokument.Spis != null) 
                    { 
                        VlozitDoSpisuID = essDokument.Spis.Id;
                        NazevSpisuText = essDokument.Spis.Nazev;
                        // With a file mark, the shown name becomes "mark - name". For example,
                        // mark "S-12" and name "Faktury" give "S-12 - Faktury". Without a mark,
                        // only the name is shown.
                        if(!string.IsNullOrEmpty(essDokument.Spis.EssSpisovaZnacka))
                            NazevSpisuText  = essDokument.Spis.EssSpisovaZnacka+" - "+essDokument.Spis.Nazev;
                        if (essDokument.Spis.VecnaSkupina != null)
                        {
                            // The subject group text joins the plan mark and the name with one
                            // space.
                            VecnaSkupinaText = essDokument.Spis.VecnaSkupina.SpisovyPlanZnak + " " + essDokument.Spis.VecnaSkupina.Nazev;
                        }
                    }
                }
            }
            #endregion
        }

        /// <summary>
        /// Processing mode. It receives the connector client, the shared VysledekStatus that Ok
        /// fills and the application settings. The collections are created empty, and essDokumentId
        /// starts at 0 until Ok takes it from the ticked document.
        /// </summary>
        public EssDoslyDokumentViewModel(KonektorDbContext _dbContext, FrmEssDoslyDokument frmEssDokument, string aplname, long FenixDokumentId, decimal ico, FenixAvaConnectorClient CreateFenixAvaConnectorClientOptions, VysledekStatus _vysledek, global::Fenix.SpisovaSluzba.Konektor.Classes.Models.NastaveniAplikace fenixNactiNastaveniApp, int uzivatel)
        {
            frmDokument = frmEssDokument;
            dbContext = _dbContext;
            if(aplname != "")
                fenixUloha = AplnameConvertor.GetUloha(aplname);
            fenixDokumentId = FenixDokumentId;
            uzivatelId = uzivatel;
            IcoMajitele = ico;
            createFenixAvaConnectorClientOptions = CreateFenixAvaConnectorClientOptions;
            IsButtonEnabled = true;
            cestaSoubor = "";
            nazevSoubor = "";
            essDokumentId = 0;
            kdfEkosubId = 0;
            kdfEkosubNazev = "";
            kdfEkosubIco = 0;
            zobrazitDokument = false;
            EnableReadOnlySpis = false;
            this.vysledek = _vysledek;

            #region načtení filtrů Dokumenty doslé
            IcoText = string.Empty;
            CisloJednaciText = string.Empty;
            NazevText = string.Empty;
            OdesilatelText = string.Empty;
            OffsetText = "0";
            LimitText = "100";
            DokumentSeSpisem = false;
            ZalozitNovySpisEnabled = true;
            #endregion
            FenixNactiNastaveniApp = fenixNactiNastaveniApp;
            FileModels = new ObservableCollection<AvaFileModel>();
            IsdocPDF = new ObservableCollection<AvaFileModel>();
            Dokument = new ObservableCollection<EssDokument>();


            // Both folder controls are visible in this mode, and the button reads "Zpracovat
            // dokument".
            EnableVisibilityVlozitSpis = "Visible";
            EnableVisibilitySpis = "Visible";
            NazevTlacitka = "Zpracovat dokument";
            vypravit = true;

            #region combobox vše je možné fitrovat camove
            var result = dbContext.FenixUzivatelOverovaci.Where(where =>  where.Email != "").OrderBy(item => item.Email).ToList();
            EmailyUzivatelu.Clear();
            EmailyUzivatelu.Add("");
            foreach (var item in result)
            {
                EmailyUzivatelu.Add(item.Email);
            }
            FenixUzivatelOverovaci vysledek = dbContext.FenixUzivatelOverovaci
            .Where(where => where.Email != "" && where.IdUziv == uzivatel).FirstOrDefault();
            if (vysledek != null)
            {
                UzivatelText = vysledek.Email;
            }
            #endregion
            if (FenixNactiNastaveniApp != null)
            {
                // New folder creation is preselected only when PraceSeSpisem equals 1. Without a
                // settings object, ZalozitNovySpis stays false.
                ZalozitNovySpis = FenixNactiNastaveniApp.PraceSeSpisem == 1;
                // Shown only when the settings carry a SpisovyPlan.
                if (FenixNactiNastaveniApp.SpisovyPlan != null)
                    VecnaSkupinaText = FenixNactiNastaveniApp.SpisovyPlan.SpisovyPlanZnak + " " + FenixNactiNastaveniApp.SpisovyPlan.Nazev;
            }
        }
        #endregion

        /// <summary>
        /// Resets every filter to the constructor defaults and empties the grid. UzivatelText
        /// becomes empty rather than the current user's email, so the next search is not narrowed
        /// by user.
        /// </summary>
        private void Smazat()
        {
            OffsetText = "0";
            LimitText = "100";
            OdesilatelText = string.Empty;
            DatumDoruceni = null;
            IcoText = string.Empty;
            CisloJednaciText = string.Empty;
            NazevText = string.Empty;
            UzivatelText = string.Empty;
            Dokument = null;
            Dokument = new ObservableCollection<EssDokument>();
            // Dokument raises no change notification, so the grid is refreshed by detaching and
            // reattaching the DataContext. This makes every binding on the form read its value
            // again.
            frmDokument.DataContext = null;
            frmDokument.DataContext = this;
        }
        /// <summary>
        /// Fills the grid. A database query fixes the document state, then the text filters, the
        /// date and paging run in memory. Each remaining row then gets its user email and
        /// attachment summary from two further queries.
        /// </summary>
        private void Vyhledat()
        {
            dbContext.EssDokument.Load();
            // Fetches every document that is incoming, in ESS state Nový, Fenix state Novy and
            // held by Spravce, with shipments, subjects, folder and subject group. The whole
            // matching set is read before any filter or paging below.
            var resultList = dbContext.EssDokument.AsNoTracking().Include(dz => dz.Zasilky).ThenInclude(z => z.Subjekt).Where(d => d.EssSmer == EnEssDokumentSmer.Prichozi && d.EssStav == sStavDokumentu.Nový && d.FenixStav == EnFenixDokumentStav.Novy && d.EssDrzeni == EnESSDrzeni.Spravce).Include(d => d.Spis).Include(d => d.VecnaSkupina).ToList();
            

            if (IcoText != string.Empty)
            {
                // Keeps documents where some shipment's subject has exactly this ICO. Text that
                // does not parse as a decimal skips the filter instead of emptying the list.
                if (decimal.TryParse(IcoText, out decimal icoValue))
                {
                    resultList = resultList.Where(d => d.Zasilky.Any(z => z.Subjekt.Ico.HasValue && z.Subjekt.Ico.Value == icoValue)).ToList();
                }
            }
            if (OdesilatelText != string.Empty)
            {
                // string.Contains here is ordinal and case-sensitive, so "alfa" does not match a
                // sender named "Alfa s.r.o.". Subjects with no name never match.
                resultList = resultList.Where(d => d.Zasilky.Any(z => !string.IsNullOrEmpty(z.Subjekt.Nazev) && z.Subjekt.Nazev.Contains(OdesilatelText))).ToList();
            }
            if (CisloJednaciText != string.Empty)
            {
                resultList = resultList.Where(where => where.EssCisloJednaciId.Contains(CisloJednaciText)).ToList();
            }
            if (NazevText != string.Empty)
            {
                resultList = resultList.Where(where => where.Nazev.Contains(NazevText)).ToList();
            }
            if (UzivatelText != string.Empty)
            {
                // Takes the first user whose email contains the text and keeps that user's
                // documents. If no user matches, or its IdUziv is not positive, the filter is
                // skipped and all documents stay.
                FenixUzivatelOverovaci vysledek = dbContext.FenixUzivatelOverovaci
            .Where(where => where.Email.Contains(UzivatelText)).FirstOrDefault();
                if (vysledek != null)
                    if (vysledek.IdUziv > 0)
                        resultList = resultList.Where(where => where.UzivatelId == vysledek.IdUziv).ToList();
            }
            if (DatumDoruceni != null)
            {
                // Compares only the calendar date of DatumZalozeni with the picked date, so the
                // time of day is ignored.
                resultList = resultList.Where(where => where.DatumZalozeni.Value.Date == DatumDoruceni.Value.Date ).ToList();
            }
            if (OffsetText != string.Empty && LimitText != string.Empty)
            {
                // Paging is applied after all filters. Offset "0" and limit "100" keep the first
                // 100 documents; "200" and "50" keep documents 201 to 250. If either text is not
                // an integer, the whole filtered list is shown.
                if (int.TryParse(OffsetText, out int offsetValue) && int.TryParse(LimitText, out int limitValue))
                {
                    resultList = resultList.Skip(offsetValue).Take(limitValue).ToList();
                }

            }
            Dokument = new ObservableCollection<EssDokument>(resultList);

            if (Dokument != null)
            {
                if (Dokument.Count > 0)
                {
                    for (int i = 0; i < Dokument.Count; i++)

                    {
                        // These file rows give the attachment count and names for the display
                        // fields below. The user lookup fills the row's Uzivatel with an email,
                        // but only when UzivatelId is positive and a matching user exists.
                        var resultListSoubor = dbContext.EssSoubor.AsNoTracking().Where(where => where.IdDokument == Dokument[i].Id).ToList();
                        if (Dokument[i].UzivatelId != null)
                        {
                            if (Dokument[i].UzivatelId > 0)
                            {
                                FenixUzivatelOverovaci vysledek = dbContext.FenixUzivatelOverovaci
                               .Where(where => where.IdUziv == Dokument[i].UzivatelId).FirstOrDefault();
                                if (vysledek != null)
                                {
                                    Dokument[i].Uzivatel = vysledek.Email;
                                }
                            }
                        }

                        // Names are joined with ", ". For example, files "a.pdf" and "b.xml" give
                        // PocetPriloh 2 and NazevPriloh "a.pdf, b.xml". A document with no files
                        // gets 0 and an empty string.
                        int pocetPriloh = 0;
                        string nazevPriloh = "";
                        if (resultListSoubor != null)
                        {
                            pocetPriloh = resultListSoubor.Count;
                            for(int z=0; z< resultListSoubor.Count; z++)
                            {
                                if (nazevPriloh == "")
                                    nazevPriloh = resultListSoubor[z].Nazev;
                                else
                                    nazevPriloh = nazevPriloh + ", " + resultListSoubor[z].Nazev;
                            }
                        }
                        Dokument[i].PocetPriloh=pocetPriloh;
                        Dokument[i].NazevPriloh = nazevPriloh;
                    }
                }
            }

            // Same rebinding as in Smazat, needed because Dokument was replaced.
            frmDokument.DataContext = null;
            frmDokument.DataContext = this;
        }
        /// <summary>
        /// Acts on the single ticked document according to vypravit. Warnings leave the form open
        /// so the user can correct the choice. Success closes it, and in insert mode the form also
        /// closes after an API failure or an empty result.
        /// </summary>
        private async void Ok()
        {
            bool check = false;
            // With no search yet, Dokument is null, neither branch runs and the click does
            // nothing.
            if (Dokument != null && vypravit)
            {
                var branyDokument = Dokument.Where(where => where.Check == true).ToList();

                // Processing needs a connector client and the owner ICO. Without either, the click
                // does nothing at all, not even the selection warnings.
                if (branyDokument != null && createFenixAvaConnectorClientOptions != null && IcoMajitele != null)
                {
                    if (branyDokument.Count == 0)
                    {
                        MessageBox.Show("Není vybraný žádný dokument - vyberte doplněním zatržítka na začátku řádku požadovaného dokumentu.", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                    }
                    else
                    if (branyDokument.Count > 1)
                    {
                        MessageBox.Show("Je vybráno více dokumentů.", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                    }
                    else
                    {
                        // A document assigned to another user is refused. The warning sets check,
                        // which later blocks the download, but the folder checks still run and may
                        // add warnings.
                        if (branyDokument[0].UzivatelId == uzivatelId)
                        {
                        }
                        else
                        {
                            MessageBox.Show("Dokument je přiřazen jinému zpracovateli. Změnu zpracovatele je možné provést v aplikaci Dokumenty.", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                            check = true;
                        }

                        // The folder name is checked only when the document has no folder and a
                        // new one is to be created. An empty name, or a name already used for this
                        // owner ICO, sets check.
                        if (DokumentSeSpisem)
                        {

                        }
                        else
                        {
                            if (ZalozitNovySpis)
                            {
                                if (NazevSpisuText != string.Empty)
                                {
                                    bool result = KontrolaNazvuSpisu(NazevSpisuText);
                                    if (result)
                                    {
                                        check = true;
                                        MessageBox.Show("Spis s daným názvem již existuje. Zadejte jiný název spisu, nebo vyberte již existující spis.", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                                    }

                                }
                                else
                                {
                                    MessageBox.Show("Chybí název spisu.", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                                    check = true;
                                }
                            }
                        }

                        // Reads the document's file rows through the tracked context. With no rows
                        // the user gets the no-file warning even if a check already failed. With
                        // rows and a failed check, nothing further happens and the form stays
                        // open.
                        List<EssSoubor>? rslts = dbContext.EssSoubor.Where(where => where.IdDokument == branyDokument[0].Id).ToList();


                        if (rslts.Count > 0)
                        {
                            if (check == false)
                            {
                                essDokumentId = branyDokument[0].Id;
                                CisloJednaci = branyDokument[0].EssCisloJednaciId;

                                // The button is disabled and the progress overlay is shown during
                                // the downloads. Both are restored on each exit from the try
                                // below.
                                IsButtonEnabled = false;
                                global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ProgressHelper.Instance.Show();
                                ProgressHelper.Instance.SetStatus("Probíhá načítání dokumentu ...");



                                try
                                {
                                    // Files are downloaded one after another into FileModels, and
                                    // FindFile then picks the result. GetExternalFileById handles
                                    // ApiException itself, so only other exceptions reach the
                                    // catch. The catch restores the UI, shows the message and
                                    // leaves the form open.
                                    for (int i = 0; i < rslts.Count; i++)
                                        await GetExternalFileById(rslts[i].Id, branyDokument[0].Id);

                                    await FindFile();
                                }
                                catch (Exception ex)
                                {
                                    IsButtonEnabled = true;
                                    if (ProgressHelper.Instance != null)
                                    {
                                        ProgressHelper.Instance.SetStatus("Dokončování ...");
                                        ProgressHelper.Instance.Hide();
                                    }
                                    MessageBox.Show(ex.Message, "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
                                    return;
                                }
                                IsButtonEnabled = true;
                                if (ProgressHelper.Instance != null)
                                {
                                    ProgressHelper.Instance.SetStatus("Dokončování ...");
                                    ProgressHelper.Instance.Hide();
                                }

                                if (vysledek == null)
                                    vysledek = new VysledekStatus();
                                // The subject fields get the defaults 0 and empty before
                                // FindSubjekt may replace them.
                                vysledek.KdfEkosubId = kdfEkosubId;
                                vysledek.KdfEkosubNazev = kdfEkosubNazev;
                                vysledek.KdfEkosubIco = kdfEkosubIco;

                                if (zobrazitDokument)
                                {
                                    // The document is read again with the same state filters. If
                                    // its state changed since the search, rslt is null and
                                    // FindSubjekt does nothing.
                                    if (essDokumentId > 0)
                                    {
                                        var rslt = dbContext.EssDokument.AsNoTracking().Include(dz => dz.Zasilky).ThenInclude(z => z.Subjekt).Where(where => where.EssSmer == EnEssDokumentSmer.Prichozi && where.EssStav == sStavDokumentu.Nový && where.FenixStav == EnFenixDokumentStav.Novy && where.Id == essDokumentId).FirstOrDefault();

                                        await FindSubjekt(rslt);
                                    }
                                }

                                if (NastaveniESSSParametry == null)
                                    NastaveniESSSParametry = new NastaveniESSSParametry();


                                vysledek.CestaSoubor = cestaSoubor;
                                vysledek.NazevSoubor = nazevSoubor;
                                vysledek.ZobrazitDokument = zobrazitDokument;
                                vysledek.EssDokumentId = essDokumentId;
                                vysledek.EssCisloJednaciId = CisloJednaci;
                                vysledek.DokumentSeSpisem = DokumentSeSpisem;
                                var essSpis = new EssSpis();
                                var vkId = 0;
                                // An existing folder is looked up only when no new folder is to be
                                // created, VybranySpis is set and the document has no folder. In
                                // every other case EssSpisId stays 0.
                                if (!ZalozitNovySpis && VybranySpis != null && DokumentSeSpisem == false)//při založení nového spisu se znovu nehledá
                                {
                                    essSpis = FenixRepository.GetEssSpisFromFolderDetail(dbContext, VybranySpis);
                                    if (essSpis != null)
                                    {
                                        vkId = essSpis.Id;
                                    }
                                }
                                // NazevSpisu always takes the current folder-name text. The node,
                                // document type and plan ids are copied only when the settings
                                // have them; otherwise the NastaveniESSSParametry defaults remain.
                                NastaveniESSSParametry.NazevSpisu = NazevSpisuText;
                                NastaveniESSSParametry.IcoMajitele = IcoMajitele.Value;
                                NastaveniESSSParametry.ZalozitNovySpis = ZalozitNovySpis;
                                NastaveniESSSParametry.EssSpisId = vkId;
                                if (FenixNactiNastaveniApp != null)
                                {
                                    if (FenixNactiNastaveniApp.SpisovyUzelId != null)
                                        NastaveniESSSParametry.SpisovyUzelId = FenixNactiNastaveniApp.SpisovyUzelId.Value;
                                    if (FenixNactiNastaveniApp.TypDokumentuId != null)
                                        NastaveniESSSParametry.TypDokumentuId = FenixNactiNastaveniApp.TypDokumentuId.Value;
                                    if (FenixNactiNastaveniApp.SpisovyPlanId != null)
                                        NastaveniESSSParametry.SpisovyPlanId = FenixNactiNastaveniApp.SpisovyPlanId.Value;
                                }
                                vysledek.NastaveniESSSParametry = NastaveniESSSParametry;
                                // Closing the form is the only success signal in this branch. The
                                // results stay in vysledek and NastaveniESSSParametry.
                                if (frmDokument != null)
                                    frmDokument.Close();

                                essSpis = null;
                            }
                        }
                        else
                        {

                            MessageBox.Show("Nebyl nalezen žádný soubor.", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Warning);
                            check = true;
                        }
                        rslts = null;
                    }

                }

            }
            else
            if (Dokument != null && !vypravit)
            {
                // Insert-into-folder mode. It also needs exactly one ticked document, but it has
                // no user or folder-name checks.
                var branyDokument = Dokument.Where(where => where.Check == true).ToList();
                if (branyDokument != null)
                {
                    if (branyDokument.Count == 0)
                    {
                        MessageBox.Show("Není vybraný žádný dokument pro vložení do spisu - vyberte doplněním zatržítka na začátku řádku požadovaného dokumentu.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                    else
                    if (branyDokument.Count > 1)
                    {
                        MessageBox.Show("Je vybráno více dokumentů", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                    else
                    {
                        try
                        {
                            IsButtonEnabled = false;
                            global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ProgressHelper.Instance.Show();
                            ProgressHelper.Instance.SetStatus("Probíhá vložení do spisu ...");
                            // Without a client from the constructor, one is built from the first
                            // AvaKonfigurace row: agent URL, tenant, client id, secret and AVA
                            // base URL.
                            if (createFenixAvaConnectorClientOptions == null)
                            {
                                string clientUrl = null;
                                string tenantId = null;
                                string clientId = null;
                                string clientSecret = null;
                                string baseUrl = null;
                                int timeout = 120; // Výchozí timeout 120 sekund
                                try
                                {
                                    var canConnect = dbContext.Database.CanConnect();
                                    var avaKonfigurace = dbContext.AvaKonfigurace.FirstOrDefault();
                                    if (avaKonfigurace != null)
                                    {
                                        clientUrl = avaKonfigurace.ConfigurationModel.AgentBaseUrl;
                                        tenantId = avaKonfigurace.ConfigurationModel.TenantId;
                                        clientId = avaKonfigurace.ConfigurationModel.ClientId;
                                        clientSecret = avaKonfigurace.ConfigurationModel.ClientSecret;
                                        baseUrl = avaKonfigurace.ConfigurationModel.AvaBaseUrl;
                                        // Načtení timeout nastavení z konfigurace
                                        if (avaKonfigurace.ConfigurationModel.HttpTimeout > 0)
                                        {
                                            // Only a positive configured value replaces the
                                            // 120-second default. A value of 0 or less keeps 120.
                                            timeout = avaKonfigurace.ConfigurationModel.HttpTimeout;
                                        }
                                    }
                                    else
                                    {
                                        // With no configuration row, the license message is shown
                                        // and the client stays null. The method then reaches the
                                        // final reset without inserting anything or closing the
                                        // form.
                                        LicenseMessageGenerator.ShowRandomMissingLicenseMessage();
                                    }
                                    avaKonfigurace = null;
                                }
                                catch (Exception ex)
                                {
                                    // A database failure is shown with the inner message and the
                                    // stack trace. The method carries on, and because the
                                    // connection values are still null, no client is built.
                                    string errorMessage = "Chyba při připojení k databázi: " + ex.Message;
                                    if (ex.InnerException != null)
                                    {
                                        errorMessage += "\nVnitřní výjimka: " + ex.InnerException.Message;
                                    }
                                    errorMessage += "\n\nStack trace:\n" + ex.StackTrace;
                                    
                                    IsButtonEnabled = true;
                                    if (global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ProgressHelper.Instance != null)
                                    {
                                        global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ProgressHelper.Instance.SetStatus("Dokončování ...");
                                        global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ProgressHelper.Instance.Hide();
                                    }
                                    
                                    MessageBox.Show(errorMessage,"Chyba");
                                    errorMessage = null;
                                }

                                // The client is created only when URL, tenant, client id and
                                // secret are all present. baseUrl may still be null.
                                if (clientUrl != null && tenantId != null && clientId != null && clientSecret != null)
                                    createFenixAvaConnectorClientOptions = AvaConnectorClientOptions.CreateFenixAvaConnectorClientOptions(clientUrl, tenantId, clientId, clientSecret, baseUrl, timeout);
                                clientUrl = null;
                                tenantId = null;
                                clientId = null;
                                clientSecret = null;
                                baseUrl = null;
                            }
                            if (createFenixAvaConnectorClientOptions != null)
                            {
                                try
                                {
                                    // Puts the ticked document into folder VlozitDoSpisuID under
                                    // the owner ICO. The id is the folder found by the
                                    // constructor, or 0 when none was found.
                                    var DocumentPutInFolderModelResult = await createFenixAvaConnectorClientOptions.PutDocumentInFolder(branyDokument[0].Id, VlozitDoSpisuID, IcoMajitele.Value);
                                    // Only a returned FolderNumber counts as success and triggers
                                    // the local update and the message. A null number ends without
                                    // any message, but the finally block still runs.
                                    if (DocumentPutInFolderModelResult.FolderNumber != null)
                                    {
                                        EssDokument updatedDokument = FenixRepository.UpdateDoslyDokumentVlozenyDoSpisu(dbContext, branyDokument[0].Id, fenixUloha, fenixDokumentId, fenixDokumentZdroj, VlozitDoSpisuID);
                                        IsButtonEnabled = true;
                                        if (ProgressHelper.Instance != null)
                                        {
                                            ProgressHelper.Instance.SetStatus("Dokončování ...");
                                            ProgressHelper.Instance.Hide();
                                        }
                                        MessageBox.Show("Vybraný dokument byl úspěšně vložen do spisu.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
                                        updatedDokument = null;
                                    }
                                    DocumentPutInFolderModelResult = null;
                                }
                                catch (ApiException ex)
                                {
                                    global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ApiExceptionHelper.ShowExceptionMessageBox(ex);
                                    IsButtonEnabled = true;
                                    if (ProgressHelper.Instance != null)
                                    {
                                        ProgressHelper.Instance.SetStatus("Dokončování ...");
                                        ProgressHelper.Instance.Hide();
                                    }
                                }
                                finally
                                {
                                    // Runs after success, after a null FolderNumber and after an
                                    // ApiException. The parent's list is rebuilt from the database
                                    // using the parent's own task, owner ICO, source and Fenix
                                    // document id. Its list view is refreshed, and this form is
                                    // closed.
                                    if (essDokumentViewModel != null)
                                    {
                                        essDokumentViewModel.Dokument.Clear();
                                        var result = dbContext.EssDokument.AsNoTracking().Where(where => where.FenixUloha == essDokumentViewModel.uloha && where.IcoMajitele == (decimal)essDokumentViewModel.IcoMajitele && where.FenixDokumentZdroj == essDokumentViewModel.fenixDokumentZdroj && where.FenixDokumentId == essDokumentViewModel.fenixDokumentId).Include(d => d.Spis).ToList();
                                        if (result != null)
                                        {
                                            foreach (EssDokument essDokument in result)
                                            {
                                                essDokumentViewModel.Dokument.Add(essDokument);
                                            }
                                        }
                                        if (essDokumentViewModel.frmDokument != null)
                                        {
                                            essDokumentViewModel.frmDokument.lvDokumenty.Items.Refresh();
                                        }
                                        result = null;
                                    }
                                    if (this.frmDokument != null)
                                        this.frmDokument.Close();
                                }
                            }
                        }
                        catch (ApiException ex)
                        {
                            global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ApiExceptionHelper.ShowExceptionMessageBox(ex);
                            IsButtonEnabled = true;
                            if (ProgressHelper.Instance != null)
                            {
                                ProgressHelper.Instance.SetStatus("Dokončování ...");
                                ProgressHelper.Instance.Hide();
                            }
                        }
                        // Reached on every path that does not throw past the outer catch. The
                        // button and overlay are restored even when an inner block already did so.
                        IsButtonEnabled = true;
                        if (ProgressHelper.Instance != null)
                        {
                            ProgressHelper.Instance.SetStatus("Dokončování ...");
                            ProgressHelper.Instance.Hide();
                        }

                    }

                }
            }
        }
        /// <summary>
        /// Returns true when a folder with exactly this name already exists for the owner ICO.
        /// Returns false otherwise, and also for an empty name. Ok treats true as a blocking
        /// conflict.
        /// </summary>
        private bool KontrolaNazvuSpisu(string NazevSpisu)
        {
            bool result = false;
            if (NazevSpisu != string.Empty)
            {
                var spisExists = dbContext.EssSpis.AsNoTracking()
                             .FirstOrDefault(where => where.Nazev == NazevSpisu &&
                                                       where.IcoMajitele == IcoMajitele);
                if (spisExists != null)
                {
                    result = true;
                }
            }
            return result;
        }
        /// <summary>
        /// Fills vysledek's subject fields. The ICO comes from the document's shipments; the id and
        /// name come from the folder detail that the connector looks up by NazevSpisuText. Ok makes
        /// sure vysledek exists before calling this method.
        /// </summary>
        private async Task FindSubjekt(EssDokument essDokument)
        {
            if (essDokument != null)
            {
                if (essDokument.Zasilky.Any())
                {
                    // With an empty sender filter, Contains("") is true, so the first shipment
                    // whose subject has any non-empty name is taken. The filter "Alfa" matches a
                    // subject named "Alfa s.r.o.". With no match, nothing changes.
                    var desiredZasilka = essDokument.Zasilky.FirstOrDefault(z => !string.IsNullOrEmpty(z.Subjekt.Nazev) && z.Subjekt.Nazev.Contains(OdesilatelText));
                    if (desiredZasilka != null)
                    {
                        // A subject without an ICO gives 0.
                        vysledek.KdfEkosubIco = desiredZasilka.Subjekt.Ico ?? 0;

                        if (IcoMajitele != null)
                            if (createFenixAvaConnectorClientOptions != null)
                            {
                                try
                                {
                                    // The Id replaces the earlier value only when positive, and
                                    // the Name only when not empty. An ApiException is dropped and
                                    // leaves the earlier values in place.
                                    FolderModelDetail rslt = await createFenixAvaConnectorClientOptions.GetSpisDetail(NazevSpisuText, IcoMajitele.Value);

                                    if (rslt != null)
                                    {
                                        if (rslt.Id > 0)
                                            vysledek.KdfEkosubId = rslt.Id;
                                        if (rslt.Name != string.Empty)
                                            vysledek.KdfEkosubNazev = rslt.Name;
                                    }
                                }
                                catch (ApiException ex)
                                {

                                }
                            }
                    }
                }
            }
        }
        /// <summary>
        /// Chooses the result file. When FileManager.CheckSingleFile returns a file, the document's
        /// file list is shown in a modal picker. Otherwise the first XML in FileModels is saved,
        /// and failing that, the first PDF is used if it embeds an ISDOC. Does nothing without a
        /// client.
        /// </summary>
        private async Task FindFile()
        {
            if (createFenixAvaConnectorClientOptions != null)
            {
                int soubor = 0;
                var fileExists = FileManager.CheckSingleFile(nazevSoubor);
                if (fileExists is not null)
                {
                    soubor =1;
                    if (soubor == 1)
                    {
                        FrmFileModel constractForm = new FrmFileModel();
                        ObservableCollection<AvaFileModel> listSelectedFile = new ObservableCollection<AvaFileModel>();
                        try
                        {

                            // Lists the ESS document's files under table name "ess_dokument" and
                            // converts them for the picker. nazevSoubor and zobrazitDokument are
                            // set before the modal opens, so Ok runs FindSubjekt afterwards. An
                            // ApiException is shown and leaves both unchanged.
                            List<ExternalFileModel> externalFilesFolder = await createFenixAvaConnectorClientOptions.GetListFiles(essDokumentId, "ess_dokument");
                            listSelectedFile = new ObservableCollection<AvaFileModel>(
                                    await FileManager.GetFilesFromExternalFilesAsync(externalFilesFolder, dbContext));

                            bool zobrazBtnDropFiles = false;
                            FileViewModels constractContext = new FileViewModels(dbContext, constractForm, listSelectedFile, "AvaGR", "ess_dokument", false, zobrazBtnDropFiles);
                            constractForm.DataContext = constractContext;
                            nazevSoubor = fileExists.Name;
                            zobrazitDokument = true;
                            global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ShowModal(constractForm);
                        }
                        catch (ApiException ex)
                        {
                            global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ApiExceptionHelper.ShowExceptionMessageBox(ex);
                        }
                        finally
                        {
                            constractForm = null;
                            listSelectedFile = null;
                        }
                    }
                }
                // Reached only when CheckSingleFile returned null.
                if (soubor == 0)
                {

                    // A file whose MimeType is exactly "application/xml" wins over any PDF, and
                    // only the first such file is saved. Entries still marked
                    // "application/octet-stream" match neither branch.
                    AvaFileModel isdoc = FileModels.FirstOrDefault(f => f.MimeType == "application/xml");
                    if (isdoc != null)
                    {
                        soubor = 1;
                        UlozSoubor(isdoc);
                    }
                    else
                    {
                        AvaFileModel pdfisdoc = FileModels.FirstOrDefault(f => f.MimeType == "application/pdf");
                        if (pdfisdoc != null)
                        {
                            var pdfA3 = new ObservableCollection<AvaFileModel>();
                            pdfA3.Add(pdfisdoc);

                            // Only the first PDF is examined, and if it embeds an ISDOC it is
                            // appended to IsdocPDF. The counts below cover everything added during
                            // this instance's life, since nothing in this class clears IsdocPDF.
                            bool nasel = RozeberPDF(pdfA3);
                            if (nasel)
                            {
                                // Several ISDOC PDFs replace FileModels and open a picker. A
                                // single one is saved directly with UlozSoubor.
                                if (IsdocPDF.Count > 1)
                                {
                                    FrmFileModel constractForm = new FrmFileModel();
                                    bool zobrazBtnDropFiles = false;
                                    FileViewModels constractContext = new FileViewModels(dbContext, constractForm, IsdocPDF, "Externí", "ess_dokument_soubor", false, zobrazBtnDropFiles);
                                    constractForm.DataContext = constractContext;
                                    FileModels.Clear();
                                    IsdocPDF.ToList().ForEach(item => FileModels.Add(item));
                                    zobrazitDokument = true;
                                    global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ShowModal(constractForm);
                                }
                                else
                                if (IsdocPDF.Count == 1)
                                {
                                    soubor = 1;

                                    UlozSoubor(IsdocPDF[0]);
                                }
                            }

                        }
                    }
                }

            }
        }
        /// <summary>
        /// Handles the folder buttons by their action name. "VyberEssSpis_Click" opens the ESS
        /// folder picker, and "VyberSpis_Click" opens the filing plan picker. Both pickers receive
        /// this view model, the context and the owner ICO. Any other name is ignored.
        /// </summary>
        private void ProvedAkciClick(object obj)
        {

            switch (obj.ToString())
            {
                case "VyberEssSpis_Click":
                    FrmEssSpisVyber frmEssSpisVyber = new FrmEssSpisVyber();
                    essSpisVyberViewModel = new EssSpisVyberViewModel(dbContext, frmEssSpisVyber, this, IcoMajitele, uzivatelId);
                    frmEssSpisVyber.DataContext = essSpisVyberViewModel;
                    global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ShowModal(frmEssSpisVyber);
                    break;
                case "VyberSpis_Click":
                    FrmCisSpisPlan frmCisSpisPlan = new FrmCisSpisPlan();
                    cisSpisPlanViewModel = new CisSpisPlanViewModel(dbContext, this, frmCisSpisPlan, IcoMajitele);
                    frmCisSpisPlan.DataContext = cisSpisPlanViewModel;
                    // The plan picker opens only when its view model loaded at least one plan.
                    // Otherwise the click has no visible effect.
                    if(cisSpisPlanViewModel.SpisovyPlan != null)
                        if (cisSpisPlanViewModel.SpisovyPlan.Count > 0)
                            global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ShowModal(frmCisSpisPlan);
                    break;
                default:
                    break;
            }

        }
        /// <summary>
        /// Opens the AVA document detail page for essDokumentId with the shell. It finds the
        /// published record for table "ess_dokument" and builds the URL from the configured AVA
        /// base URL. It sets zobrazitDokument and does nothing for an id of 0 or less.
        /// </summary>
        private void ZobrazDokument()
        {
            zobrazitDokument = true;
            if (essDokumentId > 0)
            {

                var essDokument = dbContext.AvaPublishedRecord.Where(where => where.RecordIdFenix == essDokumentId && where.TableNameFenix == "ess_dokument").FirstOrDefault();
                // With no AvaKonfigurace row, First throws and the exception leaves the method,
                // because the try below covers only the process start.
                var nastaveni = dbContext.AvaKonfigurace.First();
                string url = nastaveni.ConfigurationModel.AvaBaseUrl;
                if (essDokument != null)
                {
                    if (essDokument.RecordId != null && url != null)
                    {
                        string urlClient = "https://" + url + "/apps/asoleu/dms/app/document/document-detail?dataRecordId=";
                        urlClient = urlClient + essDokument.RecordId;

                        try
                        {
                            var startInfo = new ProcessStartInfo
                            {
                                FileName = urlClient,  // URL, kterou chcete otevřít
                                UseShellExecute = true        // nezbytné pro otevření v rámci Windows
                            };
                            // Any failure to start the process is only written to the console; the
                            // user gets no message.
                            Process.Start(startInfo);
                        }
                        catch (System.Net.Http.HttpRequestException ex)
                        {
                            System.Console.WriteLine("HTTP Error: " + ex.Message);
                        }
                        catch (Exception ex)
                        {
                            System.Console.WriteLine("Obecná chyba při volání URL: " + ex.Message);
                        }
                    }
                }
                else
                    MessageBox.Show("Dokument nebyl nalezen.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
            }
        }
        /// <summary>
        /// Row command that opens the same detail page as ZobrazDokument for the clicked document.
        /// A null grid, a parameter that is not an EssDokument, or an id of 0 or less is ignored. A
        /// document with no published record gets an information message.
        /// </summary>
        private void OtevriDetail(object parameter)
        {
            if (Dokument != null)
            {
                if (parameter is EssDokument dokument)
                {
                    var dokumentId = dokument.Id;
                    if (dokumentId > 0)
                    {
                        dbContext.AvaPublishedRecord.Load();

                        var essDokument = dbContext.AvaPublishedRecord.Where(where => where.RecordIdFenix == dokumentId && where.TableNameFenix == "ess_dokument").FirstOrDefault();
                        // As in ZobrazDokument, an empty AvaKonfigurace makes First throw outside
                        // the try.
                        var nastaveni = dbContext.AvaKonfigurace.First();
                        string url = nastaveni.ConfigurationModel.AvaBaseUrl;
                        if (essDokument != null)
                        {
                            if (essDokument.RecordId != null && url != null)
                            {
                                string urlClient = "https://" + url + "/apps/asoleu/dms/app/document/document-detail?dataRecordId=";
                                urlClient = urlClient + essDokument.RecordId;

                                try
                                {
                                    var startInfo = new ProcessStartInfo
                                    {
                                        FileName = urlClient,  // URL, kterou chcete otevřít
                                        UseShellExecute = true        // nezbytné pro otevření v rámci Windows
                                    };
                                    Process.Start(startInfo);
                                }
                                catch (System.Net.Http.HttpRequestException ex)
                                {
                                    System.Console.WriteLine("HTTP Error: " + ex.Message);
                                }
                                catch (Exception ex)
                                {
                                    System.Console.WriteLine("Obecná chyba při volání URL: " + ex.Message);
                                }
                            }
                        }
                        else
                            MessageBox.Show("Dokument nebyl uložen v aplikaci Dokumenty.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);

                    }
                }
            }
        }
        /// <summary>
        /// Closes the form without touching vysledek or NastaveniESSSParametry.
        /// </summary>
        private void Zrusit()
        {
            if (frmDokument != null)
            {
                frmDokument.Close();
            }
        }
        /// <summary>
        /// Appends each file whose bytes form a PDF with an embedded ISDOC to IsdocPDF and returns
        /// true if at least one did. An empty input returns false.
        /// </summary>
        private bool RozeberPDF(ObservableCollection<AvaFileModel> pdfA3)
        {
            bool result = false;
            for (int i = 0; i < pdfA3.Count; i++)
            {
                bool check = PdfContainsIsdoc(pdfA3[i].FileEncodedContent);
                if (check)
                {
                    IsdocPDF.Add(pdfA3[i]);
                    result = true;
                }
            }
            return result;
        }
        /// <summary>
        /// Opens the PDF from memory with PdfPig and checks its embedded files. Returns false when
        /// the document has no embedded-file list. Null bytes make the MemoryStream constructor
        /// throw.
        /// </summary>
        public static bool PdfContainsIsdoc(byte[] pdfBytes)
        {
            using (var stream = new MemoryStream(pdfBytes))
            using (PdfDocument document = PdfDocument.Open(stream))
            {
                if (document.Advanced.TryGetEmbeddedFiles(out var attachments))
                {
                    // Names are trimmed and compared ignoring case. "Faktura.ISDOC " and "isdoc"
                    // match; "faktura.isdocx" does not.
                    return attachments.Any(f => f.Name.Trim().EndsWith(".isdoc", StringComparison.OrdinalIgnoreCase)
                                             || f.Name.Trim().Equals("isdoc", StringComparison.OrdinalIgnoreCase));
                }
                return false;
            }
        }
        /// <summary>
        /// Writes the chosen file's bytes to Fenix\FenixIsdoc under the user's temp folder,
        /// creating the folders as needed. On success it records the file name and full path. It
        /// clears zobrazitDokument, so Ok skips FindSubjekt for a directly saved file.
        /// </summary>
        private void UlozSoubor(AvaFileModel isdoc)
        {
            nazevSoubor = isdoc.Name;
            zobrazitDokument = false;
            byte[] binaryData = isdoc.FileEncodedContent;

            string TempDir = Path.GetTempPath();
            string projectTempDir = Path.Combine(TempDir, "Fenix");
            string isdocTempDir = Path.Combine(projectTempDir, "FenixIsdoc");

            if (!Directory.Exists(isdocTempDir))
            {
                Directory.CreateDirectory(isdocTempDir);
            }

            string isdocTempDirFull = Path.GetFullPath(isdocTempDir);
            // Path.GetFileName drops any directory part, so "sub/faktura.isdoc" is written as
            // faktura.isdoc. The prefix test rejects names that still resolve outside the folder:
            // ".." resolves to the parent Fenix folder and an empty name to the folder itself.
            // Both return without writing and leave cestaSoubor unchanged.
            string filePath = Path.GetFullPath(Path.Combine(isdocTempDirFull, Path.GetFileName(nazevSoubor ?? string.Empty)));
            if (!filePath.StartsWith(isdocTempDirFull.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) + Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase))
            {
                return;
            }
            // An existing file with the same name is overwritten.
            File.WriteAllBytes(filePath, binaryData);
            if(File.Exists(filePath))
            {
                nazevSoubor = isdoc.Name;
                zobrazitDokument = false;
                cestaSoubor = filePath;
            }
        }
        /// <summary>
        /// Downloads one file of an ESS document into FileModels. It fetches the file record and
        /// its settings for table "ess_dokument_soubor" and source "fin_direct_upload", then the
        /// content by DmsRowId. Without a client, or when the record is null, nothing changes.
        /// </summary>
        private async Task GetExternalFileById(int soubor, int dokuemnt)
        {
            if (createFenixAvaConnectorClientOptions != null)
            {
                ExternalFileModel? externalFile = null;
                try
                {
                    externalFile = await createFenixAvaConnectorClientOptions.GetExternalFile(soubor, dokuemnt, "ess_dokument_soubor", "fin_direct_upload");
                    if (externalFile is not null)
                    {
                        ExternalFileModel? externalFilenastaveni = await createFenixAvaConnectorClientOptions.GetExternalFileNastaveni(soubor, dokuemnt, "ess_dokument_soubor", "fin_direct_upload");
                        // An entry with the same Id is updated in place rather than added again,
                        // so repeated Ok clicks refresh content instead of duplicating files.
                        var fileExists = FileModels.FirstOrDefault(f => f.Id == soubor);
                        if (fileExists is not null)
                        {
                            FileExternalExtension more = new FileExternalExtension();
                            if (externalFilenastaveni != null)
                            {
                                more.Attributes = externalFilenastaveni.Attributes;
                                more.PrimaryDocument = externalFilenastaveni.PrimaryDocument;
                                fileExists.ExternalFileExtension = more;

                                // The MIME type comes from the attribute whose AttributeId is
                                // 1047-1 and is stored in ExternalFileExtension.MimeType. The
                                // entry's own MimeType, which FindFile matches on, stays as it
                                // was.
                                var mimeType = externalFilenastaveni.Attributes.Where(mt => mt.AttributeId == 1047-1).FirstOrDefault();
                                if(mimeType !=null)
                                    fileExists.ExternalFileExtension.MimeType = mimeType.AttributeValueCharacter;
                            }
                            // Content is replaced only when the blob call returns data; a null
                            // keeps the previous bytes.
                            var existsFileEncodedContent = await createFenixAvaConnectorClientOptions.GetExternalRecordBlob(externalFile.DmsRowId);
                            if (existsFileEncodedContent != null)
                                fileExists.FileEncodedContent = existsFileEncodedContent;
                        }
                        else
                        {
                            // A new entry starts as octet-stream with size 0. Its MimeType is
                            // replaced by the attribute value when the settings carry one, which
                            // is what lets FindFile tell XML and PDF apart.
                            AvaFileModel fileModel = new AvaFileModel()
                            {
                                Name = externalFile.Name,
                                Id = externalFile.Id,
                                ExternalFileModel = externalFile,
                                FileSizeInBytes = 0,
                                FileEncodingType = "application/octet-stream",
                                MimeType = "application/octet-stream"
                            };
                            var existsFileEncodedContent = await createFenixAvaConnectorClientOptions.GetExternalRecordBlob(externalFile.DmsRowId);
                            if (existsFileEncodedContent != null)
                                fileModel.FileEncodedContent = existsFileEncodedContent;
                            if (externalFilenastaveni != null)
                                fileModel.MimeType = externalFilenastaveni.Attributes.Where(mt => mt.AttributeId == 1047-1).FirstOrDefault()?.AttributeValueCharacter ?? fileModel.MimeType;
                            FileModels.Add(fileModel);

                        }
                    }
                }
                catch (ApiException ex)
                {
                    // The exception is shown and swallowed, so Ok's loop continues with the next
                    // file, and FindFile works with whatever was downloaded.
                    global::Fenix.SpisovaSluzba.Konektor.Shared.Extensions.ApiExceptionHelper.ShowExceptionMessageBox(ex);
                }
            }
        }

    }
}
