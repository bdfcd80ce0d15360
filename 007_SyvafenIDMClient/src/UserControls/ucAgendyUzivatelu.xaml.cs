/*
 * Lists the users of the logged-in OVM's agendas in a grid and prints that list. The grid is
 * filled at construction through SeznamAgendUzivatelu, which queries employees, their AIS user
 * records and the AIS themselves, keeping only records valid at the database server's current
 * time. An employee filter, an AIS filter and a date range are set through picker dialogs and
 * reset buttons; null means no filter. The OK handler reads these filters, fetches log rows
 * through LogZakonnyData, and shows them in the same grid only when between one and maxNumberRec
 * rows are found. Printing rebuilds the agenda query and passes it to PrintExt with the report
 * chosen in cboRpt.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using Syvafen.Core.Exceptions;
using System.Data;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucAgendyUzivatelu.xaml
    /// </summary>
    public partial class ucAgendyUzivatelu : UserControl
    {
        private IZamestnanec _prihlasenyZamestnanec;  // kazdy zobrazuje uzivatele svoji agendy
        private OVM _prihlaseneOVM;  // kazdy zobrazuje uzivatele svoji agendy
        /// <summary>
        /// Passed to FindAllLogsInAis as 0 when null, and to the SeznamAgendUzivatelu constructor,
        /// whose body does not read it.
        /// </summary>
        private Zamestnanec _zvolenyZamestnanec;  // pokud zamestnanec neni NULL, pak mohou admini zjistovat log za konkretniho usera
        /// <summary>
        /// Passed to FindAllLogsInAis as 0 when null.
        /// </summary>
        private Ais _zvolenyAis;  // pro konkretni AIS, pokud je NULL pak vsechny AIS daneho OVM
        /// <summary>
        /// Row limit for the log view: above it the grid keeps its old content and printing is
        /// disabled.
        /// </summary>
        private short maxNumberRec = 1000;

        public ucAgendyUzivatelu(IZamestnanec prihlasenyZamestnanec, OVM prihlaseneOvm)
        {
            InitializeComponent();
          

            _prihlasenyZamestnanec = prihlasenyZamestnanec;
            _prihlaseneOVM = prihlaseneOvm;

            // All log filter controls, the OK button and the access counter start collapsed, so
            // only the agenda grid and printing are visible.
            lblLogZakonnyZamestnanec.Visibility = txtZamestnanec.Visibility = btnLogZakonnyZamestnanecVsichni.Visibility = lblLokZakonnyAIS.Visibility = Visibility.Collapsed;
            txtAis.Visibility = btnLogZakonnyAisVsechny.Visibility = btnLogZakonnyOK.Visibility = Visibility.Collapsed;
            lblProvozniLogDatPristupuOd.Visibility = dtpZakonnyLogDatPristupuOd.Visibility = btnDatumOdVymazat.Visibility = Visibility.Collapsed;
            lblProvozniLogDatPristupuDo.Visibility = dtpZakonnyLogDatPristupuDo.Visibility = btnDatumDoVymazat.Visibility = Visibility.Collapsed;
            btnLogZakonnyZrusFiltry.Visibility = lblPocetPristupu.Visibility = Visibility.Collapsed;

            // The grid is filled before the report list; FillReportList selects the first report
            // so printing has a value.
            NaplnitSeznamAgendUzivatelu();
            FillReportList();
        }

        public void NaplnitSeznamAgendUzivatelu()
        {
            // zamestnanec je null protoze chci vsechny uziv danneho OVM

            SeznamAgendUzivatelu saup = new SeznamAgendUzivatelu(_zvolenyZamestnanec, _prihlaseneOVM);
            // Each call replaces the grid source with a fresh list read from the database.
            dgAgendyUzivatelu.ItemsSource = saup.DejSeznamAgendUzivatelu(_prihlaseneOVM.IdOVM); 

        }

        #region Zakonny Log

        private void btnLogZakonnyOK_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            LogZakonnyData logData = new LogZakonnyData();

            int pocetRec = 0;
            // pocetRec is filled through ref and drives the checks below; null filters become 0,
            // and unset date pickers pass null.
            DataTable dtZakonnyLog = logData.FindAllLogsInAis(ref pocetRec, _prihlaseneOVM.IdOVM, _zvolenyAis == null ? 0 : _zvolenyAis.IdAis, _zvolenyZamestnanec == null ? 0 : _zvolenyZamestnanec.IdZamestnanec, dtpZakonnyLogDatPristupuOd.SelectedDate, dtpZakonnyLogDatPristupuDo.SelectedDate);


            // Printing is enabled only for a count from 1 to maxNumberRec, e.g. 0 gives false,
            // 1000 gives true, 1001 gives false.
            btnLogPrint.IsEnabled = pocetRec == 0 || pocetRec > maxNumberRec ? false : true;

            // prilis dlouha sestava
            if (pocetRec > maxNumberRec)
            {
                this.Cursor = Cursors.Arrow;
                // The limit is concatenated before String.Format, so the format string holds no
                // placeholders.
                MessageBox.Show(String.Format("Nelze zobrazit více než " + maxNumberRec.ToString() + " přístupů. Použijte filtr."), "Zobrazení zákonného logu", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // nenalezeny zadne pristupy
            if (pocetRec == 0)
            {
                this.Cursor = Cursors.Arrow;
                MessageBox.Show(String.Format("Nebyly nalezeny žádné přístupy."), "Zobrazení zákonného logu", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // nalezeno nejvyse maxNumberRec pristupu
            dgAgendyUzivatelu.ItemsSource = dtZakonnyLog.DefaultView;
            // Counts the grid items after rebinding, which equals the rows of the table's default
            // view.
            lblPocetPristupu.Content = "Přístupů: " + dgAgendyUzivatelu.Items.Count.ToString();
            this.Cursor = Cursors.Arrow;
        }

        private void btnLogPrint_Click(object sender, RoutedEventArgs e)
        {
            // Server time, not client time, formatted as yyyy-MM-dd HH:mm:ss and compared as a
            // string literal with the validity columns, so only AIS and user records valid right
            // now are printed.
            string datum = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.AgendoveInformacniSystemy).getServerDateTime().ToString("yyyy-MM-dd HH:mm:ss");

            // Aliases datumNarozeni and aisNazev match property names of SeznamAgendUzivatelu;
            // this is the same join and filter as DejSeznamAgendUzivatelu.
            string vyber = "SELECT prijmeni, jmeno, datum_narozeni as datumNarozeni, idm_ais.nazev as aisNazev FROM idm_zamestnanec,idm_uzivatel,idm_ais ";
            vyber += " WHERE idm_uzivatel.id_zamestnanec = idm_zamestnanec.id_zamestnanec AND idm_uzivatel.id_ais = idm_ais.id_ais AND idm_ais.id_ovm= " + _prihlaseneOVM.IdOVM.ToString();
            vyber += " AND (idm_ais.platnost_od <= '" + datum + "') AND (idm_ais.platnost_do >= '" + datum + "')";
            vyber += " AND (idm_uzivatel.platnost_od <= '" + datum + "') AND (idm_uzivatel.platnost_do >= '" + datum + "')";
            vyber += " ORDER BY prijmeni, jmeno, datum_narozeni";
            Syvafen.IDM.Client.Business.PrintExt p = new Syvafen.IDM.Client.Business.PrintExt(frmMain.MainForm, _prihlaseneOVM.NazevOVM);
            // SelectedValue is the report resource name stored as the dictionary Value in
            // FillReportList; "DsAgendy" is the dataset name handed to PrintReport.
            p.PrintReport(cboRpt.SelectedValue.ToString(), "DsAgendy", vyber);
        }

        private void FillReportList()
        {
            // Nazev, Jmeno souboru
            Dictionary<String, String> item = new Dictionary<string, string>();

            // Key is the text shown in the combo box, Value the embedded report resource name.
            item.Add("Sestava setříděná podle příjmení", @"Syvafen.IDM.Client.Reports.AgendyUzivatelu.rdlc");

            cboRpt.ItemsSource = item;
            // SelectedValuePath and DisplayMemberPath bind to the KeyValuePair properties of the
            // dictionary entries.
            cboRpt.SelectedValuePath = "Value";
            cboRpt.DisplayMemberPath = "Key";
            cboRpt.SelectedIndex = 0;
        }

        #endregion

        /// <summary>
        ///  - Vybrani zamestnance pro ktereho zadavatel chce zobrazit pristupy do sve agendy.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        /// Pokud zamestnanec neni NULL, pak mohou admini zjistovat log za konkretniho usera
        private void txtZamestnanec_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // Opens a modal picker; a choice comes back through frmRelVybrano before ShowDialog
            // returns.
            frmRelations frmZam = new frmRelations(frmRelations.enSeznam.ZamestnanciLogZakonny);
            frmZam.UdalostDataVybrana += new RelationDataPickHandler(frmRelVybrano);
            frmZam.ShowDialog();
        }

        /// <summary>
        ///  zamestanance Data picks UI handler
        /// </summary>
        /// <param name="returnObject"></param>
        private void frmRelVybrano(object returnObject)
        {
            // Objects of other types are ignored and the previous choice is kept.
            if (returnObject is Zamestnanec)
            {
                txtZamestnanec.Tag = returnObject;
                _zvolenyZamestnanec = (Zamestnanec)returnObject;
                // Shows the full name plus birth date, e.g. a date of 5 March 1980 appears as
                // 05.03.1980.
                txtZamestnanec.Text = _zvolenyZamestnanec.CeleJmeno + " " + String.Format("{0:dd.MM.yyyy}", _zvolenyZamestnanec.DatumNarozeni);
            }
        }

        private void txtZamestnanec_MouseMove(object sender, MouseEventArgs e)
        {
            ((TextBox)sender).Cursor = Cursors.Hand;
        }

        /// <summary>
        /// Vybrani AIS pro ktereho zadavatel chce zobrazit pristupy do sve agendy.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtAis_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // The OVM is passed so the picker can offer that OVM's AIS.
            frmRelations frm = new frmRelations(frmRelations.enSeznam.AgendoveInformacniSystemyLogZakonny, _prihlaseneOVM);
            frm.UdalostDataVybrana += new RelationDataPickHandler(frmRels_UdalostDataVybrana);
            frm.ShowDialog();
        }

        // UI Click handler
        private void frmRels_UdalostDataVybrana(Object returnObject)
        {
            if (returnObject is Ais)
            {
                txtAis.Tag = returnObject;
                // The box shows the AIS through its ToString.
                txtAis.Text = txtAis.Tag == null ? string.Empty : ((Ais)txtAis.Tag).ToString();
                _zvolenyAis = (Ais)returnObject;
            }
        }

        private void textBox_MouseMove(object sender, MouseEventArgs e)
        {
            ((TextBox)sender).Cursor = Cursors.Hand;
        }



        // Buttons
        private void btnLogZakonnyZamestnanecVsichni_Click(object sender, RoutedEventArgs e)
        {
            // The placeholder text goes with a null field, which the OK handler passes as 0.
            txtZamestnanec.Text = "<Všichni>";
            _zvolenyZamestnanec = null; 
        }

        private void btnLogZakonnyAisVsechny_Click(object sender, RoutedEventArgs e)
        {
            txtAis.Text = "<Všechny>";
            _zvolenyAis = null; 
        }

        private void btnLogZakonnyZrusFiltry_Click(object sender, RoutedEventArgs e)
        {
            // Resets both filters and both dates and disables printing; the grid itself keeps its
            // current content.
            txtZamestnanec.Text = "<Všichni>";
            _zvolenyZamestnanec = null;
            txtAis.Text = "<Všechny>";
            _zvolenyAis = null;
            dtpZakonnyLogDatPristupuOd.Text = null;
            dtpZakonnyLogDatPristupuDo.Text = null;
            btnLogPrint.IsEnabled = false;
        }

        private void btnDatumOdVymazat_Click(object sender, RoutedEventArgs e)
        {
            // Clearing Text leaves SelectedDate null, so the log query gets no lower bound.
            dtpZakonnyLogDatPristupuOd.Text = null;
        }

        private void btnDatumDoVymazat_Click(object sender, RoutedEventArgs e)
        {
            // Clearing Text leaves SelectedDate null, so the log query gets no upper bound.
            dtpZakonnyLogDatPristupuDo.Text = null;
        }

    }

    /// <summary>
    /// Serves both as the grid row type, whose public properties become columns, and as the loader
    /// that builds those rows.
    /// </summary>
    public class SeznamAgendUzivatelu
    {
        private bool _ok;
        private Int32 _majJmeniId;
        private Int32 _cr;   // pocet zaznamu

        public Int32 majJmeniId { get; set; }
        public DateTime? datumNarozeni { get; set; }
        public string prijmeni { get; set; }
        public string jmeno { get; set; }
        public string aisNazev { get; set; }
        public string ovmNazev { get; set; }
        public bool oK { get { return _ok; } }

        public SeznamAgendUzivatelu(IZamestnanec prihlasenyZamestnanec, OVM prihlaseneOvm)
        {
            // Only sets majJmeniId to -1; neither argument is stored.
            majJmeniId = -1;
        }

        public SeznamAgendUzivatelu() { }

        /// <summary>
        /// Runs one query joining employee, user and AIS tables for the given OVM and maps each row
        /// to a new instance, in surname, first name and birth date order.
        /// </summary>
        public List<SeznamAgendUzivatelu> DejSeznamAgendUzivatelu(Int32 idOvm)
        {
            List<SeznamAgendUzivatelu> seznamPouzivatelu = new List<SeznamAgendUzivatelu>();
            try
            {
                DataConnector db = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.AgendoveInformacniSystemy);
                // Validity is checked against the database server's clock.
                string datum = db.getServerDateTime().ToString("yyyy-MM-dd HH:mm:ss");

                OleDbCommand dbCommand = db.GetNewCommand();
                dbCommand.CommandType = System.Data.CommandType.Text;
                dbCommand.CommandText = "SELECT prijmeni, jmeno, datum_narozeni, idm_ais.nazev FROM idm_zamestnanec,idm_uzivatel,idm_ais "; 
                dbCommand.CommandText += " WHERE idm_uzivatel.id_zamestnanec = idm_zamestnanec.id_zamestnanec AND idm_uzivatel.id_ais = idm_ais.id_ais AND idm_ais.id_ovm= " + idOvm.ToString();
                dbCommand.CommandText += " AND (idm_ais.platnost_od <= '" + datum + "') AND (idm_ais.platnost_do >= '" + datum + "')";
                dbCommand.CommandText += " AND (idm_uzivatel.platnost_od <= '" + datum + "') AND (idm_uzivatel.platnost_do >= '" + datum + "')";
                dbCommand.CommandText += " ORDER BY prijmeni, jmeno, datum_narozeni";
                System.Data.DataTable dtObsah = db.GetData(dbCommand); 
                
                // With no rows an empty list is returned, never null.
                if (dtObsah.Rows.Count > 0)
                {
                    foreach (System.Data.DataRow drRadek in dtObsah.Rows)
                    {
                        SeznamAgendUzivatelu ae = new SeznamAgendUzivatelu();
                        ae.prijmeni = Convert.ToString(drRadek["prijmeni"]);
                        ae.jmeno = Convert.ToString(drRadek["jmeno"]);
                        // A missing birth date leaves datumNarozeni null rather than a default
                        // date.
                        if (drRadek["datum_narozeni"] != DBNull.Value)
                        {
                            ae.datumNarozeni = DAKonverze.ToDateTime(drRadek["datum_narozeni"]);
                        }
                        // The column is read as "nazev" because the select list names it
                        // idm_ais.nazev without an alias.
                        ae.aisNazev = Convert.ToString(drRadek["nazev"]);
                        // ovmNazev gets a fixed literal, not the OVM's name.
                        ae.ovmNazev = "nazdar";
                        
                        seznamPouzivatelu.Add(ae);
                    }
                }
                
                return seznamPouzivatelu;
            }
            catch (Exception e)
            {
                // Any failure, from connecting through row conversion, is rethrown as
                // DataException with the original exception kept as inner.
                throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání agend uživatelů aktuálního OVM", e);
            }

        }
    }

}
