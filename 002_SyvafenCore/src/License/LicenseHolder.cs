using System;
using System.Data;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.Licensing;
using Syvafen.Fenix.SpolecneKlient.LicensingII;
using static Syvafen.Fenix.SpolecneKlient.SpojeniDb;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;

namespace Syvafen.Core.License
{
    /// <summary>
    /// Static helper for the licence state; all members share one process-wide state.
    /// </summary>
    public class LicenseHolder
    {
        /// <summary>
        /// Created when the class is first used, so configuration is read at that point.
        /// </summary>
        private static TraceLog traceLog = new TraceLog();
        private static Syvafen.Fenix.SpolecneKlient.Licensing.License _license;

        /// <summary>
        /// Gets license key from database.
        /// </summary>
        public static string LicenseKey { get; private set; }

        /// <summary>
        /// Gets key name.
        /// </summary>
        public static string KeyName { get; private set; }


        /// <summary>
        /// Nastaví připojení k databázi IDM.
        /// </summary>
        public static void RefreshLicenseKey()
        {
            // nastaveni vazby na IDM databazi na zaklade parametru v appconfigu

            SQLConfig sqlCfg = new SQLConfig(SQLConfig.enUloziste.IDM);
            // An empty database name stops the setup and only logs an error; the connection stays
            // reset or unset.
            if (sqlCfg.Database != "")
            {
                // Resetting first lets SetConnStringIfEmpty take the new string instead of keeping
                // an old one.
                ConnectionKeeper.Reset();
                string connectString = sqlCfg.GetConnectStringFile2DB();
                // Only MSSQL and Oracle are handled; with any other type the connection stays
                // unset and the check below logs it.
                if (sqlCfg.TypDatabaze == enDatabaze.MSSQL)
                {
                    ConnectionKeeper.SetConnStringIfEmpty(connectString, ESupportedProviders.MSSQL_OLEDB);
                }
                if (sqlCfg.TypDatabaze == enDatabaze.Oracle)
                {
                    ConnectionKeeper.SetConnStringIfEmpty(connectString, ESupportedProviders.Oracle_MS_OLEDB);
                }
            }
            else
            {
                TraceLog trLog = new TraceLog();
                trLog.TraceAction("V konfiguračním souboru nejsou zadány údaje pro připojení k databázi IDM/KZR (m. RefreshLicenseKey)", "", enTraceLineType.Error);
                return;
            }
            if (!ConnectionKeeper.JeNastaven)
            {
                traceLog.TraceAction("Problém při nastavení připojení k databázi IDM/KZR - ConnectionKeeper není nastaven (m. RefreshLicenseKey)", "", enTraceLineType.Error);
                return;
            }
        }

