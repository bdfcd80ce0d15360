/*
 * Entry point of the update tool. It first relaunches itself from a temp copy when
 * SystemSupport.MoveToTempDir reports that it should. It then reads "-x:value" arguments and
 * either downloads a single file (type D) or runs UpdateService on a package. Missing or invalid
 * values show an error box and write an Error log entry. Any exception raised during parsing or
 * the update is caught in one place, shown together with the package file and version, and logged.
 */
using System;
using System.Windows.Forms;

using Syvafen.Fenix.UpdateService;

namespace Syvafen.Fenix.UpdateService
{
    class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            // When this returns true, the copy started by RunAppFromTempDir continues with the
            // same arguments, and this process ends without showing any UI.
            if (SystemSupport.MoveToTempDir())
            {
                SystemSupport.RunAppFromTempDir(args);
                Application.Exit();
                return;
            }

            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            Program.FillInputValuesAndStart(args);
        }

        static void FillInputValuesAndStart(string[] args)
        {
            string localPackageFileName = string.Empty;
            string packageType = string.Empty;
            string packageVersion = string.Empty;
            string packageBuildNumber = string.Empty;

            string RefToDownload = string.Empty;
            string DownloadLogFile = string.Empty;

            try
            {
                foreach (string arg in args)
                {
                    // The switch keys on the first three characters, so each argument is a letter
                    // flag with its dash and colon, followed by the value. Unknown flags are
                    // ignored, and a repeated flag keeps its last value.
                    switch (arg.Substring(0, 3))
                    {
                        case "-f:":
                            localPackageFileName = arg.Substring(3).Trim();
                            break;

                        case "-t:":
                            packageType = arg.Substring(3).Trim().ToUpper();
                            // Only I, P, C, B and D are accepted, in any case because of ToUpper.
                            // Any other value is cleared, which then fails the completeness check
                            // below.
                            if((packageType != "I") & (packageType != "P") & (packageType != "C") & (packageType != "B") & (packageType != "D"))
                            {
                                packageType = string.Empty;
                            }
                            break;

                        case "-v:":
                            packageVersion = arg.Substring(3).Trim();
                            break;

                        case "-p:":
                            packageBuildNumber = arg.Substring(3).Trim();
                            break;

                        case "-r:":
                            RefToDownload = arg.Substring(3).Trim();
                            break;

                        case "-l:":
                            DownloadLogFile = arg.Substring(3).Trim();
                            break;


                        // Unlike the other flags, this one acts during parsing by loading
                        // connection info from the given value at once.
                        case "-c:":
                            Repository.ReadConnectionInfo(arg.Substring(3).Trim());
                            break;

                        default:
                            break;
                    }
                }

                // Download mode needs only -f, -r and -l, and version and build are not checked on
                // this path.
                if (packageType == "D")
                {
                    Program.DownloadCommonFile(localPackageFileName, RefToDownload, DownloadLogFile);
                    return;
                }

                if ( (localPackageFileName == string.Empty) |
                     (packageType == string.Empty) |
                     (packageVersion == string.Empty) |
                     (packageBuildNumber == string.Empty)
                    )
                {
                    string mg = "Chyba - Pro provedení instalace byly dodány\r\nneúplné nebo nesprávné hodnoty\r\n\r\nInstalaci nelze dokončit!";
                    MessageBox.Show(mg,
                                "Aktualizační služba HELIOS Fenix",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error);
                    LoggingSupport.WriteLog(mg, LoggingSupport.LogMessageLevel.Error);
                    Application.Exit();
                    return;
                }

                UpdateService us = new UpdateService(localPackageFileName, packageType, packageVersion, packageBuildNumber);

                us.DoWork();

            }
            catch (Exception err)
            {
                // The version is shown as version.build, so -v:2.1 and -p:15 give 2.1.15.
                string mg = "Při pokusu o instalaci balíčku došlo k chybě:\r\n\r\n" + err.ToString() +
                    "\r\n\r\nSoubor instalačního balíčku: \"" + localPackageFileName + "\"" +
                    "\r\nVerze balíčku: " + packageVersion + "." + packageBuildNumber;

                MessageBox.Show(mg,
                                "Aktualizační služba HELIOS Fenix",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error);

                LoggingSupport.WriteLog(mg, LoggingSupport.LogMessageLevel.Error);
            }
        }

        /// <summary>
        /// All three values must be non-empty, and the log file must have a .log extension; on
        /// failure the error goes both to the run log and to DownloadLogFile. On success the target
        /// is deleted first, the file is downloaded and then moved to LocalPackageFileName if the
        /// downloader chose a different path (compared trimmed and case-insensitively).
        /// DownloadLogFile then gets "OK" plus the path, or "Error" plus the result message. These
        /// records are appended after any existing content of DownloadLogFile.
        /// </summary>
        private static void DownloadCommonFile(string LocalPackageFileName, string RefToDownload, string DownloadLogFile)
        {
            bool hasError = false;

            if((LocalPackageFileName == string.Empty) | (RefToDownload == string.Empty) | (DownloadLogFile == string.Empty))
            {
                hasError = true;
            }

            if(System.IO.Path.GetExtension(DownloadLogFile).ToLower() != ".log")
            {
                hasError = true;
            }

            if (hasError == true)
            {
                string mg = "Chyba - Pro stažení souboru byly dodány\r\nneúplné nebo nesprávné hodnoty!";
                MessageBox.Show(mg,
                                "Aktualizační služba HELIOS Fenix",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error);

                LoggingSupport.WriteLog(mg, LoggingSupport.LogMessageLevel.Error);
                LoggingSupport.WriteLog("Error" + System.Environment.NewLine + mg, DownloadLogFile);

                Application.Exit();
                return;
            }

            SystemSupport.DeleteFileIfExists(LocalPackageFileName);

            Syvafen.Fenix.PackageService.PackageService pso = new Syvafen.Fenix.PackageService.PackageService();

            if (pso.DownloadCommonFile(RefToDownload, out string resultMessage, false) == Syvafen.Fenix.PackageService.PackageService.DownloadFileResultEnum.Download)
            {
                if (pso.LocalPackageFileName.ToLower().Trim() != LocalPackageFileName.ToLower().Trim())
                {
                    System.IO.File.Move(pso.LocalPackageFileName, LocalPackageFileName);
                }

                LoggingSupport.WriteLog("OK" + System.Environment.NewLine + LocalPackageFileName, DownloadLogFile, false);
            }
            else
            {
                LoggingSupport.WriteLog("Error" + System.Environment.NewLine + resultMessage, DownloadLogFile);
            }
        }
    }

}
