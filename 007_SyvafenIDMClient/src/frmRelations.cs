/*
 * Shows a pick-list window whose grid contents depend on an enSeznam value and on a context object
 * (an OVM, AIS, employee or application) passed to one of five constructors. Each constructor
 * stores its context in readonly fields and then calls LoadDataToDataGrid. That method rebuilds
 * the grid columns with binding paths for the chosen list and sets the items source from business
 * or data-layer calls. When the user double-clicks a row or presses the pick button,
 * OnGridRowDoubleClick converts or casts the selected row for the list type, raises
 * UdalostDataVybrana with it and closes the window. Which fields are filled decides which list
 * types can load, because several cases read members of a context field that only some
 * constructors set.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using Syvafen.KZR.Base;
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows;
using System.Windows.Controls;
using OVM = Syvafen.IDM.Business.OVM;
namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Dodatečné spojky pro detaily Entit
    /// </summary>
    public partial class frmRelations : Window
    {
        #region Public

        /// <summary>
        /// Událost - vrací vybranou položku z DataGridu frmRelations
        /// </summary>
        /// <param name="udaj"></param>
        public delegate void RelationDataPickHandler(Object udaj);

        /// <summary>
        /// Událost - vrací vybranou položku z DataGridu frmRelations
        /// </summary>
        public event Syvafen.IDM.Client.RelationDataPickHandler UdalostDataVybrana;

        /// <summary>
        /// typ vyhledávacího seznamu
        /// </summary>
        public enum enSeznam
        {
            /// <summary>
            /// Each member picks the columns and data source in LoadDataToDataGrid and also the
            /// shape of the value handed to UdalostDataVybrana in OnGridRowDoubleClick. A new
            /// member needs a case in both switches; otherwise the grid is not filled and a double
            /// click only closes the window.
            /// </summary>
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
            OkruhyPusobnosti
        }

        #endregion

        #region Private

        /// <summary>
        /// Set directly by the OVM constructor and taken from the owning AIS by the Ais and
        /// Aplikace constructors. AgendoveInformacniSystemyLogZakonny and OkruhyPusobnosti read its
        /// IdOVM.
        /// </summary>
        private readonly OVM _organVerejneMoci;
        /// <summary>
        /// Set only by the Ais constructor. Agendy falls back to the full agenda list when it is
        /// null, Aplikace passes it on as it is, and Zamestnanci and ZamestnanciLogProvozni read
        /// its members.
        /// </summary>
        private readonly Ais _agendovyInformacniSystem;
        /// <summary>
        /// Fixed once per window by the constructor; both LoadDataToDataGrid and
        /// OnGridRowDoubleClick switch on it.
        /// </summary>
        private readonly enSeznam _typSeznamu;
        /// <summary>
        /// Set only by the Zamestnanec constructor and read only by the UzivatelskePristupy list.
        /// </summary>
        private readonly Zamestnanec _detailEmployee;
        /// <summary>
        /// Set only by the Aplikace constructor; OkruhyPusobnosti passes its IdAplikace to the
        /// scope-area query, or null when the window was built another way.
        /// </summary>
        private readonly Aplikace _aplikace;

        #region Konstruktory

        /// <summary>
        /// Konstruktor pro výpis agend, organů veřejné moci
        /// </summary>
        /// <param name="typSeznamu"></param>
        public frmRelations(frmRelations.enSeznam typSeznamu)
        {
            // Leaves every context field null, so only list types that read no context field can
            // load from here: Agendy with the full agenda list, AgendoveInformacniSystemy,
            // OrganyVerejneMoci, ZamestnanciLogZakonny, TypUdalostiLogProvozni and
            // StatusOdpovediLogProvozni.
            _typSeznamu = typSeznamu;
            InitializeComponent();
            // Runs last so that both the fields above and the dgRels grid created by
            // InitializeComponent exist when the list is built.
            LoadDataToDataGrid();
        }

        /// <summary>
        /// Konstruktor pro výpis AIS, Zaměstnanců, Aplikací
        /// </summary>
        /// <param name="typSeznamu"></param>
        /// <param name="organVerejneMoci"></param>
        public frmRelations(frmRelations.enSeznam typSeznamu, OVM organVerejneMoci)
        {
            _typSeznamu = typSeznamu;
            // Gives the AIS-log and scope-area lists their OVM; the AIS field stays null, so
            // Agendy opened here lists all agendas.
            _organVerejneMoci = organVerejneMoci;
            InitializeComponent();
            LoadDataToDataGrid();
        }

        /// <summary>
        /// Konstruktor pro výpis zaměstnanců a agend.
        /// </summary>
        /// <param name="typSeznamu"></param>
        /// <param name="ais">detail definice AIS</param>
        public frmRelations(frmRelations.enSeznam typSeznamu, Ais ais)
        {
            // Reads ais.Ovm straight away, so a null ais throws before the window is initialised.
            // Taking the OVM from the AIS lets the OVM-based lists work from this constructor as
            // well.
            _organVerejneMoci = ais.Ovm;
            _agendovyInformacniSystem = ais;
            _typSeznamu = typSeznamu;
            InitializeComponent();
            LoadDataToDataGrid();
        }

        /// <summary>
        /// Konstruktor pro výpis agend, AIS a uživatelských přístupů v detailu zaměstnanců.
        /// </summary>
        /// <param name="typSeznamu"></param>
        /// <param name="employee">detail definice zaměstnance</param>
        public frmRelations(frmRelations.enSeznam typSeznamu, Zamestnanec employee)
        {
            // Only the employee is stored, so the OVM- and AIS-based lists have no context when
            // the window is opened this way.
            _detailEmployee = employee;
            _typSeznamu = typSeznamu;
            InitializeComponent();
            LoadDataToDataGrid();
        }

        /// <summary>
        /// konstruktor pro výpis detailních údajů aplikací
        /// </summary>
        /// <param name="typSeznamu"></param>
        /// <param name="aplikace">detail definice aplikace</param>
        public frmRelations(enSeznam typSeznamu, Aplikace aplikace)
        {
            _aplikace = aplikace;
            // Follows aplikace.Ais.Ovm, so the application must carry its AIS and that AIS its
            // OVM. _agendovyInformacniSystem stays null, so the Aplikace list gets null from this
            // constructor.
            _organVerejneMoci = _aplikace.Ais.Ovm;
            _typSeznamu = typSeznamu;
            InitializeComponent();
            LoadDataToDataGrid();
        }

        #endregion

        #region Metody

        /// <summary>
        /// Builds the grid for _typSeznamu: it adds text columns whose binding paths name
        /// properties or table columns of the row items, then sets ItemsSource. The paths are
        /// strings, so a renamed property is not caught at compile time; its cells just stay empty.
        /// </summary>
        private void LoadDataToDataGrid()
        {
            switch (_typSeznamu)
            {
                case enSeznam.Agendy:
                    // Called only from the constructors, so each window loads once; clearing
                    // removes only the columns the grid started with.
                    dgRels.Columns.Clear();

                    var dtcAgendaId = new DataGridTextColumn
                                          {
                                              Header = "Kód agendy",
                                              Binding = new System.Windows.Data.Binding("Kod"),
                                              Width = 100
                                          };
                    dgRels.Columns.Add(dtcAgendaId);

                    var dtcAgendaNazev = new DataGridTextColumn
                                             {
                                                 Header = "Název agendy",
                                                 Binding = new System.Windows.Data.Binding("Nazev"),
                                                 MinWidth = 300
                                             };
                    dgRels.Columns.Add(dtcAgendaNazev);

                    // Without an AIS the whole agenda list from Seznamy is shown; with one (from
                    // the Ais constructor) only that system's agendas are shown. Both are bound
                    // through Kod and Nazev.
                    if (_agendovyInformacniSystem == null) dgRels.ItemsSource = Seznamy.DejSeznamAgend();
                    else dgRels.ItemsSource = _agendovyInformacniSystem.GetListOfAllAgendas();
                    break;
                case enSeznam.AgendoveInformacniSystemy:
                    dgRels.Columns.Clear();

                    // The paths are lower-case table column names because the items here are
                    // DataRowView rows of a DataTable, not class instances.
                    var dtcOVM = new DataGridTextColumn
                                     {
                                         Header = "Orgán veřejné moci",
                                         Binding = new System.Windows.Data.Binding("ovm_nazev"),
                                         MinWidth = 200
                                     };
                    dgRels.Columns.Add(dtcOVM);
                    var dtcKodAis = new DataGridTextColumn
                                        {
                                            Header = "Kód AIS",
                                            Binding = new System.Windows.Data.Binding("kod_ais"),
                                            Width = 100
                                        };
                    dgRels.Columns.Add(dtcKodAis);
                    var dtcNazevAis = new DataGridTextColumn
                                          {
                                              Header = "Název systému",
                                              Binding = new System.Windows.Data.Binding("nazev"),
                                              MinWidth = 200
                                          };
                    dgRels.Columns.Add(dtcNazevAis);

                    // DefaultView turns the table into DataRowView items, which
                    // OnGridRowDoubleClick relies on when it rebuilds an Ais from drv.Row. The
                    // argument 0 stands where the LogZakonny case passes an OVM id.
                    dgRels.ItemsSource = Ais.GetDataTableOfActiveAis(0).DefaultView;
                    break;
                case enSeznam.AgendoveInformacniSystemyLogZakonny:
                    dgRels.Columns.Clear();

                    // Assigns variables declared with var in the previous case, since the whole
                    // switch block is one scope in C#; removing that case would leave these names
                    // undeclared. Only the name column's MinWidth (300 instead of 200) differs
                    // from above.
                    dtcOVM = new DataGridTextColumn
                                 {
                                     Header = "Orgán veřejné moci",
                                     Binding = new System.Windows.Data.Binding("ovm_nazev"),
                                     MinWidth = 200
                                 };
                    dgRels.Columns.Add(dtcOVM);
                    dtcKodAis = new DataGridTextColumn
                                    {
                                        Header = "Kód AIS",
                                        Binding = new System.Windows.Data.Binding("kod_ais"),
                                        Width = 100
                                    };
                    dgRels.Columns.Add(dtcKodAis);
                    dtcNazevAis = new DataGridTextColumn
                                      {
                                          Header = "Název systému",
                                          Binding = new System.Windows.Data.Binding("nazev"),
                                          MinWidth = 300
                                      };
                    dgRels.Columns.Add(dtcNazevAis);

                    // Needs _organVerejneMoci, which the OVM, Ais and Aplikace constructors
                    // provide; the plain constructor leaves it null.
                    dgRels.ItemsSource = Ais.GetDataTableOfActiveAis(_organVerejneMoci.IdOVM).DefaultView;
                    break;
                case enSeznam.OrganyVerejneMoci:
                    // Unlike every other case, no columns are cleared or added here, so the grid
                    // keeps whatever columns it already has.
                    dgRels.ItemsSource = Seznamy.DejSeznamOVM(false);
                    break;
                case enSeznam.Aplikace:
                    dgRels.Columns.Clear();

                    // The application items are bound through KodAplikace and NazevAplikace; the
                    // pick handler casts the row back to Aplikace.
                    var dtcAplikaceKod = new DataGridTextColumn
                                             {
                                                 Header = "Kód",
                                                 Binding = new System.Windows.Data.Binding("KodAplikace"),
                                                 Width = 100
                                             };
                    dgRels.Columns.Add(dtcAplikaceKod);
                    var dtcAplikaceNazev = new DataGridTextColumn
                                               {
                                                   Header = "Název",
                                                   Binding = new System.Windows.Data.Binding("NazevAplikace"),
                                                   MinWidth = 300
                                               };
                    dgRels.Columns.Add(dtcAplikaceNazev);

                    // Passes the AIS field as it is, which is null unless the window came from the
                    // Ais constructor.
                    dgRels.ItemsSource = Aplikace.DejSeznamAplikaci(_agendovyInformacniSystem);
                    break;
                case enSeznam.Zamestnanci:
                    dgRels.Columns.Clear();

                    // The same three employee columns are rebuilt in both log variants below by
                    // reassigning these variables.
                    var dtcZamestnanecJmeno = new DataGridTextColumn
                                                  {
                                                      Header = "Jméno",
                                                      Binding = new System.Windows.Data.Binding("Jmeno"),
                                                      MinWidth = 150
                                                  };
                    dgRels.Columns.Add(dtcZamestnanecJmeno);
                    var dtcZamestnanecPrijmeni = new DataGridTextColumn
                                                     {
                                                         Header = "Příjmení",
                                                         Binding = new System.Windows.Data.Binding("Prijmeni"),
                                                         MinWidth = 200
                                                     };
                    dgRels.Columns.Add(dtcZamestnanecPrijmeni);
                    var dtcZamestnanecDatNarozeni = new DataGridTextColumn
                                                        {
                                                            Header = "Datum narození",
                                                            Binding = new System.Windows.Data.Binding("DatumNarozeni"),
                                                            MaxWidth = 150
                                                        };
                    // The date column is capped with MaxWidth, whereas the name columns use
                    // MinWidth as a lower bound.
                    dgRels.Columns.Add(dtcZamestnanecDatNarozeni);

                    // Reads the employees of the AIS from the Ais constructor; with any other
                    // constructor the field is null here.
                    dgRels.ItemsSource = _agendovyInformacniSystem.GetListOfAisEmployees();
                    break;
                case enSeznam.UzivatelskePristupy:
                    dgRels.Columns.Clear();

                    // The items are Uzivatel access records, so each path walks from the access to
                    // its AIS and from there to the OVM name.
                    var dtcUjmenoOvm = new DataGridTextColumn
                                           {
                                               Header = "Orgán veřejné moci",
                                               Binding = new System.Windows.Data.Binding("Ais.Ovm.NazevOVM"),
                                               MinWidth = 200
                                           };
                    dgRels.Columns.Add(dtcUjmenoOvm);
                    var dtcUjmenoAisKod = new DataGridTextColumn
                                              {
                                                  Header = "Kód AIS",
                                                  Binding = new System.Windows.Data.Binding("Ais.KodAis"),
                                                  MaxWidth = 100
                                              };
                    dgRels.Columns.Add(dtcUjmenoAisKod);
                    var dtcUjmenoAisNov = new DataGridTextColumn
                                              {
                                                  Header = "Název AIS",
                                                  Binding = new System.Windows.Data.Binding("Ais.Nazev"),
                                                  MinWidth = 200
                                              };
                    dgRels.Columns.Add(dtcUjmenoAisNov);

                    // Active accesses of the employee from the Zamestnanec constructor;
                    // OnGridRowDoubleClick casts the picked row back to Uzivatel.
                    dgRels.ItemsSource = _detailEmployee.GetUserActiveAccesses();
                    break;
                case enSeznam.ZamestnanciLogZakonny:
                    dgRels.Columns.Clear();

                    dtcZamestnanecJmeno = new DataGridTextColumn
                                              {
                                                  Header = "Jméno",
                                                  Binding = new System.Windows.Data.Binding("Jmeno"),
                                                  MinWidth = 150
                                              };
                    dgRels.Columns.Add(dtcZamestnanecJmeno);
                    dtcZamestnanecPrijmeni = new DataGridTextColumn
                                                 {
                                                     Header = "Příjmení",
                                                     Binding = new System.Windows.Data.Binding("Prijmeni"),
                                                     MinWidth = 200
                                                 };
                    dgRels.Columns.Add(dtcZamestnanecPrijmeni);
                    dtcZamestnanecDatNarozeni = new DataGridTextColumn
                                                    {
                                                        Header = "Datum narození",
                                                        Binding = new System.Windows.Data.Binding("DatumNarozeni"),
                                                        MaxWidth = 150
                                                    };
                    dgRels.Columns.Add(dtcZamestnanecDatNarozeni);
                    // Same columns as Zamestnanci, but the source is every active employee rather
                    // than one AIS's employees, so no context field is needed.
                    dgRels.ItemsSource = Zamestnanec.GetListOfActiveEmployees();
                    break;
                case enSeznam.ZamestnanciLogProvozni:
                    dgRels.Columns.Clear();

                    dtcZamestnanecJmeno = new DataGridTextColumn
                                              {
                                                  Header = "Jméno",
                                                  Binding = new System.Windows.Data.Binding("Jmeno"),
                                                  MinWidth = 150
                                              };
                    dgRels.Columns.Add(dtcZamestnanecJmeno);
                    dtcZamestnanecPrijmeni = new DataGridTextColumn
                                                 {
                                                     Header = "Příjmení",
                                                     Binding = new System.Windows.Data.Binding("Prijmeni"),
                                                     MinWidth = 200
                                                 };
                    dgRels.Columns.Add(dtcZamestnanecPrijmeni);
                    dtcZamestnanecDatNarozeni = new DataGridTextColumn
                                                    {
                                                        Header = "Datum narození",
                                                        Binding = new System.Windows.Data.Binding("DatumNarozeni"),
                                                        MaxWidth = 150
                                                    };
                    dgRels.Columns.Add(dtcZamestnanecDatNarozeni);
                    // Filters employees by IdAis of the AIS from the Ais constructor.
                    dgRels.ItemsSource = Zamestnanec.GetListEmployeesByAisId(_agendovyInformacniSystem.IdAis);
                    break;
                case enSeznam.TypUdalostiLogProvozni:
                    dgRels.Columns.Clear();

                    var dtcTypUdalosti = new DataGridTextColumn
                                             {
                                                 Header = "Typ události",
                                                 Binding = new System.Windows.Data.Binding("Typ"),
                                                 MinWidth = 200
                                             };
                    dgRels.Columns.Add(dtcTypUdalosti);

                    // One row per value of enTypUdalosti, each wrapped in TypUdalosti and shown
                    // through its Typ property. Enum.GetValues returns the values sorted by their
                    // underlying value, and that order becomes the row order.
                    List<TypUdalosti> seznamTyp = new List<TypUdalosti>();
                    foreach (enTypUdalosti item in Enum.GetValues(typeof(enTypUdalosti)))
                    {
                        seznamTyp.Add(new TypUdalosti(item));
                    }

                    dgRels.ItemsSource = seznamTyp;
                    break;
                case enSeznam.StatusOdpovediLogProvozni:
                    dgRels.Columns.Clear();

                    var dtcStatusOdpoved = new DataGridTextColumn
                    {
                        Header = "Status odpovědi",
                        Binding = new System.Windows.Data.Binding("StatusOdpoved"),
                        MinWidth = 200
                    };
                    dgRels.Columns.Add(dtcStatusOdpoved);

                    // Same pattern for response statuses: each enISZROdpovedStatus value becomes
                    // an OdpovedStatus row bound through StatusOdpoved.
                    var seznamActStatus = new List<OdpovedStatus>();
                    foreach (enISZROdpovedStatus item in Enum.GetValues(typeof(enISZROdpovedStatus)))
                    {
                        seznamActStatus.Add(new OdpovedStatus(item));
                    }
                    dgRels.ItemsSource = seznamActStatus;
                    break;
                case enSeznam.OkruhyPusobnosti:

                    dgRels.Columns.Clear();

                    var dtcOkruhPusobnostiNazev = new DataGridTextColumn
                    {
                        Header = "Název",
                        Binding = new System.Windows.Data.Binding("Popis"),
                        MinWidth = 200
                    };
                    dgRels.Columns.Add(dtcOkruhPusobnostiNazev);

                    // The path steps into each item's OrganizacniJednotka; where that is null, WPF
                    // binding shows an empty cell instead of throwing.
                    var dtcOkruhPusobnostiOrganizacniJednotka = new DataGridTextColumn
                    {
                        Header = "Organizační jednotka",
                        Binding = new System.Windows.Data.Binding("OrganizacniJednotka.Nazev"),
                        MinWidth = 200
                    };
                    dgRels.Columns.Add(dtcOkruhPusobnostiOrganizacniJednotka);

                    // Scope areas come from the ORS data layer for the OVM in _organVerejneMoci.
                    // The application id is added only when the Aplikace constructor was used;
                    // otherwise null is sent. The false and null arguments are passed through
                    // unchanged.
                    dgRels.ItemsSource =
                        Syvafen.ORS.Data.Seznamy.DejSeznamOkruhuPusobnosti(
                            _organVerejneMoci.IdOVM, 
                            false,
                            null, 
                            _aplikace != null ? _aplikace.IdAplikace : null);
                    break;
            }
        }

        #endregion

        #region Události - okno a widgety
        /// <summary>
        /// Kliknutí na položku ve výpisu v DataGridu frmRelations
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnGridRowDoubleClick(object sender, RoutedEventArgs e)
        {
            // Serves both the row double-click and the pick button. BtnVybratClick calls it with
            // null arguments, which are never read. With no row selected nothing is raised, but
            // the window still closes.
            if (dgRels.SelectedItem != null)
            {
                // Shapes the value per list type: the two AIS lists rebuild an Ais from the
                // underlying DataRow, the typed cases cast the item (an item of another type
                // throws InvalidCastException), and the rest pass the item unchanged.
                switch (_typSeznamu)
                {
                    case enSeznam.AgendoveInformacniSystemy:
                        // The AIS lists are bound to a DataView, so the selected item is a
                        // DataRowView and its Row feeds the Ais constructor.
                        DataRowView drv = (DataRowView)dgRels.SelectedItem;
                        // Raised directly, so a handler has to be attached to UdalostDataVybrana
                        // before a row is picked.
                        UdalostDataVybrana(new Ais(drv.Row));
                        break;
                    case enSeznam.AgendoveInformacniSystemyLogZakonny:
                        DataRowView drv2 = (DataRowView)dgRels.SelectedItem;
                        UdalostDataVybrana(new Ais(drv2.Row));
                        break;
                    case enSeznam.Zamestnanci:
                        UdalostDataVybrana(dgRels.SelectedItem);
                        break;
                    case enSeznam.ZamestnanciLogZakonny:
                        UdalostDataVybrana(dgRels.SelectedItem);
                        break;
                    case enSeznam.ZamestnanciLogProvozni:
                        UdalostDataVybrana(dgRels.SelectedItem);
                        break;
                    case enSeznam.TypUdalostiLogProvozni:
                        UdalostDataVybrana(dgRels.SelectedItem);
                        break;
                    case enSeznam.StatusOdpovediLogProvozni:
                        UdalostDataVybrana(dgRels.SelectedItem);
                        break;
                    case enSeznam.Agendy:
                        UdalostDataVybrana((Agenda)(dgRels.SelectedItem));
                        break;
                    case enSeznam.OkruhyPusobnosti:
                        UdalostDataVybrana((ORS.Business.OkruhPusobnosti)(dgRels.SelectedItem));
                        break;
                    case enSeznam.Aplikace:
                        UdalostDataVybrana((Aplikace)(dgRels.SelectedItem));
                        break;
                    case enSeznam.UzivatelskePristupy:
                        UdalostDataVybrana((Uzivatel)(dgRels.SelectedItem));
                        break;
                    case enSeznam.OrganyVerejneMoci:
                        UdalostDataVybrana(dgRels.SelectedItem);
                        break;
                }
            }
            // Runs after any pick and also when nothing was selected, so pressing the pick button
            // with no selection just closes the window.
            Close();
        }

        private void BtnZavritClick(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void BtnVybratClick(object sender, RoutedEventArgs e)
        {
            // Reuses the double-click path; sender and e are not read there, so the nulls are
            // never dereferenced.
            OnGridRowDoubleClick(null, null);
        }
        #endregion

        #endregion
    }
}