        /// <summary>
        /// Kontroluje licensovanou featuru.
        /// </summary>
        public static bool IsFeatureLicensed(LicensedFeature licensedFeature)
        {
            bool retValue = false;

            // Without a connection only the Basic feature is allowed.
            if (!ConnectionKeeper.JeNastaven)
            {
                traceLog.TraceAction("Problém při nastavení připojení k databázi IDM/KZR - ConnectionKeeper není nastaven (m. IsFeatureLicensed):", "", enTraceLineType.Error);

                // povolit "basic license"
                if (licensedFeature == LicensedFeature.Basic)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }

            LicenceChecker licenceChecker = new LicenceChecker();
            // Any load failure is handled below by the same Basic-only fallback.
            licenceChecker.LoadFromDBFull("");

            if (licenceChecker.State != LicenceChecker.eLicenceRecordState.CorrectlyLoaded)
            {
                TraceLog trLog = new TraceLog();
                trLog.TraceAction("Problém při načítání souboru licenčního záznamu (m. IsFeatureLicensed):", licenceChecker.GetStateErrorMessage(), enTraceLineType.Error);

                // povolit "basic license"
                if (licensedFeature == LicensedFeature.Basic)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }

            string ICOLicence = licenceChecker.ICO;
            bool ICOLicenceOK = false;

            // preved text ICO na cislo pro neaktivni licence s textem "NEAKTIVNI"
            int intICOLicence = 0;
            // A non-numeric company number, for example an inactive marker, parses to 0 and fails
            // the owner check.
            Int32.TryParse(ICOLicence, out intICOLicence);	// pokud je "NEAKTIVNI", tak se prevede na 0


            // pokud je licence neaktivni, nezjistuj OVM
            if (intICOLicence == 0)
            {
                ICOLicenceOK = false;
            }
            else
            {
                OvmData ovmData = new OvmData();
                DataTable dataTableOVM = ovmData.FindActiveOvm();


                //pokud tabulka neobsahuje zaznam s OVM
                if (dataTableOVM != null && dataTableOVM.Rows.Count == 0)
                {
                    ICOLicenceOK = true;
                }


                //pokud tabulka obsahuje 1 zaznam s OVM 
                if (dataTableOVM != null && dataTableOVM.Rows.Count == 1)
                {
                    foreach (DataRowView DRV in dataTableOVM.DefaultView)
                    {
                        DataRow drOVM = DRV.Row;
                        OVM ovm = new OVM(drOVM);

                        // This one special code and name pair is accepted outright when it is the
                        // only record.
                        if (ovm.KodOVM == "111" && ovm.NazevOVM == "xxxx")
                        {
                            ICOLicenceOK = true;
                            break;
                        }

                        // pokud ma ovm povoleno vyuziti agendy 111, muze to mit napsane v cislech, ale muzou to mit i ve znacich
                        // tudiz se dela kontrola na cislo 111 zvlast a na alfanumericke hodnoty zvlast

                        // hodnotu ovm.KodOVM prevedu na cislo pro porovnani s cislem v licenci
                        if (ovm.KodOVM != "111")
                        {
                            int iOVM = 0;
                            Int32.TryParse(ovm.KodOVM, out iOVM);	// pokud je "NEAKTIVNI", tak se prevede na 0

                            if (iOVM == intICOLicence)
                            {
                                ICOLicenceOK = true;
                                break;
                                // nema smysl se pokouset najit dalsi OVM vlastniky, uz jeden mame
                            }
                        }
                    }
                }


                //pokud tabulka obsahuje vice jak jeden zaznam s OVM 
                if (dataTableOVM != null && dataTableOVM.Rows.Count > 1)
                {
                    foreach (DataRowView DRV in dataTableOVM.DefaultView)
                    {
                        DataRow drOVM = DRV.Row;
                        OVM ovm = new OVM(drOVM);

                        // hodnotu ovm.KodOVM prevedu na cislo pro porovnani s cislem v licenci
                        int iOVM = 0;
                        // Non-numeric codes parse to 0, which never matches because a 0 company
                        // number skipped this block.
                        Int32.TryParse(ovm.KodOVM, out iOVM);	// pokud je "NEAKTIVNI", tak se prevede na 0

                        if (iOVM == intICOLicence)
                        {
                            ICOLicenceOK = true;
                            break;
                            // nema smysl se pokouset najit dalsi OVM vlastniky, uz jeden mame
                        }
                    }
                }
            }	// if (intICOLicence == 0)


            // Basic is always granted once the licence record loads; other features depend on the
            // licence record.
            switch (licensedFeature)
            {
                case LicensedFeature.Basic:
                    retValue = true;
                    break;
                case LicensedFeature.KZR:
                    retValue = licenceChecker.IsFeatureLicensed("KZR");
                    break;
                case LicensedFeature.IDM:
                    retValue = licenceChecker.IsFeatureLicensed("IDM");
                    break;
            }

            // v IDM se pouziva licence i na KZR, aby se v technologickem klientskem okne KZR mohlo kontrolního
            // okno s licenčními omezeními před spuštěním KZR.
            // retValue je true v pripade, ze je v licenci IDM i KZR aktivni a vraceny stav true
            if (!ICOLicenceOK && retValue)
            {
                // A failed owner check only blocks IDM and KZR, and it shows a modal dialog, so
                // the caller must be on a UI thread.
                if (licensedFeature == LicensedFeature.IDM || licensedFeature == LicensedFeature.KZR)
                {
                    System.Windows.Forms.MessageBox.Show("Hodnota IČO vlastníka licence nebyla nalezena u žádného platného OVM. Licenční záznam není platný.", "Ověření licenčního záznamu");
                    return false;
                }
            }
            return retValue;
        }


        /// <summary>
        /// Sets new value to license key and saves it.
        /// </summary>
        /// <param name="newKey">New license key value.</param>
        public static bool SetNewLicenseKey(string newKey)
        {
            // KeyName and LicenseKey are never assigned in this class, so KeyName is null here and
            // the result compares against the unchanged LicenseKey.
            new LicensePersistor().SaveKey(KeyName, newKey);
            RefreshLicenseKey();
            return LicenseKey == newKey;

        }

    }
}
