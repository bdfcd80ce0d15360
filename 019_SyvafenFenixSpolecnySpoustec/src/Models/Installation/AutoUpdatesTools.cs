/*
 * Checks whether a newer patch of the installed product exists and reacts according to licensing
 * and install mode. TestActualVersion is the entry point: licensed installations install a pending
 * client package from a configuration file (TestClientInstallStateByAutoUpdate) and then search
 * and install packages through the package service (TestActualVersionByAutoUpdate). Unlicensed
 * installations go through TestActualVersionByWeb, which builds the version page address,
 * downloads the HTML, extracts a url= target, scans that page for patch installers and offers to
 * open it. Installed client BIN packages are tracked by a registry value read from both the
 * current-user and local-machine hives. Shared state lives in Globals and Settings; the class
 * itself keeps only constants.
 */
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows;
using System.Windows.Input;
using Syvafen.Fenix.PackageService;
using System.Net.Http;
using Syvafen.Fenix.SpolecnySpoustec.Configuration;
using static Syvafen.Fenix.SpolecnySpoustec.Models.Shared.LoggingSupport;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Installation
{
    //------------------------ třída nástrojů včetně vyhledávání a stahování aktualizačních balíčků ------------------------
    internal static class AutoUpdatesTools
    {
        /// <summary>
        /// Returned by MsgTitle for the dialog around the package service; the other dialogs in
        /// this class use Globals.ProductTitle.
        /// </summary>
        private const String msgTitle = "Aktualizační služba Helios Fenix";
        #region konstanty routines
        //konstanty pro úložiště konfigurací automatického updatování - vlastní registr
        private const String _HKCURegKeyFenixUpdateService = "SOFTWARE\\VELTETRA\\Fenix\\!Spol\\UpdateService";
        /// <summary>
        /// Local-machine key path for update-service values;
        /// getLocalMachineUpdateServiceSettingValue picks it on a 32-bit operating system.
        /// </summary>
        private const String _HKLMRegKeyFenixUpdateService32 = "SOFTWARE\\VELTETRA\\Fenix\\INSTALACE\\UpdateService";
        /// <summary>
        /// Same key under the WOW6432Node branch, chosen on a 64-bit operating system, where HKLM
        /// software keys of 32-bit applications are stored.
        /// </summary>
        private const String _HKLMRegKeyFenixUpdateService64 = "SOFTWARE\\WOW6432Node\\VELTETRA\\Fenix\\INSTALACE\\UpdateService";
        /// <summary>
        /// Value name read from both hives by isBinPackageInstalled; the higher of the two stored
        /// versions counts as the last installed client BIN package.
        /// </summary>
        private const String _RegValueNameLastClientBINPackage = "LastClientBINPackage";
        #endregion
        /// <summary>
        /// Exposes the package-service dialog title to other classes.
        /// </summary>
        public static String MsgTitle { get { return msgTitle; } }

        /// <summary>
        /// Metoda zjistí nejnovější dostupnou verzi updatovacího balíčku z internetu. Pokud by již nějaká instalace proběhla, tak také nabídne procedůru inovace certi nebo přímo vyvolá instalaci aktualizace.
        /// </summary>
        public static Boolean TestActualVersion()
        {
            // Becomes false only when the product is missing or a pending client installation
            // fails; otherwise it takes the result of the chosen check, or stays true when update
            // tracking is off.
            Boolean retVal = true;
            // A null version is the only "not installed" signal; every later branch reads its
            // Major, Minor or Revision.
            if (Settings.CurrentProductVersion == null)//Pokud není Fenix nainstalován
            {
                // The non-breaking space keeps the exclamation mark on the same line as the last
                // word; the other messages repeat this pattern.
                MessageBox.Show("Produkt Helios Fenix není nainstalován" + '\u00A0' + "!", Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Error);
                retVal = false;
            }
            else
            {
                // Licensing decides between the package-service route and the plain web-page
                // route.
                if (Globals.IsUpdateServiceLicensed)//pokud je produkt Aktualizační služba licencován, je možno pracovat s auto aktualizacemi
                {
                    // In the Source install state a pending client package from the configuration
                    // file is processed first, even when update tracking is switched off.
                    if (Globals.MainProductInstallState == WindowsInstaller.MsiInstallState.Source)//pokud běží klienská verze
                    {
                        // A failed client installation ends the check with false and skips the
                        // package search.
                        if (TestClientInstallStateByAutoUpdate())//pokud instalace proběhla v pořádku, tak se pokračuje s dalším ověřením
                        {
                            if (Settings.CurrentUserSpoustecSettings.SledovatAktualizace)//pokud se má kontrolovat aktualizace
                            {
                                retVal = AutoUpdatesTools.TestActualVersionByAutoUpdate();
                            }
                        }
                        else
                        {
                            retVal = false;
                        }
                    }
                    else//běží admn režim
                    {
                        // Outside the Source state no configuration-driven client install is
                        // attempted; only the package search runs, and only with tracking enabled.
                        if (Settings.CurrentUserSpoustecSettings.SledovatAktualizace)//pokud se má kontrolovat aktualizace
                        {
                            retVal = AutoUpdatesTools.TestActualVersionByAutoUpdate();
                        }
                    }
                }
                else
                {
                    if (Settings.CurrentUserSpoustecSettings.SledovatAktualizace)//pokud se má kontrolovat aktualizace
                    {
                        // The web route always returns true, so unlicensed installations can get
                        // false only in the not-installed case.
                        retVal = AutoUpdatesTools.TestActualVersionByWeb();
                    }
                }
            }
            return retVal;
        }

        #region Routines pro ověření verze instalace pomocí běžného webu
        /// <summary>
        /// Metoda zjistí nejnovější dostupnou verzi updatovacího balíčku z internetu a pokud se nějaký vyskytuje, tak nabídne procedůru jeho stažení. 
        /// </summary>
        private static Boolean TestActualVersionByWeb()
        {
            // Never changed below, so this method always returns true; its only effect is what the
            // user is shown.
            Boolean isRetVal = true;

            // Each step feeds the next: the version link page is downloaded, the url= target
            // inside it is extracted, and that target page is scanned for patch installers. A
            // failed download yields an empty string, which passes through as an empty URL and
            // ends as patch number 0.
            String AktuPageGotoURL = getProductWebLinkActAddress();
            String AktuPageURL = ExtractUrlFromGoToHtmlText(GetHtmlText(AktuPageGotoURL));
            int actPatchNumber = GetMaxNumProductPatch(GetHtmlText(AktuPageURL));

            // GetMaxNumProductPatch returns the highest patch found, 0 when nothing matched or an
            // error occurred, and -1 when the version folder is linked but holds no patches; -1
            // therefore shows no message.
            if (actPatchNumber > 0)
            {
                // Only Revision is compared; Major and Minor are not checked because both the
                // scanned page and the link prefix are built from the current version string.
                if (actPatchNumber > Settings.CurrentProductVersion.Revision)
                {
                    String strMessageNews =
                           "Aktuálně je nainstalována verze " +
                           Settings.CurrentProductVersion.Major + "." +
                           Settings.CurrentProductVersion.Minor.ToString("00") + "." +
                           Settings.CurrentProductVersion.Revision.ToString("000") + "." +
                           Environment.NewLine +
                           "K dispozici je aktualizace " +
                           Settings.CurrentProductVersion.Major + "." +
                           Settings.CurrentProductVersion.Minor.ToString("00") + "." +
                           actPatchNumber.ToString("000") + Environment.NewLine + Environment.NewLine;

                    //pokud není aplikace ve správě administrátora, umožní se administrátorovi zakázat aktualizace
                    if (!(Globals.MainProductInstallState == WindowsInstaller.MsiInstallState.Source))
                    {
                        // The local-machine web-link policy can forbid web updates; the user then
                        // gets only the ask-your-administrator warning.
                        if (!(Settings.LocalMachineWebLinkPolicySettings.ZakazatWebAktualizace))
                        {
                            strMessageNews = strMessageNews +
                                $"Chcete otevřít nástěnku aktualizací produktu Helios Fenix verze {Settings.CurrentProductVersion.Major}.{Settings.CurrentProductVersion.Minor.ToString("00")} " + '\u00A0' + "?";

                            // Yes passes the target page URL, not the link page, to
                            // ShowWebUpdates.
                            if (MessageBox.Show(strMessageNews, Globals.ProductTitle, MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
                            {
                                ShowWebUpdates(AktuPageURL);
                            }
                        }
                        else
                        {
                            strMessageNews = strMessageNews + "Požádejte svého administrátora o instalaci aktualizované verze" + '\u00A0' + "!";
                            MessageBox.Show(strMessageNews, Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
                        }
                    }
                    else
                    {
                        // In the Source install state the user is never offered to open the page.
                        strMessageNews = strMessageNews + "Požádejte svého administrátora o instalaci aktualizované verze" + '\u00A0' + "!";
                        MessageBox.Show(strMessageNews, Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
                    }
                }
            }
            else if (actPatchNumber == 0)
            {
                // Patch number 0 covers a failed download, a page without matching links and a
                // parsing error alike, so one generic warning is shown.
                MessageBox.Show("Nastavené sledování aktualizace Helios Fenix není dostupné" + '\u00A0' + "!", Globals.ProductTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
            }

            return isRetVal;
        }

        /// <summary>
        /// Metoda otevře novou okno prohlížeče (nebo cílové API) s urlAdress 
        /// </summary>
        public static void ShowWebUpdates(String url)
        {
            // Set only when the user agrees to close the launcher; licensed installations are
            // never asked and open the page directly.
            bool isRequired = false;

            //pokud se pracuje s lokální instancí a instalace nepodléhá administrátorovi, tak je třeba aplikaci zavřít
            if (!(Globals.IsUpdateServiceLicensed))
            {
                System.Text.StringBuilder strMsg = new System.Text.StringBuilder();
                strMsg.AppendLine("Budete nyní ze stránky \"Web aktualizace\" provádět aktualizaci produktu?");
                strMsg.AppendLine();
                strMsg.AppendLine("Pokud odpovíte \"Ano\", bude Společný spouštěč Helios Fenix ukončen a můžete přistoupit ke stažení a instalaci aktualizací. V tomto případě prosím ukončete také všechny další samostatně spuštěné úlohy systému.");
                strMsg.AppendLine();
                strMsg.AppendLine("Pokud odpovíte \"Ne\", zůstane Společný spouštěč Helios Fenix otevřený, ale v případě instalace aktualizací může dojít k chybě.");

                // Yes is the default button, so pressing Enter chooses to close the application.
                if (MessageBox.Show(strMsg.ToString(), Globals.ProductTitle, MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) == MessageBoxResult.Yes)
                {
                    isRequired = true;
                }
            }

            if (isRequired)
            {
                // Opening the page is stored as the command in CmdToRunBrforeClosingApp and
                // CloseAppIfPossible is then called; whether the page opens then depends on that
                // closing object, not on this method.
                Globals.closingDevice.CmdToRunBrforeClosingApp = new CommandHandler(() =>
                {
                    showUpdatesWebPage(url);
                }, true);
                Globals.closingDevice.CloseAppIfPossible();
            }
            else
            {
                showUpdatesWebPage(url);
            }
        }

        /// <summary>
        /// Zobrazí webovou stránku
        /// </summary>
        private static void showUpdatesWebPage(String url)
        {
            // With UseShellExecute the URL goes to the Windows shell, which opens it with the
            // registered default handler; without it Process.Start would try to run the URL as an
            // executable.
            var startInfo = new System.Diagnostics.ProcessStartInfo
            {
                FileName = url,
                // Klíčové nastavení: převezme otevření odkazu ShellExecute
                UseShellExecute = true
            };

            var process = new System.Diagnostics.Process { StartInfo = startInfo };
            // Exceptions from Process.Start are not caught here and reach the caller.
            process.Start();
        }

        /// <summary>
        /// Metoda prohledá uložený obsah v proměnné htmlText a nalezne nejnovější verzi updatovacího balíčku
        /// </summary>
        private static Int32 GetMaxNumProductPatch(String htmlText)
        {
            // Builds a link prefix from the version root URL, a fixed file-name stem and the
            // version string, then walks the HTML and takes each quoted link with that prefix that
            // ends in ".exe", parsing the digits before ".exe" as a patch number. Example: links
            // ending in "…045.exe" and "…051.exe" give 51.
            String strMajorMinorProductVersion = Globals.getVersionNumberString(); //aktuální verze 
            // The placeholder has the same length as the version string, so positions in the
            // template line up with a real file name.
            String versionPlaceholder = new string('#', strMajorMinorProductVersion.Length);
            String searchVersionString = "HELIOSFenix" + versionPlaceholder + "000" + ".exe";//hledání všech příslušných verzí se zástupnými znaky
            Int32 posStart = searchVersionString.IndexOf(versionPlaceholder);
            // posEnd marks where the patch digits start in the template; everything after its
            // three zeros is the extension suffix used below.
            Int32 posEnd = searchVersionString.IndexOf("000");

            String str = searchVersionString.Substring(0, posEnd);
            char[] chrs = str.ToCharArray();
            strMajorMinorProductVersion.CopyTo(0, chrs, posStart, 3);
            str = new string(chrs);

            Int32 maxFoundPatchNumber = 0;
            // The prefix actually searched: fixed stem plus version string, resolved against the
            // version root URL so it matches absolute links in the page.
            str = "HELIOSFenix" + Globals.getVersionNumberString();
            String rootUrl = getVersionHtmlRootAddress();
            // The root address ends with "/", so Uri resolution appends the stem instead of
            // replacing the last path segment.
            str = new Uri(new Uri(rootUrl), str).ToString();
            // afterPositionString is ".exe", the text that must sit directly before the closing
            // quote of a matching link.
            String afterPositionString = searchVersionString.Substring(posEnd + 3);
            Int32 lastPatchCount = 0;
            try
            {
                //nalezne první výskyt dané verze 
                while (true)
                {
                    // The search always starts at 0 because htmlText itself is shortened after
                    // each processed link.
                    posStart = htmlText.IndexOf(str, 0, StringComparison.CurrentCultureIgnoreCase);
                    if (posStart != -1)
                    {
                        posEnd = htmlText.IndexOf("\"", posStart + str.Length, StringComparison.CurrentCultureIgnoreCase);
                        // The extension check is case-sensitive although the prefix search ignores
                        // case; a matching prefix whose link does not end in ".exe" stops the
                        // whole scan instead of skipping that link.
                        if ((posEnd != -1) && (htmlText.Substring(posEnd - afterPositionString.Length, afterPositionString.Length) == afterPositionString))
                        {
                            posStart = posStart + str.Length;
                            // Only the text between prefix and extension is parsed, and only its
                            // trailing digits count, e.g. "045" gives 45.
                            Int32 parsedPatchCount = GetBackNumberPartFromString(htmlText.Substring(posStart, posEnd - afterPositionString.Length - posStart));
                            if (parsedPatchCount > lastPatchCount)
                            {
                                lastPatchCount = parsedPatchCount;
                            }
                            // Dropping everything up to the closing quote lets the next pass find
                            // the following link.
                            htmlText = htmlText.Substring(posEnd + 1);
                        }
                        else
                        {
                            break;
                        }
                    }
                    else
                    {
                        break;
                    }
                }

                // With no patch found, a quoted link to the root folder itself in the remaining
                // text sets -1 for an existing but empty folder; otherwise 0 stays.
                if (lastPatchCount == 0)
                {
                    String startStr = "\"" + rootUrl + (rootUrl.EndsWith("/") ? string.Empty : "/");
                    posStart = htmlText.IndexOf(startStr, StringComparison.CurrentCultureIgnoreCase);
                    if (posStart != -1)// repozitáro je bez obsahu
                    {
                        lastPatchCount = -1;
                    }
                }
                maxFoundPatchNumber = lastPatchCount;
            }
            catch (Exception)
            {
                // Any exception in the scan, including an overflow in Int32.Parse for an over-long
                // digit run, becomes 0.
                maxFoundPatchNumber = 0;
            }

            return maxFoundPatchNumber;
        }

        /// <summary>
        /// Metoda zparsuje celé číslo z konce textu hodnotuStrValue
        /// </summary>
        private static Int32 GetBackNumberPartFromString(String strValue)
        {
            String retVal = String.Empty;

            //odstraní se případná mezera na začátku nebo konci stringu
            strValue = strValue.Trim();

            // Walks backwards and prepends digits until the first non-digit, e.g. "x 0123 " trims
            // to "x 0123" and yields 123.
            for (Int32 i = strValue.Length - 1; i >= 0; i--)
            {
                if (Char.IsDigit(strValue[i]))
                {
                    Char[] chars = { strValue[i] };
                    retVal = (new string(chars)) + retVal;
                }
                else
                {
                    break;
                }
            }

            // No trailing digit means 0; a digit run beyond the Int32 range makes Int32.Parse
            // throw.
            if (retVal.Length == 0)
            {
                retVal = "0";
            }

            return Int32.Parse(retVal);
        }
        #endregion
        #region Routines pro ověření verze instalace pomocí Aktualizační služby
        /// <summary>
        /// Asks the package service for newer packages, lets the user browse them and, when
        /// installation is allowed and a local package file was reported, runs it through
        /// AutoUpdatesTask.
        /// </summary>
        private static Boolean TestActualVersionByAutoUpdate()
        {
            // Aktualizační služba je licencována, je tedy možné stahovat pouze nejvyšší verzi. Z důvodu možné institalace vyšší verze programem než je Spoustec se zde nekontroluje verze HeliosClassicka
            Boolean isTestMode = Settings.LocalMachineInstallSettings.UpdateServiceSettings.TestMode;

            // Stays true when nothing is found, the user declines or installation is not allowed;
            // only PerformUpdates can turn it false.
            Boolean retVal = true;//automatické ukončení aplikace až při ÚSPĚŠNÉ instalaci

            Syvafen.Fenix.PackageService.PackageService aPackageService = new Syvafen.Fenix.PackageService.PackageService
            {
                ActProductVersion = Settings.CurrentProductVersion.Major + "." + Settings.CurrentProductVersion.Minor.ToString("00"),
                ActPatchNumber = Settings.CurrentProductVersion.Revision.ToString("000"),
                LicenceId = Globals.CustomerID,
                ServerSourceAdminClient = Globals.ServerSourceAdminClientInstallType,
                RootFenixInstallPath = Globals.InstalledProductTargetPathFenix
            };
            // The original cursor is saved so it can be restored both before the dialog and at the
            // end, which covers the path with no packages found.
            var curCursor = Mouse.OverrideCursor;
            Mouse.OverrideCursor = Cursors.Wait;
            // A positive result from CheckUpPackages means updates were found; zero or less goes
            // straight to restoring the cursor.
            if (aPackageService.CheckUpPackages(isTestMode) > 0)
            {
                Mouse.OverrideCursor = curCursor;

                // Installing is refused only for a Source-state installation that is not of the
                // server/admin client type; every other combination may install.
                Boolean adminCanInstall = !((Globals.MainProductInstallState == WindowsInstaller.MsiInstallState.Source) && !(Globals.ServerSourceAdminClientInstallType));
                // Set before the list is shown, so the package list runs with installation already
                // disabled where needed.
                aPackageService.InstallIsDisabled = !adminCanInstall;

                String strMessageNews = "Byly nalezeny nové aktualizace. ";
                if (!adminCanInstall)
                {
                    strMessageNews += "Požádejte svého administrátora o instalaci aktualizované verze" + '\u00A0' + "!";
                }
                strMessageNews += Environment.NewLine + Environment.NewLine + "Chcete otevřít okno se seznamem" + Environment.NewLine + "dostupných aktualizačních balíčků" + '\u00A0' + "?";
                if (MessageBox.Show(strMessageNews, MsgTitle, MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
                {
                    aPackageService.ShowInstallPackageList(isTestMode);

                }

                //pokud není instalace zakázána, je možno přistoupit k instalaci
                if ((adminCanInstall) && !(aPackageService.LocalPackageFileName == String.Empty))
                {
                    AutoUpdatesTask autoUpdatesTask = new AutoUpdatesTask(aPackageService.LocalPackageFileName, aPackageService.SelectedBatchType, aPackageService.SelectedProductVersion, aPackageService.SelectedPatchNumber);
                    retVal = autoUpdatesTask.PerformUpdates();
                }
            }

            // Restores the cursor for the branch where no updates were found.
            Mouse.OverrideCursor = curCursor;

            return retVal;
        }

        /// <summary>
        /// Metoda vrací adresu, kde se nachází HTML soubor s odkazy na jednotlivé patche pro aktuální verzi daného produktu (Modu). Kořenový HTML soubor pro hledání odkazů 
        /// </summary>
        private static String getVersionHtmlRootAddress()
        {
            // Appends "verze", the version string and "/" to the product address; Uri resolution
            // replaces the last path segment of ProductWebAddress unless it ends with "/", and the
            // trailing "/" added here lets later relative names be appended.
            return new Uri(new Uri(Globals.ProductWebAddress), "verze" + Globals.getVersionNumberString() + "/").ToString();
        }

        /// <summary>
        /// Metoda vrací adresu Html souboru, který obsahuje odkaz na odkazy k jednotlivým patchům pro aktuální verzi daného produktu (Modu). Kořenový HTML soubor pro hledání odkazů 
        /// </summary>
        private static String getProductWebLinkActAddress()
        {
            // ProductWebLinkAct is resolved relative to the version folder, so a bare file name
            // lands inside it.
            return new Uri(new Uri(getVersionHtmlRootAddress()), Globals.ProductWebLinkAct).ToString();
        }

        /// <summary>
        /// Metoda stáhne z adresy url daný obsah web adresy a vrátí jej jako návratovou hodnotu
        /// </summary>
        private static String GetHtmlText(String url)
        {
            // Every failure, from an invalid or empty URL to an HTTP error status, ends in an
            // empty string.
            try
            {
                // A new HttpClient is created and disposed on each call.
                using (HttpClient client = new HttpClient())
                {
                    // Nastavení User-Agent (některé weby blokují prázdný request)
                    client.DefaultRequestHeaders.UserAgent.ParseAdd(
                        "Mozilla/5.0 (Windows NT 10.0; Win64; x64; rv:97.0) Gecko/20100101 Firefox/97.0");

                    // Přidání dalších hlaviček
                    client.DefaultRequestHeaders.Accept.ParseAdd(
                        "text/html,application/xhtml+xml,application/xml");
                    client.DefaultRequestHeaders.Connection.ParseAdd("keep-alive");

                    // Odeslání GET požadavku
                    var responseTask = client.GetStringAsync(url);

                    // Result blocks the calling thread until the body arrives; errors come wrapped
                    // in AggregateException and end in the catch below.
                    return responseTask.Result;
                }
            }
            catch
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Metoda, která vyexcepuje v obsahu html souboru (text htmlText) na adrese url balíček se souborem referencí obsahujících adresu hledaného HTML souboru s updatovací adresou
        /// </summary>
        private static String ExtractUrlFromGoToHtmlText(String htmlText)
        {
            // Looks for a "url" token, as in a refresh instruction, and returns the trimmed text
            // between the following "=" and the next double quote; empty if no hit qualifies.
            String retUrl = String.Empty;

            Int32 posStart = -1;
            Int32 equalPosStart = -1;
            Int32 equalPosEnd = -1;
            Int32 posStartReset = 0;

            while (true)//cyklus je zde nutný, protože čtení obsahu stránky se na základě jejich nastavení někdy liší
            {
                // Case-insensitive, so "URL" also matches; each rejected hit restarts the search
                // three characters further on.
                posStart = htmlText.IndexOf("url", posStartReset, StringComparison.OrdinalIgnoreCase);

                if (posStart != -1)
                {
                    // The preceding character must be a space, tab, semicolon or non-breaking
                    // space, so words merely containing "url" are skipped.
                    String partLast = htmlText.Substring(posStart - 1, 1);
                    if ((partLast == " ") || (partLast == "\t") || (partLast == ";") || (partLast == "\xA0"))
                    {
                        String nextPart = htmlText.Substring(posStart + 3, 1);
                        // The following character must be a space, tab, "=" or non-breaking space.
                        if ((nextPart == " ") || (nextPart == "\t") || (nextPart == "=") || (nextPart == "\xA0"))
                        {
                            equalPosStart = htmlText.IndexOf("=", posStart);
                            if (equalPosStart != -1)
                            {
                                equalPosEnd = htmlText.IndexOf("\"", equalPosStart);
                                if (equalPosEnd != -1)
                                {
                                    // Example: content="0; url=page.html" gives "page.html", the
                                    // value ending at the attribute's closing quote.
                                    retUrl = htmlText.Substring(equalPosStart + 1, equalPosEnd - equalPosStart - 1).Trim();
                                    break;
                                }
                                else
                                {
                                    posStartReset = posStart + 3;
                                    continue;
                                }
                            }
                            else
                            {
                                posStartReset = posStart + 3;
                                continue;
                            }
                        }
                        else
                        {
                            posStartReset = posStart + 3;
                            continue;
                        }
                    }
                    else
                    {
                        posStartReset = posStart + 3;
                        continue;
                    }
                }
                else//adresa nebyla nalezena
                {
                    break;
                }
            }
            return retUrl;
        }

        /// <summary>
        /// Metoda testuje aktualizaci komponenty klient, v případě potřeby aktualizuje SpolecnySpoustec.ini
        /// </summary>
        private static Boolean TestClientInstallStateByAutoUpdate()
        {
            // Reads the client install configuration and performs at most one install per call; a
            // new-version package takes priority over a BIN package.
            Syvafen.Fenix.SpolecnySpoustec.Configuration.ClientInstallConfiguration updateClientSettings = new ClientInstallConfiguration();

            // An unreadable configuration is only logged; the method still returns true, so the
            // caller continues.
            if (updateClientSettings.ReadConfig())
            {
                //NOVÁ INSTALACE
                String newClientConfigurationfilePath = String.Empty;
                if ((updateClientSettings.Configuration.NewVersion != null) && (!String.IsNullOrWhiteSpace(updateClientSettings.Configuration.NewVersion.path)))
                {
                    newClientConfigurationfilePath = updateClientSettings.Configuration.NewVersion.path;
                }

                //pokud je předána nová aplikace, instalují se med-patche
                if (newClientConfigurationfilePath != String.Empty)
                {
                    // New-version packages run as batch type C with the configured path, and the
                    // result of PerformUpdates is returned directly.
                    AutoUpdatesTask autoUpdatesTask = new AutoUpdatesTask(updateClientSettings.Configuration.NewVersion.path,
                                                                    AutoUpdatesTask.batchTypeEnum.C,
                                                                    updateClientSettings.Configuration.NewVersion.ProductVersion,
                                                                    updateClientSettings.Configuration.NewVersion.PatchNumber);

                    return autoUpdatesTask.PerformUpdates();
                }
                else
                {
                    //BIN INSTALACE//
                    String clientInstallPackagefilePath = String.Empty;
                    if ((updateClientSettings.Configuration.PackageBIN != null) && (!String.IsNullOrWhiteSpace(updateClientSettings.Configuration.PackageBIN.link)))
                    {
                        clientInstallPackagefilePath = updateClientSettings.Configuration.PackageBIN.link;
                    }

                    //pokud je předána aktualizace, která ještě nebyla instalována
                    if ((clientInstallPackagefilePath != String.Empty) && !isBinPackageInstalled(updateClientSettings.Configuration.PackageBIN.ProductVersion.Trim() + '.' + updateClientSettings.Configuration.PackageBIN.PatchNumber.Trim()))
                    {
                        // BIN packages run as batch type B, and only when their
                        // "ProductVersion.PatchNumber" is newer than the last one recorded in the
                        // registry.
                        AutoUpdatesTask autoUpdatesTask = new AutoUpdatesTask(updateClientSettings.Configuration.PackageBIN.link,
                                                                    AutoUpdatesTask.batchTypeEnum.B,
                                                                    updateClientSettings.Configuration.PackageBIN.ProductVersion,
                                                                    updateClientSettings.Configuration.PackageBIN.PatchNumber);


                        return autoUpdatesTask.PerformUpdates();
                    }
                }
            }
            else
            {
                WriteLog("Nepodařilo se načíst konfiguraci pro instalaci klienta" + '\u00A0' + "!", LogMessageLevel.Warning);
            }
            // Reached when nothing was pending, the BIN package was already installed or the
            // configuration could not be read.
            return true;
        }

        /// <summary>
        /// Test jestli je daný bin balíček již nainstalovaný
        /// </summary>
        private static Boolean isBinPackageInstalled(String strNewPackageVersion)
        {
            // Both hives are read; a missing key or value gives an empty string, which parses as
            // 0.0.0.0.
            String currentUserSetting = getCurrentUserUpdateServiceSettingValue(_RegValueNameLastClientBINPackage);
            String localMachineSetting = getLocalMachineUpdateServiceSettingValue(_RegValueNameLastClientBINPackage);
            Version cur_curUserVersion = fillVersionValueFromOldVersionString(currentUserSetting);
            Version cur_locMachineVersion = fillVersionValueFromOldVersionString(localMachineSetting);
            // The higher of the two recorded versions counts, so a record in either hive is
            // enough.
            Version curVersion = cur_curUserVersion.CompareTo(cur_locMachineVersion) > 0 ? cur_curUserVersion : cur_locMachineVersion;
            Version newVersion = fillVersionValueFromOldVersionString(strNewPackageVersion);
            return curVersion.CompareTo(newVersion) >= 0;
        }

        /// <summary>
        /// Metoda vyplní objekt verze hodnotou stVersion podle tvaru například Release 14.2.0.822  se tímlo, že pokud startVersionu nevstupují hodnoty, které mají vstupovat za tečkami, tak se tam položí 0. Returtuje naplněnou verzi
        /// </summary>
        private static Version fillVersionValueFromOldVersionString(String strVersion)
        {
            // Missing parts are padded up to four; with exactly three parts the last one becomes
            // the fourth (Revision) and the third becomes 0.
            string[] vParts = strVersion.Split('.');
            if (vParts.Length < 4)
            {
                Array.Resize(ref vParts, 4);
            }
            if (string.IsNullOrEmpty(vParts[3]) && !string.IsNullOrEmpty(vParts[2]))
            {
                vParts[3] = vParts[2];
                vParts[2] = "0";
            }

            for (Int32 i = 0; i < 4; i++)
            {
                // vParts neums obahovat nil položku
                if (vParts[i] == null)
                {
                    vParts[i] = "0";
                }
                else
                {
                    vParts[i] = vParts[i].Trim();
                }

                if (string.IsNullOrEmpty(vParts[i]))
                {
                    vParts[i] = "0";
                }
            }

            Int32 v1 = 0;
            Int32 v2 = 0;
            Int32 v3 = 0;
            Int32 v4 = 0;

            // A part that is not a plain integer parses as 0, e.g. "Release 14" gives 0; a
            // negative number makes the Version constructor throw.
            Int32.TryParse(vParts[0], out v1);
            Int32.TryParse(vParts[1], out v2);
            Int32.TryParse(vParts[2], out v3);
            Int32.TryParse(vParts[3], out v4);
            return new Version(v1, v2, v3, v4);
        }

        /// <summary>
        /// Vrací verzi z dané položky na ve core user hive registru pokud není položka nalezena, nebo došlo k chybě, vrací hodnotu default value
        /// </summary>
        public static String getCurrentUserUpdateServiceSettingValue(String name, String defaultValue = "")
        {
            try
            {
                // Returns defaultValue when the key is missing, when the value is missing
                // (GetValue falls back to it) or on any exception; non-string values come back
                // through ToString.
                RegistryKey regKey = Registry.CurrentUser.OpenSubKey(_HKCURegKeyFenixUpdateService);
                if (regKey == null)
                {
                    return defaultValue;
                }
                return regKey.GetValue(name, defaultValue).ToString();
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Vrací verzi z dané položky na ve core local machine hive registru pokud není položka nalezena, nebo došlo k chybě, vrací hodnotu default value
        /// </summary>
        public static String getLocalMachineUpdateServiceSettingValue(String name, String defaultValue = "")
        {
            try
            {
                // The key path follows the operating system's bitness, not the process's.
                using (RegistryKey regKey = Registry.LocalMachine.OpenSubKey(Environment.Is64BitOperatingSystem ? _HKLMRegKeyFenixUpdateService64 : _HKLMRegKeyFenixUpdateService32))
                {
                    if (regKey == null)
                    {
                        return defaultValue;
                    }
                    return regKey.GetValue(name, defaultValue).ToString();
                }
            }
            catch
            {
                return defaultValue;
            }
        }
        #endregion
    }
}
