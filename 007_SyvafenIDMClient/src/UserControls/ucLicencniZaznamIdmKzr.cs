/*
 * Shows a tab control with one tab per licence record stored in the IDM/KZR database, plus an
 * empty "nový" tab for loading a new record. The constructor first checks that the licence tables
 * exist, then configures the shared ConnectionKeeper from the IDM configuration. If any of these
 * steps fails, it shows a message and stops, leaving the control without tabs. Each tab's content
 * control raises an event after a save or delete, and that event makes this control clear and
 * rebuild all tabs from the database.
 */
using System;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using Syvafen.Core.Data;
using Syvafen.IDM.Client.Business;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.LicensingII;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucLicencniZaznamIdmKzr.xaml
    /// </summary>
    public partial class ucLicencniZaznamIdmKzr : System.Windows.Controls.UserControl, IUserControl
    {
        /// <summary>
        /// Fill reassigns this for every stored key, so afterwards it holds the checker of the last
        /// key read; each tab keeps the instance that was current when the tab was built.
        /// </summary>
        private LicenceChecker licCheckerFenix;
        /// <summary>
        /// Created only after every constructor check passes; it is the persistor given to the
        /// trailing "nový" tab, both at start and on each rebuild.
        /// </summary>
        private LicenceRecordPersistor licPerFenix;
        /// <summary>
        /// Computed once in the constructor and passed to every tab, including tabs rebuilt later,
        /// so owners added afterwards are not noticed until the control is recreated.
        /// </summary>
        private bool tabulkaMajitelNaplnena;

        public ucLicencniZaznamIdmKzr()
            : base()
        {
            InitializeComponent();

            // The table test runs before any connection setup; on failure the constructor returns
            // and the control never gets a tab.
            if (!TestStrukturyProNoveLicencovani(agenda: SQLConfig.enUloziste.kIDM))
            {
                MessageBox.Show("Test tabulek pro nové licencování od verze 8.61: v db IDM/KZR nebyly nalezny tabulky sau_license_record, sau_uziv_nast nebo majitel. Nelze pracovat s licenčními záznamy.", "Test tabulek pro nové licencování", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            SQLConfig config = new SQLConfig(SQLConfig.enUloziste.kIDM);
            if (config.Database != "")
            {
                // The keeper is reset before a string is set only when empty, so the IDM/KZR
                // string from this configuration takes effect rather than one kept from earlier.
                ConnectionKeeper.Reset();
                string sqlFen2Db = config.GetConnectStringFile2DB();
                // Only MSSQL sets a string; for any other database type nothing is
                // set, and the JeNastaven check below stops setup.
                if (config.TypDatabaze == enDatabaze.MSSQL)
                {
                    ConnectionKeeper.SetConnStringIfEmpty(sqlFen2Db, Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.MSSQL_OLEDB);
                }
            }
            else
            {
                MessageBox.Show("V konfiguračním souboru nejsou zadány údaje pro připojení k databázi IDM/KZR . Nelze pracovat s licenčními záznamy.", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }
            // This catches both a non-MSSQL database (nothing was set above) and a failed set.
            if (!ConnectionKeeper.JeNastaven)
            {
                MessageBox.Show("Problém při nastavení připojení k databázi IDM/KZR (ConnectionKeeper). Nelze pracovat s licenčními záznamy.", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // The owner count is taken once here; tabs use it to refuse saving when the majitel
            // table has no rows.
            tabulkaMajitelNaplnena = TabulkaMajitelProLicencovaniJeNaplnena();

            licPerFenix = new LicenceRecordPersistor();
            // Stored records are added first and the empty tab last, so "nový" is always the
            // rightmost tab; ObnovitZalozky repeats the same order.
            Fill();
            PridatZalozkuLicence(licPerFenix, null);
        }

        /// <summary>
        /// test jestli je tabulka s majiteli pro licencování naplněna
        /// </summary>
        private bool TabulkaMajitelProLicencovaniJeNaplnena()
        {
            // The count of majitel rows decides the result: any non-zero count means filled. A
            // null scalar also compares unequal to zero, so it counts as filled too.
            bool jeNaplnena = false;
            DataConnector dataConn = DataConnector.GetInstance(SQLConfig.enUloziste.kIDM);
            System.Data.OleDb.OleDbCommand command = dataConn.GetNewCommand();
            command.CommandText = "select count(*) from majitel";
            int? cnt = dataConn.GetScalar(command);
            if (cnt != 0)
            {
                jeNaplnena = true;
            }
            return jeNaplnena;
        }

        /// <summary>
        /// testuje připojení k databázi pro nové licencování
        /// </summary>
        private static bool TestStrukturyProNoveLicencovani(SQLConfig.enUloziste agenda)
        {
            // Each of sau_license_record, sau_uziv_nast and majitel is looked up as fenix.name,
            // then dbo.name, then unqualified. The result is true only when sau_license_record and
            // majitel are found; a missing sau_uziv_nast is only traced, and the flag is reset
            // right after. A failed connection or any exception gives false.
            bool jeStruktura = false;

            SQLConfig config = new SQLConfig(agenda);
            if (config == null)
            {
                return false;
            }

            DataConnector dataConn = new DataConnector(config);
            if (dataConn.IsConnected == false)
            {
                MessageBox.Show("Objekt DataConnector není připojen k databázi. Nelze pracovat s licenčními záznamy.", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return false;
            }
            try
            {
                if (dataConn.Database.TableExists("fenix.sau_license_record"))
                {
                    jeStruktura = true;
                }
                else
                {
                    if (dataConn.Database.TableExists("dbo.sau_license_record"))
                    {
                        jeStruktura = true;
                    }
                    else
                    {
                        if (dataConn.Database.TableExists("sau_license_record"))
                        {
                            jeStruktura = true;
                        }
                    }
                }

                // A missing sau_license_record ends the test at once, so the remaining tables are
                // not checked.
                if (jeStruktura == false)
                {
                    var trazer = new Syvafen.Core.TraceLog();
                    trazer.TraceAction("", ".", Syvafen.Core.enTraceLineType.kInfo);
                    trazer.TraceAction("v db IDM/KZR nebyla nalezena tabulka sau_license_record", "Test tabulek pro nové licencování od verze 8.61: ", Syvafen.Core.enTraceLineType.kInfo);
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db IDM/KZR nebyla nalezena tabulka sau_license_record.");
                    System.Diagnostics.Trace.Flush();
                    return false;
                }

                // Resetting the flag means the value returned at the end reflects only the majitel
                // lookup.
                jeStruktura = false;
                if (dataConn.Database.TableExists("fenix.sau_uziv_nast"))
                {
                    jeStruktura = true;
                }
                else
                {
                    if (dataConn.Database.TableExists("dbo.sau_uziv_nast"))
                    {
                        jeStruktura = true;
                    }
                    else
                    {
                        if (dataConn.Database.TableExists("sau_uziv_nast"))
                        {
                            jeStruktura = true;
                        }
                    }
                }

                // This only writes to the trace; the flag is reset again before majitel is
                // checked, so this does not affect the result.
                if (jeStruktura == false)
                {
                    var tracer = new Syvafen.Core.TraceLog();
                    tracer.TraceAction("v db nebyla nalezena tabulka sau_uziv_nast", "Test tabulek pro nové licencování od verze 8.61: ", Syvafen.Core.enTraceLineType.kInfo);
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db nebyla nalezena tabulka sau_uziv_nast.");
                }

                jeStruktura = false;
                if (dataConn.Database.TableExists("fenix.majitel"))
                {
                    jeStruktura = true;
                }
                else
                {
                    if (dataConn.Database.TableExists("dbo.majitel"))
                    {
                        jeStruktura = true;
                    }
                    else
                    {
                        if (dataConn.Database.TableExists("majitel"))
                        {
                            jeStruktura = true;
                        }
                    }
                }

                if (jeStruktura == false)
                {
                    var trazer = new Syvafen.Core.TraceLog();
                    trazer.TraceAction("v db nebyla nalezena tabulka majitel", "Test tabulek pro nové licencování od verze 8.61: ", Syvafen.Core.enTraceLineType.kInfo);
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db nebyla nalezena tabulka majitel.");
                }
            }
            catch (Exception exc)
            {
                // Any exception from the lookups is traced, with diacritics removed from the
                // message for the system trace, and is reported as a failed test.
                jeStruktura = false;
                var tracer = new Syvafen.Core.TraceLog();
                tracer.TraceException(exc, "Test tabulek pro nové licencování od verze 8.61", Syvafen.Core.enTraceLineType.kInfo);
                System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix: " + Business.Common.RemoveDiacritism(exc.Message));
            }

            return jeStruktura;
        }

        /// <summary>
        /// Přidání nové záložky Licence
        /// </summary>
        private void PridatZalozkuLicence(LicenceRecordPersistor licPersistorFen, LicenceChecker licCheckerFen)
        {
            // Stored records are titled with the checker's CustomerID; a null checker marks the
            // empty tab for loading a new record.
            TabItem newTaBitem = new TabItem();
            newTaBitem.Header = licCheckerFen != null ? licCheckerFen.CustomerID : "nový";

            ucLicencniZaznamObsah zalozkaObsah = new ucLicencniZaznamObsah(licPersistorFen, licCheckerFen, tabulkaMajitelNaplnena);
            // Saving or deleting in the tab raises this event, which clears and rebuilds every tab
            // so each one reflects the database.
            zalozkaObsah.BtnSouborUlozitClick += new EventHandler(VyvolatObnovuZalozek);

            newTaBitem.Content = zalozkaObsah;

            this.tcLicencniZaznamy.Items.Add(newTaBitem);
        }

        private void VyvolatObnovuZalozek(object sender, EventArgs e)
        {
            // The content control passes itself as sender, so only its saves and deletes trigger a
            // rebuild.
            if (sender is ucLicencniZaznamObsah)
            {
                ObnovitZalozky();
            }
        }

        private void ObnovitZalozky()
        {
            // A rebuild happens only when tabs exist. Clearing is followed by a full Fill from the
            // database and then a fresh empty tab.
            if (tcLicencniZaznamy.Items.Count > 0)
            {
                tcLicencniZaznamy.Items.Clear();
                Fill();

                //vyzividleni prázdné lic
                PridatZalozkuLicence(licPerFenix, null);
            }
        }

        public void Fill()
        {
            // When no connection string is set, no record tabs are added; in the constructor the
            // empty tab is still appended after this return.
            if (ConnectionKeeper.ConnString == "")
            {
                MessageBox.Show("Není nastaveno připojení k db Fenix (ConnectionKeeper)." + System.Environment.NewLine + System.Environment.NewLine + "Licencované aplikace a placené funkce nelze zobrazit.", "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }
            // One persistor serves every record tab created in this call; LoadRecord loads each
            // key into it just before that key's tab is built.
            LicenceRecordPersistor licPersistorFen = new LicenceRecordPersistor();
            string[] kliceZaznamu = licPersistorFen.GetSavedLicenceRecordKeyNames();
            if (kliceZaznamu == null)
            {
                return;
            }
            if (kliceZaznamu.Length == 0)
            {
                return;
            }

            foreach (string klicZaznamu in kliceZaznamu)
            {
                licPersistorFen.LoadRecord(klicZaznamu);

                licCheckerFenix = new LicenceChecker();
                licCheckerFenix.LoadFromDBFull(klicZaznamu);
                // Only the valid and empty states get a tab. Any other state shows the checker's
                // error and skips that key, and the loop goes on. For example, with three keys
                // where the second fails to load, the user sees one message and two record tabs.
                if (licCheckerFenix.State != LicenceChecker.eLicenceRecordState.kLicenceValid && licCheckerFenix.State != LicenceChecker.eLicenceRecordState.kLicenceEmpty)
                {
                    MessageBox.Show("Problém při načítání uloženého licenčního záznamu nebo je uložený záznam prázdný. Licencované aplikace a placené funkce nelze zobrazit." + System.Environment.NewLine + System.Environment.NewLine + "Chyba: " + licCheckerFenix.GetStateErrorMessage(), "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                }
                else
                {
                    PridatZalozkuLicence(licPersistorFen, licCheckerFenix);
                }
            }

        }
        public void OverrideTextsInFormByResources()
        {
        }
    }
}
