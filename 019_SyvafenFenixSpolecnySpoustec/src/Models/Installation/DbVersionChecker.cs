using System;
using System.Windows;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Installation
{
    /// <summary>
    /// Checks the newest database version record against the allowed range taken from
    /// VersionChecker.
    /// </summary>
    internal class DbVersionChecker : VersionChecker
    {
        //vystupy
        private Version getCurrentDbVersion()
        {
            Version cDbVersion;
            Int32 dbVersionCount = Globals.Instance.CisloVerzeDatabazeFenix.Count;
            if (dbVersionCount > 0)
            {
                // The last record in the list is taken as the current database version, which
                // assumes the list is in ascending order. With no records the version is 0.0,
                // which fails any positive minimum.
                cDbVersion = getVersionObjectFromVersionNumber(Globals.Instance.CisloVerzeDatabazeFenix[dbVersionCount - 1].CisloVerze);
            }
            else
            {
                cDbVersion = new Version();
            }
            
            return cDbVersion;
        }

        /// <summary>
        /// vrátí objekt verze z čísla verze
        /// </summary>
        private Version getVersionObjectFromVersionNumber(Int32 cisloVerze)
        {
            // Packed as MMmmmbbb: 1402822 gives major 14, minor 2, build 822, placed in Revision
            // to match application versions of the form 14.2.0.822.
            Int32 major = cisloVerze / 100000;
            Int32 minor = (cisloVerze - (major * 100000)) / 1000;
            Int32 build = cisloVerze - (major * 100000) - (minor * 1000);
            return new Version(major, minor, 0, build);
        }

        /// <summary>
        /// Vrací aktuální verzi databáze
        /// </summary>
        public Version CurrentDbVersion { get { return getCurrentDbVersion(); } }

        //constructors
        public DbVersionChecker()
        {
            AppVersionToCheck = (Version)System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Clone();
            MinimalRequiredVersion = DefaultMinimalVersion;
            MaximalAllowedVersion = DefaultMaximalVersion;
        }
        public DbVersionChecker(Version versionToCheck)
        {
            AppVersionToCheck = versionToCheck;
            MinimalRequiredVersion = DefaultMinimalVersion;
            MaximalAllowedVersion = DefaultMaximalVersion;
        }

        /// <summary>
        /// Testuje zda je dabáze ve vyšší verzi než je minimální, případně že je nižší než to co aplikaci vyhovuje, v případě ke varuje uživatele, vrací výradek zda je verze správná nebo ne
        /// </summary>
        private Boolean isDbInMinimumVersion()
        {
            return (CurrentDbVersion.CompareTo(MinimalRequiredVersion) >= 0); 
        }

        /// <summary>
        /// provede test zda je verze databáze vyšší než maximální like ten maximálně povolený 
        /// </summary>
        private Boolean isDbInMaximumVersion()
        {
            return (CurrentDbVersion.CompareTo(MaximalAllowedVersion) <= 0);
        }

        /// <summary>
        /// Provede test, zda je verze databáze korektní, vráti bool výsledek a podle proměné showMessage eventuálně davá nebo nedává uživateli varování. Proměnná se zpracovává pouze v případě že je to parametrem v showMessage
        /// </summary>
        public Boolean IsDbInActualVersion(Boolean showMessage = true)
        {
            Boolean result = true;
            if (!isDbInMinimumVersion())//pokud je databáze nižší než minimum, je to špatně
            {
                result = false;
            }
            else if (!isDbInMaximumVersion())//pokud je databáze vyšší než max, je rož chyba
            {
                result = false;
            }

            if (!result)
            {
                if (showMessage)
                {
                    showMessageBox();
                }
            }

            return result;
        }

        /// <summary>
        /// Provede test, zda je verze databáze korektní nebo která je o jednu verzí větší než aktuální. Vráti bool výsledek a podle proměné showMessage eventuálně davá nebo nedává uživateli varování. Proměnná se zpracovává pouze v případě že je to parametrem v showMessage
        /// </summary>
        public Boolean IsDbInActualOrNextVersion(Boolean showMessage = true)
        {
            Boolean result = true;

            //nejdříve je testován akyální stav datábaze
            if (!IsDbInActualVersion(false))
            {
                Int32 dbVersionCount = Globals.Instance.CisloVerzeDatabazeFenix.Count;

                //v případě nedadostatku záznamů databáze
                if (dbVersionCount < 2 || !isDbInMinimumVersion())
                {
                    result = false;
                }
                else
                {
                    Int32 nextVersionCount = 0;
                    for (Int32 i = 1; i < dbVersionCount; i++)
                    {
                        Version testedVersion = getVersionObjectFromVersionNumber(Globals.Instance.CisloVerzeDatabazeFenix[i - 1].CisloVerze);
                        Version dbVersion = getVersionObjectFromVersionNumber(Globals.Instance.CisloVerzeDatabazeFenix[i].CisloVerze);
                        DbVersionChecker testDbVersionChecker = new DbVersionChecker(testedVersion);
                        // Each step builds a checker for the earlier version, so its
                        // MaximalAllowedVersion is derived from that version rather than from the
                        // running application.
                        if (dbVersion.CompareTo(testDbVersionChecker.MaximalAllowedVersion) > 0)
                        {
                            nextVersionCount++;
                        }
                    }
                    if (nextVersionCount > 1)
                    {
                        result = false;
                    }
                }
            }

            if (!result)
            {
                if (showMessage)
                {
                    showMessageBox();
                }
            }

            return result;
        }

        /// <summary>
        /// metoda zobrazí dialog s výzvou k aktualizaci databáze nebo aplikace
        /// </summary>
        private void showMessageBox()
        {
            String msg;
            // A database newer than the application asks for an application update. Anything else,
            // including a database above the maximum but not above the application version, is
            // reported as too old.
            if (CurrentDbVersion.CompareTo(AppVersionToCheck) > 0)
            {
                msg = "Databáze je ve verzi " + CurrentDbVersion.ToString() + Environment.NewLine +
                    "Aplikace nepovoluje databázi ve verzi vyšší než " + MaximalAllowedVersion.ToString() + "." + Environment.NewLine +
                    "Proveďte prosím aktualizaci aplikace.";
            }
            else
            {
                msg = "Databáze je ve verzi " + CurrentDbVersion.ToString() + Environment.NewLine +
                    "Minimální požadovaná verze databáze" + Environment.NewLine
                    + "pro současnou aplikaci je " + MinimalRequiredVersion.ToString() + "." + Environment.NewLine +
                    "Proveďte prosím aktualizaci databáze.";
            }
            
            MessageBox.Show(msg, Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Error);
        }
    }
}
