/*
 * Shows a pick-list window whose title, columns and rows depend on the enSeznam value given to a
 * constructor, and hands the user's choice back through an event. Each constructor stores the list
 * type and the context that type needs (ids, id arrays, logins, an Ais, an employee, an
 * application) in fields, builds the controls, and calls LoadDataToDataGrid. LoadDataToDataGrid
 * reads those fields to rebuild the dgRels columns and fetch its ItemsSource. Double-clicking a
 * row, or pressing the select button, runs OnGridRowDoubleClick, which turns the selection into a
 * typed list or a single object, raises UdalostDataVybrana or UdalostDataVybranaOpravneniF2, and
 * closes the window. The caller subscribes to the event that matches the list type before showing
 * the window.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Documents;
using Syvafen.IDM.Business;
using System.Data;
using Syvafen.IDM.Data;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmFenix2Seznam.xaml
    /// </summary>
    public partial class frmFenix2Seznam : Window
    {

        #region enSeznam

        /// <summary>
        /// Selects which list the window shows; LoadDataToDataGrid and OnGridRowDoubleClick both
        /// switch on it. A member with no case in LoadDataToDataGrid leaves the dgRels columns and
        /// rows as they were. A member with no case in OnGridRowDoubleClick raises no event, but
        /// the window still closes.
        /// </summary>
        public enum enSeznam
        {
            Agendy,
            AgendoveInformacniSystemy,
            AgendoveInformacniSystemyLogZakonny,
            OrganyVerejneMoci,
            Aplikace,
            Zamestnanci,
            UzivatelskePristupy,
            ZamestnanciLogZakonny,
            ZamestnanciLogProvozni,
            TypUdalostiLogProvozni,
            StatusOdpovediLogProvozni,
            OkruhyPusobnosti,
            Fenix2Skupiny,
            Fenix2Uzivatele,
            Fenix2AdministratoriAplikace,
            Fenix2AplikaceUzivateleF2,
            Fenix2UzivateleLoginy
        }

        #endregion


        #region IDM 2



        /// <summary>
        /// Raised only for Fenix2AplikaceUzivateleF2, with the chosen Fenix2Aplikace list and the
        /// state of checkBudeAdministrator.
        /// </summary>
        public event UdalostVyberuDatOpravneniF2 UdalostDataVybranaOpravneniF2;
        /// <summary>
        /// Raised for the other handled list types, with either a typed list (the multi-select
        /// types) or the single selected item.
        /// </summary>
        public event UdalostVyberuDat UdalostDataVybrana;
        /// <summary>
        /// Fixed at construction; decides the layout, the data source and the shape of the result.
        /// </summary>
        frmFenix2Seznam.enSeznam _typSeznamu;
        OVM _organVerejneMoci;
        /// <summary>
        /// Filters DejSeznamAplikaci for the Aplikace list and supplies the employees for the
        /// Zamestnanci list; only the Ais constructor sets it.
        /// </summary>
        Ais _agendovyInformacniSystem;
        /// <summary>
        /// Employee whose active accesses fill the UzivatelskePristupy list; set only by the
        /// Zamestnanec constructor.
        /// </summary>
        Zamestnanec _detailEmployee;
        Aplikace _aplikace;

        /// <summary>
        /// Fenix2Skupiny rows are loaded only while this is null, so passing a group in stops the
        /// group list from loading.
        /// </summary>
        FenixIISkupina _fenix2Skupina;
        Fenix2SubjektAplikace _uzivatelAplikace;
        /// <summary>
        /// Ids handed to the group, user and subject queries, either passed in directly or
        /// collected from subjektyAplikace. Stays null when the caller gave none.
        /// </summary>
        int[] _seznamIdFenix2;
        /// <summary>
        /// Application types passed unchanged to SeznamAplikaciProJedenFenix.
        /// </summary>
        int[] _seznamTypuAplikaciFenix2;
        /// <summary>
        /// Logins that limit the Fenix2UzivateleLoginy import list.
        /// </summary>
        string[] _seznamLoginuFenix2;

        /// <summary>
        /// Id passed as the first argument to the F2 application and administrator queries.
        /// </summary>
        int _idFenix;
        /// <summary>
        /// Application id passed to SeznamSubjektuBezPristupuKAplikaci.
        /// </summary>
        int _idAplikace;
        int _idUzivatel;




        /// <summary>
        /// Every constructor stores its arguments before InitializeComponent and
        /// LoadDataToDataGrid. Loading reads these fields, and it needs dgRels and
        /// checkBudeAdministrator to exist.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu)
        {
            _typSeznamu = typSeznamu;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        /// <summary>
        /// Used for Fenix2AplikaceUzivateleF2: idFenix and the type array drive the application
        /// query.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, int idFenix, int[] seznamTypuAplikaci)
        {
            _typSeznamu = typSeznamu;
            _idFenix = idFenix;
            _seznamTypuAplikaciFenix2 = seznamTypuAplikaci;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }
        /// <summary>
        /// Copies the Id of each existing subject into _seznamIdFenix2 for the query of subjects
        /// without access. For example, subjects with Ids 4, 9 and 12 give [4, 9, 12]. A null or
        /// empty list leaves the array null.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, int idFenix, int idAplikace, List<Fenix2SubjektAplikace> subjektyAplikace)
        {
            _typSeznamu = typSeznamu;
            _idFenix = idFenix;
            _idAplikace = idAplikace;
            if(subjektyAplikace != null && subjektyAplikace.Count > 0)
            {
                // Array.Resize on a null array allocates a new array of the requested length, here
                // one slot per subject.
                Array.Resize(ref _seznamIdFenix2, subjektyAplikace.Count);
                int i = 0;
                foreach(var item in subjektyAplikace)
                {
                    _seznamIdFenix2[i] = item.Id;
                    i++;
                }
            }
            InitializeComponent();
            this.LoadDataToDataGrid();
        }



        /// <summary>
        /// The group or user ids are passed straight through to the query without copying.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, int[] seznamIdSkupin)
        {
            _typSeznamu = typSeznamu;
            _seznamIdFenix2 = seznamIdSkupin;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        /// <summary>
        /// Used for Fenix2Skupiny; a non-null group stops the group rows from being loaded.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, FenixIISkupina fenix2Skupina)
        {
            _typSeznamu = typSeznamu;
            _fenix2Skupina = fenix2Skupina;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        /// <summary>
        /// Logins for the Fenix2UzivateleLoginy import list.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, string[] seznamLoginu)
        {
            _typSeznamu = typSeznamu;
            _seznamLoginuFenix2 = seznamLoginu;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        /// <summary>
        /// Takes the OVM from the Ais itself, so a null ais throws here before the window is built.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, Ais ais)
        {
            _organVerejneMoci = ais.Ovm;
            _agendovyInformacniSystem = ais;
            _typSeznamu = typSeznamu;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, Zamestnanec employee)
        {
            _detailEmployee = employee;
            _typSeznamu = typSeznamu;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        /// <summary>
        /// Reads aplikace.Ais.Ovm, so the application must carry an Ais with an Ovm.
        /// </summary>
        public frmFenix2Seznam(frmFenix2Seznam.enSeznam typSeznamu, Aplikace aplikace)
        {
            _aplikace = aplikace;
            _organVerejneMoci = _aplikace.Ais.Ovm;
            _typSeznamu = typSeznamu;
            InitializeComponent();
            this.LoadDataToDataGrid();
        }

        /// <summary>
        /// Rebuilds dgRels from scratch for the current list type. It hides the admin checkbox,
        /// clears the columns, adds text columns bound by property name, sets the title for some
        /// types, and assigns ItemsSource from the matching data call. Column bindings must match
        /// the property names of the returned items, or the cells stay empty.
        /// </summary>
        private void LoadDataToDataGrid()
        {
            // Hidden by default; only the two F2 permission lists show it, because only their
            // selection results use its value.
            checkBudeAdministrator.Visibility = Visibility.Hidden;
            switch (_typSeznamu)
            {
                case frmFenix2Seznam.enSeznam.Fenix2AplikaceUzivateleF2:
                    {
                        this.Title = "Seznam aplikací (modulů)";
                        checkBudeAdministrator.Visibility = Visibility.Visible;
                        dgRels.Columns.Clear();
                        DataGridTextColumn nazevCol = new DataGridTextColumn()
                        {
                            Header = "Název",
                            Binding = new Binding("Nazev"),
                            Width = 200
                        };
                        dgRels.Columns.Add(nazevCol);

                        DataGridTextColumn popisCol = new DataGridTextColumn()
                        {
                            Header = "Popis",
                            Binding = new Binding("Popis"),
                            MinWidth = 300
                        };
                        dgRels.Columns.Add(popisCol);

                        // Rows load only while _uzivatelAplikace is null; otherwise the new
                        // columns are added but ItemsSource is left as it was.
                        if (_uzivatelAplikace == null)
                        {
                            // Passes false and the application-type array as given; a null array
                            // is passed through unchanged.
                            dgRels.ItemsSource = Fenix2AplikaceData.SeznamAplikaciProJedenFenix(_idFenix, false, _seznamTypuAplikaciFenix2);
                        }
                        break;
                    }
                case frmFenix2Seznam.enSeznam.Fenix2AdministratoriAplikace:
                    {
                        this.Title = "Seznam uživatelů a skupin Fenix .NET";
                        checkBudeAdministrator.Visibility = Visibility.Visible;
                        dgRels.Columns.Clear();
                        DataGridTextColumn nazevCol = new DataGridTextColumn()
                        {
                            Header = "Název",
                            Binding = new Binding("Nazev"),
                            Width = 200
                        };
                        dgRels.Columns.Add(nazevCol);

                        DataGridTextColumn poznamkaCol = new DataGridTextColumn()
                        {
                            Header = "Poznámka",
                            Binding = new Binding("Poznamka"),
                            MinWidth = 300
                        };
                        dgRels.Columns.Add(poznamkaCol);

                        DataGridTextColumn typZdrojeCol = new DataGridTextColumn()
                        {
                            Header = "Typ",
                            Binding = new Binding("TypSubjektu"),
                            MinWidth = 100
                        };
                        dgRels.Columns.Add(typZdrojeCol);

                        if (_uzivatelAplikace == null)
                        {
                            // Passes the Fenix id, the application id and the ids collected from
                            // subjektyAplikace, which is null if none were given.
                            dgRels.ItemsSource = Fenix2SubjektAplikaceData.SeznamSubjektuBezPristupuKAplikaci(_idFenix, _idAplikace, _seznamIdFenix2);
                        }
                        break;
                    }
                case frmFenix2Seznam.enSeznam.Fenix2Skupiny:
                    {
                        this.Title = "Seznam skupin Fenix .NET";
                        dgRels.Columns.Clear();
                        DataGridTextColumn nazevCol = new DataGridTextColumn()
                        {
                            Header = "Název skupiny",
                            Binding = new Binding("Nazev"),
                            Width = 200
                        };
                        dgRels.Columns.Add(nazevCol);

                        DataGridTextColumn poznamkaCol = new DataGridTextColumn()
                        {
                            Header = "Poznámka",
                            Binding = new Binding("Poznamka"),
                            MinWidth = 300
                        };
                        dgRels.Columns.Add(poznamkaCol);

                        if (_fenix2Skupina == null)
                        {
                            // The false flag and _seznamIdFenix2 go to SeznamSkupin as given, and
                            // the result becomes the selectable groups.
                            dgRels.ItemsSource = FenixIISkupinaData.SeznamSkupin(false, _seznamIdFenix2);
                        }
                        break;
                    }
                case frmFenix2Seznam.enSeznam.Fenix2Uzivatele:
                    {
                        this.Title = "Seznam uživatelů Fenix .NET";
                        dgRels.Columns.Clear();
                        DataGridTextColumn prijmeniCol = new DataGridTextColumn()
                        {
                            Header = "Příjmení",
                            Binding = new Binding("Prijmeni"),
                            Width = 300
                        };
                        dgRels.Columns.Add(prijmeniCol);

                        // Sorting is turned off on the first-name column only; the other columns
                        // keep the grid's default.
                        DataGridTextColumn jmenoCol = new DataGridTextColumn()
                        {
                            Header = "Jméno",
                            Binding = new Binding("Jmeno"),
                            MinWidth = 150,
                            CanUserSort = false
                        };
                        dgRels.Columns.Add(jmenoCol);

                        DataGridTextColumn poznamkaCol = new DataGridTextColumn()
                        {
                            Header = "Poznámka",
                            Binding = new Binding("Poznamka")
                        };
                        dgRels.Columns.Add(poznamkaCol);
                        dgRels.ItemsSource = FenixIIUzivatelData.SeznamUzivatelu(false, _seznamIdFenix2, true);
                        break;
                    }
                case frmFenix2Seznam.enSeznam.Aplikace:
                    {
                        this.Title = "Seznam interních aplikací Fenix .NET";
                        dgRels.Columns.Clear();
                        DataGridTextColumn kodCol = new DataGridTextColumn()
                        {
                            Header = "Kód",
                            Binding = new Binding("KodAplikace"),
                            Width = 100
                        };
                        dgRels.Columns.Add(kodCol);

                        DataGridTextColumn nazevCol = new DataGridTextColumn()
                        {
                            Header = "Název",
                            Binding = new Binding("NazevAplikace"),
                            MinWidth = 300
                        };
                        dgRels.Columns.Add(nazevCol);
                        // Uses _agendovyInformacniSystem, which only the Ais constructor sets;
                        // with any other constructor, null is passed here.
                        dgRels.ItemsSource = Aplikace.DejSeznamAplikaci(_agendovyInformacniSystem);
                        break;
                    }
                case frmFenix2Seznam.enSeznam.Fenix2UzivateleLoginy:
                    {
                        this.Title = "Seznam uživatelů Fenix .NET pro import";
                        dgRels.Columns.Clear();
                        DataGridTextColumn prijmeniCol = new DataGridTextColumn()
                        {
                            Header = "Příjmení",
                            Binding = new Binding("Prijmeni"),
                            Width = 300
                        };
                        dgRels.Columns.Add(prijmeniCol);

                        DataGridTextColumn jmenoCol = new DataGridTextColumn()
                        {
                            Header = "Jméno",
                            Binding = new Binding("Jmeno"),
                            MinWidth = 150,
                            CanUserSort = false
                        };
                        dgRels.Columns.Add(jmenoCol);

                        DataGridTextColumn poznamkaCol = new DataGridTextColumn()
                        {
                            Header = "Poznámka",
                            Binding = new Binding("Poznamka")
                        };
                        dgRels.Columns.Add(poznamkaCol);
                        dgRels.ItemsSource = FenixIIUzivatelData.SeznamUzivateluOmezeniLoginy(_seznamLoginuFenix2);
                        break;
                    }
                // No title is set for this type or the next three, so the window title is not
                // changed here.
                case frmFenix2Seznam.enSeznam.Zamestnanci:
                    {
                        dgRels.Columns.Clear();
                        DataGridTextColumn jmenoCol = new DataGridTextColumn()
                        {
                            Header = "Jméno",
                            Binding = new Binding("Jmeno"),
                            MinWidth = 150
                        };
                        dgRels.Columns.Add(jmenoCol);

                        DataGridTextColumn prijmeniCol = new DataGridTextColumn()
                        {
                            Header = "Příjmení", Binding = new Binding("Prijmeni"),
                            MinWidth = 200
                        };
                        dgRels.Columns.Add(prijmeniCol);

                        DataGridTextColumn datumNarozeni = new DataGridTextColumn()
                        {
                            Header = "Datum narození",
                            Binding = new Binding("DatumNarozeni"),
                            MaxWidth = 150
                        };
                        dgRels.Columns.Add(datumNarozeni);

                        // Needs the Ais constructor; with any other constructor
                        // _agendovyInformacniSystem is null and this call throws
                        // NullReferenceException.
                        dgRels.ItemsSource = _agendovyInformacniSystem.GetListOfAisEmployees();

                        break;
                    }
                case frmFenix2Seznam.enSeznam.UzivatelskePristupy:
                    {
                        dgRels.Columns.Clear();

                        // Bindings use property paths through each access object; for example,
                        // Ais.Ovm.NazevOVM reads the OVM name of that access's Ais.
                        DataGridTextColumn agenda1 = new DataGridTextColumn()
                        {
                            Header = "Orgán veřejné moci",
                            Binding = new Binding("Ais.Ovm.NazevOVM"),
                            MinWidth = 200
                        };
                        dgRels.Columns.Add(agenda1);

                        DataGridTextColumn kodyAisCol = new DataGridTextColumn()
                        {
                            Header = "Kód AIS",
                            Binding = new Binding("Ais.KodAis"),
                            MaxWidth = 100
                        };
                        dgRels.Columns.Add(kodyAisCol);

                        DataGridTextColumn nazvyAisCol = new DataGridTextColumn()
                        {
                            Header = "Název AIS",
                            Binding = new Binding("Ais.Nazev"),
                            MinWidth = 200
                        };
                        dgRels.Columns.Add(nazvyAisCol);

                        // Needs the Zamestnanec constructor, which sets _detailEmployee.
                        dgRels.ItemsSource = _detailEmployee.GetUserActiveAccesses();

                        break;
                    }
                case frmFenix2Seznam.enSeznam.ZamestnanciLogZakonny:
                    {
                        dgRels.Columns.Clear();
                        DataGridTextColumn jmenoCol = new DataGridTextColumn()
                        {
                            Header = "Jméno",
                            Binding = new Binding("Jmeno"),
                            MinWidth = 150
                        };
                        dgRels.Columns.Add(jmenoCol);

                        DataGridTextColumn prijmeniCol = new DataGridTextColumn()
                        {
                            Header = "Příjmení",
                            Binding = new Binding("Prijmeni"),
                            MinWidth = 200
                        };
                        dgRels.Columns.Add(prijmeniCol);

                        DataGridTextColumn datumNarozeni = new DataGridTextColumn()
                        {
                            Header = "Datum narození",
                            Binding = new Binding("DatumNarozeni"),
                            MaxWidth = 150
                        };
                        dgRels.Columns.Add(datumNarozeni);

                        // Lists all active employees, unlike the Zamestnanci case, which takes its
                        // employees from a single Ais.
                        dgRels.ItemsSource = Zamestnanec.GetListOfActiveEmployees();
                        break;
                    }
                case frmFenix2Seznam.enSeznam.StatusOdpovediLogProvozni:
                    {
                        dgRels.Columns.Clear();
                        DataGridTextColumn nazevStatusuOdpovedi = new DataGridTextColumn()
                        {
                            Header = "Status odpovědi",
                            Binding = new Binding("StatusOdpoved"),
                            MinWidth = 200
                        };
                        dgRels.Columns.Add(nazevStatusuOdpovedi);

                        // Builds one OdpovedStatus per enISZROdpovedStatus value, in the order
                        // Enum.GetValues returns (ascending underlying value). The list therefore
                        // follows the enum without any data call.
                        var odpovedStatusy = new List<OdpovedStatus>();
 
                        foreach (enISZROdpovedStatus stav in Enum.GetValues(typeof(enISZROdpovedStatus)))
                        {
                            odpovedStatusy.Add(new OdpovedStatus(stav));
                        }
                        dgRels.ItemsSource = odpovedStatusy;

                        break;
                    }
            }
        }




        /// <summary>
        /// Turns the current selection into the result for the caller, then always closes the
        /// window, even when nothing is selected (no event is raised then). Multi-select types copy
        /// every SelectedItems entry into a typed list, and the others send only SelectedItem. Each
        /// cast expects the grid to hold the item type that LoadDataToDataGrid loads for that list
        /// type; any other type throws InvalidCastException.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, RoutedEventArgs e)
        {
            // SelectedItem is null when no row is selected; the window still closes below.
            if (this.dgRels.SelectedItem != null)
            {
                switch (_typSeznamu)
                {
                    case frmFenix2Seznam.enSeznam.Fenix2UzivateleLoginy:
                        {
                            // Collects every selected row, not just SelectedItem.
                            List<FenixIIUzivatel> seznamUzivatelu = new List<FenixIIUzivatel>();
                            for (int i = 0; i < dgRels.SelectedItems.Count; i++)
                            {
                                FenixIIUzivatel zam = (FenixIIUzivatel)dgRels.SelectedItems[i];
                                seznamUzivatelu.Add((FenixIIUzivatel)dgRels.SelectedItems[i]);
                            }
                            this.UdalostDataVybrana(seznamUzivatelu);
                            break;
                        }

                    case frmFenix2Seznam.enSeznam.Fenix2AplikaceUzivateleF2:
                        {
                            List<Fenix2Aplikace> seznamApliakci = new List<Fenix2Aplikace>();
                            for (int i = 0; i < dgRels.SelectedItems.Count; i++)
                            {
                                Fenix2Aplikace zam = (Fenix2Aplikace)dgRels.SelectedItems[i];
                                seznamApliakci.Add((Fenix2Aplikace)dgRels.SelectedItems[i]);
                            }
                            // The checkbox state goes to the caller as a separate argument next to
                            // the list.
                            this.UdalostDataVybranaOpravneniF2(seznamApliakci, checkBudeAdministrator.IsChecked.Value);
                            break;
                        }
                    case frmFenix2Seznam.enSeznam.Fenix2AdministratoriAplikace:
                        {
                            List<Fenix2SubjektAplikace> seznamSkupin = new List<Fenix2SubjektAplikace>();
                            for (int i= 0; i < dgRels.SelectedItems.Count; i++)
                            {
                                Fenix2SubjektAplikace zam = (Fenix2SubjektAplikace)dgRels.SelectedItems[i];
                                // The admin choice is written onto each selected item itself. The
                                // objects shown in the grid change as well as the ones the caller
                                // receives.
                                zam.JeAdmin = checkBudeAdministrator.IsChecked.Value;
                                seznamSkupin.Add((Fenix2SubjektAplikace)dgRels.SelectedItems[i]);
                            }
                            this.UdalostDataVybrana(seznamSkupin);
                            break;
                        }
                    case frmFenix2Seznam.enSeznam.Fenix2Skupiny:
                        {
                            List<FenixIISkupina> seznamSkupin = new List<FenixIISkupina>();
                            for (int i = 0; i < dgRels.SelectedItems.Count; i++)
                            {
                                seznamSkupin.Add((FenixIISkupina)dgRels.SelectedItems[i]);
                            }
                            this.UdalostDataVybrana(seznamSkupin);
                            break;
                        }
                    case frmFenix2Seznam.enSeznam.Fenix2Uzivatele:
                        {
                            List<FenixIIUzivatel> seznamUzivatelu = new List<FenixIIUzivatel>();
                            for (int i = 0; i < dgRels.SelectedItems.Count; i++)
                            {
                                seznamUzivatelu.Add((FenixIIUzivatel)dgRels.SelectedItems[i]);
                            }
                            this.UdalostDataVybrana(seznamUzivatelu);
                            break;
                        }
                    case frmFenix2Seznam.enSeznam.AgendoveInformacniSystemyLogZakonny:
                        {
                            // Expects each row to be a DataRowView; its underlying DataRow is
                            // wrapped in a new Ais before being sent.
                            DataRowView dataRow = (DataRowView)this.dgRels.SelectedItem;
                            this.UdalostDataVybrana(new Ais(dataRow.Row));
                            break;
                        }
                    // These types pass SelectedItem uncast, so the handler receives whatever
                    // object the grid holds.
                    case frmFenix2Seznam.enSeznam.Zamestnanci:
                        this.UdalostDataVybrana(this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.ZamestnanciLogZakonny:
                        this.UdalostDataVybrana(this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.ZamestnanciLogProvozni:
                        this.UdalostDataVybrana(this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.TypUdalostiLogProvozni:
                        this.UdalostDataVybrana(this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.StatusOdpovediLogProvozni:
                        this.UdalostDataVybrana(this.dgRels.SelectedItem);
                        break;
                    // Typed casts; only the single SelectedItem is sent, even when more rows are
                    // selected.
                    case frmFenix2Seznam.enSeznam.Agendy:
                        this.UdalostDataVybrana((Agenda)this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.OkruhyPusobnosti:
                        this.UdalostDataVybrana((OkruhPusobnosti)this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.Aplikace:
                        this.UdalostDataVybrana((Aplikace)this.dgRels.SelectedItem);
                        break;
                    case frmFenix2Seznam.enSeznam.UzivatelskePristupy:
                        this.UdalostDataVybrana((Uzivatel)this.dgRels.SelectedItem);
                        break;
                }
            }
            // Close runs after the event handler returns, so the handler can still read the
            // window's state.
            this.Close();
        }


        #endregion



        /// <summary>
        /// Closes without raising any event, so the caller gets no selection.
        /// </summary>
        private void BtnZavritClick(object sender, RoutedEventArgs e)
        {
            this.Close();
        }


        /// <summary>
        /// Reuses the double-click path; sender and args are null, and OnGridRowDoubleClick does
        /// not read them.
        /// </summary>
        private void BtnVybratClick(object sender, RoutedEventArgs e)
        {
            this.OnGridRowDoubleClick(null, null);
        }

        /// <summary>
        /// Toggles between selecting and clearing every row, and relabels the checkbox with the
        /// opposite action.
        /// </summary>
        private void checkOznacitVsechno_CheckedChanged(object sender, RoutedEventArgs e)
        {
            if(((CheckBox)sender).IsChecked.Value)
            {
                this.dgRels.SelectAll();
                ((CheckBox)sender).Content = "zrušit označení";
            }
            else
            {
                this.dgRels.UnselectAll();
                ((CheckBox)sender).Content = "označit všechno";
            }
        }

        private void dgRels_LoadingRow(object sender, DataGridRowEventArgs e)
        {

        }

        private void Window_Loaded(object sender, RoutedEventArgs e)
        {

        }
    }
}
