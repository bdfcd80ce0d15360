/*
 * A WPF window listing licence records of the licensing scheme that uses the sau_license_record
 * and majitel tables, with one tab per stored record plus a "nový" tab for a new one. The
 * constructor checks that both tables exist in the IDM database, builds a connection string from
 * the IDM SQL configuration and registers it with ConnectionKeeper for MSSQL or Oracle. It stops
 * with a message box at the first step that fails. Fill reads every saved record key, checks each
 * with a LicenceChecker and adds a tab of ucLicencniZaznamObsah content for each record whose
 * state is Valid or None. When a tab's save-file button fires, all tabs are cleared and rebuilt by
 * the same Fill-plus-new-tab sequence.
 */
using System;
using System.Windows;
using System.Windows.Markup;
using System.Windows.Controls;

using Syvafen.Core;
using Syvafen.Core.Event;
using Syvafen.IDM;
using Syvafen.IDM.Client;
using Syvafen.IDM.Data;
using Syvafen.IDM.Client.Business;

using Syvafen.Fenix.SpolecneKlient.Licensing;
using Syvafen.Fenix.SpolecneKlient.LicensingII;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Forms.Integration;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Okno pro evidenci Fenix 1 licencí
    /// </summary>
    public partial class frmFenix1LicencniZaznam : Syvafen.IDM.Client.WindowBase
    {
        private Fenix1LicencniZaznam _license;
        private bool _licenceAplikacePlatna;
        private bool _licenceFunkcePlatna;
        
        private LicenceFeatureList seznam;
        /// <summary>
        /// Replaced for each record in Fill, so after a fill it holds the checker of the last
        /// record loaded.
        /// </summary>
        private Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceChecker licCheckerFenix;
        /// <summary>
        /// Created once in the constructor and passed to every "nový" tab, including tabs rebuilt
        /// after a save.
        /// </summary>
        private Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceRecordPersistor licPerFenix;

        /// <summary>
        /// Konstruktor okna pro evidenci licenčních záznamů.
        /// </summary>
        public frmFenix1LicencniZaznam()
        {
            InitializeComponent();

            // On a failed table check the constructor returns right after the message, so the
            // window opens with no tabs.
            if (TestStrukturyProNoveLicencovani(Syvafen.Core.Data.SQLConfig.enUloziste.IDM) == false)
            {
                MessageBox.Show("Test tabulek pro nové licencování od verze 8.61: v db nebyly nalezny tabulky sau_license_record nebo majitel. Nelze pracovat s licenčními záznamy.", "Test tabulek pro nové licencování", MessageBoxButton.OK, MessageBoxImage.Information);
                return;
            }


            Syvafen.Core.Data.SQLConfig sql = new Syvafen.Core.Data.SQLConfig(Syvafen.Core.Data.SQLConfig.enUloziste.IDM);
            // An empty database name is taken to mean the configuration has no connection details.
            if (sql.Database != "")
            {
                // Reset runs before the IfEmpty setters, so a connection string kept from earlier
                // does not stop the new one from being set.
                Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.Reset();

                string conn = sql.GetConnectStringFile2DB(); 
                // The OLE DB provider is chosen by database type; any other type registers nothing
                // and is left to the JeNastaven check below.
                if (sql.TypDatabaze == Syvafen.Core.Data.enDatabaze.MSSQL)
                {
                    Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.SetConnStringIfEmpty(conn, Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.MSSQL_OLEDB);
                }

                if (sql.TypDatabaze == Syvafen.Core.Data.enDatabaze.Oracle)
                {
                    Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.SetConnStringIfEmpty(conn, Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB);
                }
            }
            else
            {
                MessageBox.Show("V konfiguračním souboru nejsou zadány údaje pro připojení k databázi Helios Fenix. Nelze pracovat s licenčními záznamy." ,"Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Information);
                return;
            }


            if (Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.JeNastaven == false)
            {
                MessageBox.Show("Problém při nastavení připojení k databázi Helios Fenix (ConnectionKeeper). Nelze pracovat s licenčními záznamy.", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Information);
                return;
            }


            licPerFenix = new Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceRecordPersistor();
            Fill(); 

            // The blank "nový" tab is added after Fill, so it comes after all record tabs.
            PridatZalozkuLicence(licPerFenix, null);
        }

        /// <summary>
        /// Testuje existenci tabulek sau_license_record a majitel pro novou licenci od verze 8.61.
        /// </summary>
        private static bool TestStrukturyProNoveLicencovani(Syvafen.Core.Data.SQLConfig.enUloziste agenda)
        {
            bool ret = false;

            Syvafen.Core.Data.SQLConfig sqlConf;
            sqlConf = new Syvafen.Core.Data.SQLConfig(agenda);
            if (sqlConf == null)
            {
                return false;
            }

            var dtc = new Syvafen.Core.Data.DataConnector(sqlConf);

            if (dtc.IsConnected)
            {
                try
                {
                    // Three table names are tried in turn, schema fenix, then dbo, then
                    // unqualified; the first match is enough.
                    if (dtc.Database.TableExists("fenix.sau_license_record"))
                    {
                        ret = true;
                    }
                    else if (dtc.Database.TableExists("dbo.sau_license_record"))
                    {
                        ret = true;
                    }
                    else if (dtc.Database.TableExists("sau_license_record"))
                    {
                        ret = true;
                    }
                    else
                    {
                        Syvafen.Core.TraceLog tl = new Syvafen.Core.TraceLog();
                        tl.TraceAction("", ".", Syvafen.Core.enTraceLineType.System);
                        tl.TraceAction("v db nebyla nalezena tabulka sau_license_record", "Test tabulek pro nové licencování od verze 8.61: ", Syvafen.Core.enTraceLineType.System);
                        System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db nebyla nalezena tabulka sau_license_record.");
                        System.Diagnostics.Trace.Flush();

                        // A missing record table is written to both trace outputs and ends the
                        // test without looking for majitel.
                        return false;
                    }

                    // The result is reset so it depends only on the majitel lookup; for example,
                    // sau_license_record found under dbo but majitel missing gives false.
                    ret = false;
                    if (dtc.Database.TableExists("fenix.majitel"))
                    {
                        ret = true;
                    }
                    else if (dtc.Database.TableExists("dbo.majitel"))
                    {
                        ret = true;
                    }
                    else if (dtc.Database.TableExists("majitel"))
                    {
                        ret = true;
                    }
                    else
                    {
                        Syvafen.Core.TraceLog tl = new Syvafen.Core.TraceLog();
                        tl.TraceAction("v db nebyla nalezena tabulka majitel", "Test tabulek pro nové licencování od verze 8.61: ", Syvafen.Core.enTraceLineType.System);
                        System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db nebyla nalezena tabulka majitel.");
                    }
                }
                catch (Exception ex)
                {
                    // Any exception from the lookups makes the test fail; diacritics are removed
                    // from its message before it goes to the diagnostics trace.
                    ret = false;

                    Syvafen.Core.TraceLog tl = new Syvafen.Core.TraceLog();
                    tl.TraceException(ex, "Test tabulek pro nové licencování od verze 8.61", Syvafen.Core.enTraceLineType.System);
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix: " + Syvafen.IDM.Client.Business.Common.RemoveDiacritism(ex.Message));
                }

                return ret;
            }
            else
            {
                // The caller shows its own message on false, so without a connection the user sees
                // two message boxes.
                MessageBox.Show("Objekt DataConnector není připojen k databázi. Nelze pracovat s licenčními záznamy.", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Information);
                return false;
            }
        }

        private bool FillLicensedAplications(string licenseNo)
        {
            return true;
        }


        private void PridatZalozkuLicence(Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceRecordPersistor licPersistorFen, Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceChecker licCheckerFen)
        {
            TabItem tabItLivStav = new TabItem();

            if (licCheckerFen != null)
            {
                // A tab for a loaded record is titled with the checker's CustomerID, and a tab
                // without a checker is titled "nový".
                tabItLivStav.Header = licCheckerFen.CustomerID;
            }
            else
            {
                tabItLivStav.Header = "nový";
            }

            var ucLicencniZaznamObsah = new ucLicencniZaznamObsah(licPersistorFen, licCheckerFen, false);
            // Subscribing here makes a save-file click in any tab rebuild all tabs through
            // VyvolatObnovuZalozek.
            ucLicencniZaznamObsah.BtnSouborUlozitClick += new EventHandler(VyvolatObnovuZalozek);
            tabItLivStav.Content = ucLicencniZaznamObsah;

            this.tcLicencniZaznamy.Items.Add(tabItLivStav);
        }

        private void VyvolatObnovuZalozek(object sender, EventArgs e)
        {
            // Only events raised by ucLicencniZaznamObsah start a rebuild.
            if (sender is Syvafen.IDM.Client.UserControls.ucLicencniZaznamObsah)
            {
                ObnovitZalozky();
            }
        }

        private void ObnovitZalozky()
        {
            // The rebuild runs only when tabs exist; it clears them, then repeats the
            // constructor's order: record tabs from Fill, then the "nový" tab.
            if (this.tcLicencniZaznamy.Items.Count > 0)
            {
                this.tcLicencniZaznamy.Items.Clear();

                Fill();
                PridatZalozkuLicence(licPerFenix, null);
            }
        }

        private bool FillLicensedFunctions(string licenseNo)
        {
            return true;
        }

        /// <summary>
        /// Uloží záznam
        /// </summary>
        public override void Save()
        {
        }

        /// <summary>
        /// Naplní data aktuálního záznamu
        /// </summary>
        public override void Fill()
        {
            // With no connection string only this message appears and no record tabs are added;
            // the caller still adds the "nový" tab afterwards.
            if (Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString == "")
            {
                MessageBox.Show("Není nastaveno připojení k db Fenix (ConnectionKeeper)." + Environment.NewLine + Environment.NewLine +
                                "Licencované aplikace a placené funkce nelze zobrazit.", "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Information);
                  return;
            }

            // Načtení licenčních záznamů
            LicenceRecordPersistor licPer = new LicenceRecordPersistor();

            // A null or empty key list leaves the window with no record tabs.
            string[] licRecord = licPer.GetSavedLicenceRecordKeyNames();
            if (licRecord == null || licRecord.Length == 0)
            {
                return;
            }

            foreach (string codeKey in licRecord)
            {
                // One persistor serves every record: LoadRecord switches which record it holds,
                // and that same instance is passed to each tab, so after the loop it holds the
                // last record loaded.
                licPer.LoadRecord(codeKey);

                // Each record gets a new checker, so every tab keeps its own checker even though
                // the field is overwritten.
                licCheckerFenix = new LicenceChecker();
                licCheckerFenix.LoadFromDBFull(codeKey);

                // A state other than Valid or None shows the checker's error text and adds no tab;
                // a record in state None still gets a tab.
                if (licCheckerFenix.State != LicenceChecker.eLicenceRecordState.Valid && licCheckerFenix.State != LicenceChecker.eLicenceRecordState.None)
                {
                    MessageBox.Show("Problém při načítání uloženého licenčního záznamu nebo je uložený záznam prázdný. Licencované aplikace a placené funkce nelze zobrazit."  + Environment.NewLine + Environment.NewLine +
                                    "Chyba: " + licCheckerFenix.GetStateErrorMessage(), "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Information);
                }
                else
                {
                    PridatZalozkuLicence(licPer, licCheckerFenix);
                }
            }
        }


        public void Fill_PUVODNI()
        {
        }

        /// <summary>
        /// ReFillne data
        /// </summary>
        public override void Refresh()
        {
            Fill();
        }

        /// <summary>
        /// Prázdný záznam (ten, co se nikdy neuloží)
        /// </summary>
        public override void NewRecord()
        {
            //empty
        }

        private void txtLicence_TextChanged(object sender, TextChangedEventArgs e)
        {
            // Typing only clears the flag; no check runs here.
            _licenceAplikacePlatna = false;
        }

        private void txtLicenceFce_TextChanged(object sender, TextChangedEventArgs e)
        {
            _licenceFunkcePlatna = false;
        }

        private void tabFce_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
        }

        private void tabAplikace_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
        }
    }
}
