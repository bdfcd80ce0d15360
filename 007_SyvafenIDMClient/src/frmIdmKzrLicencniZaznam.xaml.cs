/*
 * Shows licence records stored in the IDM/KZR database, one tab per loadable record plus a "nový"
 * tab for a new one. The constructor checks that the licence table exists, sets ConnectionKeeper
 * from the config file, then calls Fill and adds the empty tab. If any step fails, it shows a
 * message and returns, leaving the window without tabs. Fill asks LicenceRecordPersistor for the
 * saved key names, loads each into a LicenceChecker and adds a tab when the state allows it. When
 * a tab's save button fires, all tabs are rebuilt in the same order. Save and NewRecord do
 * nothing.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.LicensingII;
using System.Diagnostics;
using Syvafen.IDM.Client;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Client.Business;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmIdmKzrLicencniZaznam.xaml
    /// </summary>
    public partial class frmIdmKzrLicencniZaznam : WindowBase
    {
        /// <summary>
        /// Holds the checker of the last record loaded by Fill. Each tab keeps a reference to its
        /// own instance.
        /// </summary>
        LicenceChecker licCheckerFenix;
        /// <summary>
        /// Used for the "nový" tab. It is set only after every constructor check passes, and
        /// ObnovitZalozky reuses it.
        /// </summary>
        LicenceRecordPersistor licPerFenix;

        /// <summary>
        /// Konstruktor
        /// </summary>
        public frmIdmKzrLicencniZaznam()
        {
            InitializeComponent();

            // Uses its own DataConnector from the config, before ConnectionKeeper is set up.
            if (!TestStrukturyProNoveLicencovani(SQLConfig.enUloziste.znalosti))
            {
                MessageBox.Show("Test tabulek pro nové licencování od verze 8.61: v db IDM/KZR nebyly nalezny tabulky sau_license_record nebo majitel. Nelze pracovat s licenčními záznamy.", "Test tabulek pro nové licencování", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            //načtení konfigu
            SQLConfig sqlFenix = new SQLConfig(SQLConfig.enUloziste.znalosti);

            //pokud je provedeno spojení z konfiguračního souboru
            if (sqlFenix.Database != "")
            {
                //reset, kvuli správnému nastavení celého connection stringu
                ConnectionKeeper.Reset();

                //doplneni connectionstringu z konfigu
                string connStringFenix = sqlFenix.GetConnectStringFile2DB();

                //nastavení connectionkeeperu 
                if (sqlFenix.TypDatabaze == enDatabaze.MSSQL)
                    ConnectionKeeper.SetConnStringIfEmpty(connStringFenix, Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.MSSQL_OLEDB);

                // Only MSSQL and Oracle get a connection string. Any other TypDatabaze leaves
                // ConnectionKeeper unset, which the JeNastaven check below reports.
                if (sqlFenix.TypDatabaze == enDatabaze.Oracle)
                    ConnectionKeeper.SetConnStringIfEmpty(connStringFenix, Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB);
            }
            else
            {
                //pokud není konfig ok
                MessageBox.Show(
                    "V konfiguračním souboru nejsou zadány údaje pro připojení k databázi IDM/KZR . Nelze pracovat s licenčními záznamy.", 
                        "Test připojení k db serveru", 
                            MessageBoxButton.OK, MessageBoxImage.Asterisk);
                // Returning here leaves licPerFenix null and the tab control empty.
                return;
            }

            //ošetření, kdyby nešlo připojení do db
            if (!ConnectionKeeper.JeNastaven)
            {
                MessageBox.Show(
                    "Problém při nastavení připojení k databázi IDM/KZR (ConnectionKeeper). Nelze pracovat s licenčními záznamy.",
                        "Test připojení k db serveru", 
                            MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // Created only after all connection checks have passed.
            licPerFenix = new LicenceRecordPersistor();

            // Record tabs are added first, and the "nový" tab is always last.
            this.Fill();
            this.PridatZalozkuLicence(licPerFenix, null);
        }

        //nové licencování od verze 8.61 - jsou požadovány tabulky sau_license_record
        private static bool TestStrukturyProNoveLicencovani(SQLConfig.enUloziste agenda)
        {
            bool rr = false;
            SQLConfig fenSqli = new SQLConfig(agenda);
            if (fenSqli == null)
            {
                return false;
            }
            // If the connector is not connected, the method skips the checks, shows a message and
            // returns false.
            DataConnector dc = new DataConnector(fenSqli);
            if (dc.IsConnected)
            {
                try
                {
                    // Accepts the table under the fenix schema, the dbo schema or with no schema;
                    // the first name found is enough.
                    if (dc.Database.TableExists("fenix.sau_license_record"))
                    {
                        rr = true;
                    }
                    else if (dc.Database.TableExists("dbo.sau_license_record"))
                    {
                        rr = true;
                    }
                    else if (dc.Database.TableExists("sau_license_record"))
                    {
                        rr = true;
                    }
                    // Without sau_license_record the check fails and the constructor stops. The
                    // failure goes to both TraceLog and System.Diagnostics.Trace.
                    if (rr == false)
                    {
                        TraceLog log = new TraceLog();
                        // Writes an empty entry to set the following failure line apart in the
                        // log.
                        log.TraceAction("", ".", enTraceLineType.Info);
                        log.TraceAction("v db IDM/KZR nebyla nalezena tabulka sau_license_record", "Test tabulek pro nové licencování od verze 8.61: ", enTraceLineType.Info);
                        Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db IDM/KZR nebyla nalezena tabulka sau_license_record.");
                        Trace.Flush();
                        return rr;
                    }
                    if (dc.Database.TableExists("fenix.majitel"))
                    {
                        rr = true;
                    }
                    else if (dc.Database.TableExists("dbo.majitel"))
                    {
                        rr = true;
                    }
                    else if (dc.Database.TableExists("majitel"))
                    {
                        rr = true;
                    }
                    if (rr == false)
                    {
                        new TraceLog().TraceAction("v db nebyla nalezena tabulka majitel", "Test tabulek pro nové licencování od verze 8.61: ", enTraceLineType.Info);
                        Trace.TraceInformation(DateTime.Now.ToString() + ": Test tabulek pro nové licencování od verze 8.61: v db nebyla nalezena tabulka majitel.");
                        return true;
                    }
                    return rr;
                }
                catch (Exception ex)
                {
                    // Any error while checking counts as a failed test. The Trace message has
                    // diacritics removed from the exception text.
                    rr = false;
                    new TraceLog().TraceException(ex, "Test tabulek pro nové licencování od verze 8.61", enTraceLineType.Info);
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix: " + Syvafen.IDM.Client.Business.Common.RemoveDiacritism(ex.Message));
                }
                return rr;
            }
            MessageBox.Show("Objekt DataConnector není připojen k databázi. Nelze pracovat s licenčními záznamy.", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Asterisk);
            return false;
        }

        private bool FillLicensedAplications(string licenseNo)
        {
            return true;
        }

        /// <summary>
        /// pridani zalozky s licencnim zaznamem
        /// </summary>
        /// <param name="licCheckerFen"></param>
        private void PridatZalozkuLicence(LicenceRecordPersistor licPersistorFen, LicenceChecker licCheckerFen)
        {
            TabItem tab = new TabItem();
            // A tab built without a checker is the new-record tab, so it is headed "nový" instead
            // of with a customer ID.
            tab.Header = (licCheckerFen != null) ? licCheckerFen.CustomerID : "nový";

            //přidání prvků do záložek
            ucLicencniZaznamObsah newTab = new ucLicencniZaznamObsah(licPersistorFen, licCheckerFen, false);
            // Saving a licence file from any tab raises this event, which rebuilds every tab.
            newTab.BtnSouborUlozitClick += new EventHandler(this.VyvolatObnovuZalozek);

            tab.Content = newTab;
            tcLicencniZaznamy.Items.Add(tab);
        }

        #region aktualizace a obnova zalozek

        /// <summary>
        /// metoda pro obnovení dat v záložkách, pokuď podřízený user control pro práci nečítacím zámkem (R),
        /// na závěr používání vyvolá událost pro aktualiaci prvků
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void VyvolatObnovuZalozek(object sender, EventArgs e)
        {
            // Only events raised by a licence tab control trigger the rebuild.
            if (sender is ucLicencniZaznamObsah)
            {
                this.ObnovitZalozky();
            }
        }

        /// <summary>
        /// metoda pro obnovu zalozek
        /// </summary>
        private void ObnovitZalozky()
        {
            // If the constructor stopped early there are no tabs, so nothing is rebuilt.
            if (tcLicencniZaznamy.Items.Count > 0)
            {
                // Removes every tab, including "nový". Fill and the new-record tab then restore
                // the constructor's order.
                tcLicencniZaznamy.Items.Clear();

                this.Fill();
                this.PridatZalozkuLicence(licPerFenix, null);
            }
        }

        #endregion



        private bool FillLicensedFunctions(string licenseNo)
        {
            return true;
        }

        /// <summary>
        /// ulozeni zaznamu
        /// </summary>
        public override void Save()
        {
            //nelze ukládat zaznam, lze ukládat pouze soubor s lic. zaznamem
        }

        /// <summary>
        /// nacteni licencnich zaznamu
        /// </summary>
        public override void Fill()
        {
            //pokud je nastaveno připojení
            if (ConnectionKeeper.ConnString == "")
            {
                // With no connection string the user is told, and no record tabs are added.
                MessageBox.Show(
                    "Není nastaveno připojení k db Fenix (ConnectionKeeper)." + 
                        Environment.NewLine + Environment.NewLine + 
                            "Licencované aplikace a placené funkce nelze zobrazit.", 
                                "Licenční záznam", 
                                    MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // One persistor is shared by every tab this call creates, and LoadRecord reloads it on
            // each pass. After the loop it holds the last record.
            LicenceRecordPersistor persistor = new LicenceRecordPersistor();

            string[] savedLicRecords = persistor.GetSavedLicenceRecordKeyNames();

            // A null or empty key list adds no record tabs.
            if (savedLicRecords == null || savedLicRecords.Length == 0)
                return;

            foreach (string rec in savedLicRecords)
            {
                persistor.LoadRecord(rec);  // podle jména klíče načte záznam do persistoru a vrátí true.  Pokud záznam neexistuje vrátí false

                //předáváme do checkeru jméno uloženého licenčního záznamu
                licCheckerFenix = new LicenceChecker();
                // The checker loads the record from the database by the same key name, separately
                // from the persistor.
                licCheckerFenix.LoadFromDBFull(rec);

                // A tab is added only for a Valid or NotLoaded state. Any other state shows
                // GetStateErrorMessage and skips that record.
                if (licCheckerFenix.State != LicenceChecker.eLicenceRecordState.Valid &&
                    licCheckerFenix.State != LicenceChecker.eLicenceRecordState.NotLoaded)
                {
                    MessageBox.Show(
                        "Problém při načítání uloženého licenčního záznamu nebo je uložený záznam prázdný. Licencované aplikace a placené funkce nelze zobrazit." + 
                            Environment.NewLine + Environment.NewLine + 
                                "Chyba: " + 
                                    licCheckerFenix.GetStateErrorMessage(), 
                                        "Licenční záznam", 
                                            MessageBoxButton.OK, MessageBoxImage.Asterisk);
                }
                else
                {
                    this.PridatZalozkuLicence(persistor, licCheckerFenix);
                }
            }
        }

        /// <summary>
        /// metoda pro Ctrl + R, obnoveni záznamů
        /// </summary>
        public override void Refresh()
        {
            // Unlike ObnovitZalozky, this does not clear the tab control first, so the loaded
            // record tabs are added next to the existing tabs.
            this.Fill();
        }

        /// <summary>
        /// novy zaznam
        /// </summary>
        public override void NewRecord()
        {
        }

        private void txtLicence_TextChanged(object sender, TextChangedEventArgs e)
        {

        }

        private void txtLicenceFce_TextChanged(object sender, TextChangedEventArgs e)
        {

        }

        private void tabFce_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {

        }

        private void tabAplikace_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {

        }
    }
}
