/*
 * Holds process-wide launcher state: fixed product titles and web links, licensing and customer
 * ids, installation paths and states for the main product and IDM, and the database connection
 * data that the settings code reads. Product, licensing and installation values are static
 * members. Database, session and backup/restore state sit on the single instance returned by
 * Instance, which is built once through Lazy<Globals>. The private constructor also assigns the
 * static closingDevice, so that property stays null until Instance is first read.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using Syvafen.Fenix.SpolecnySpoustec.DbContexts;
using Syvafen.Fenix.SpolecnySpoustec.Models.Interfaces;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using WindowsInstaller;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
	/// <summary>
	/// Stats jsou uchovávány v Repository jako pro session. Je použito Singleton Design Pattern
	/// </summary>
	public sealed class Globals : IGlobals
    {
        #region EstablishedGlobals

        private const string productTitle = "Helios Fenix";
        public static string ProductTitle
        {
            get
            {
                return productTitle;
            }
        }
        private const string productWebAddress = "https://ftp.vendor.example/fenix/software/";
        public static string ProductWebAddress
        {
            get
            {
                return productWebAddress;
            }
        }
        private const string productWebLinkAct = "GoToUpdates.html"; 
        public static string ProductWebLinkAct
        {
            get
            {
                return productWebLinkAct;
            }
        }
        private const string productWebLinkLeg = "GoToLegislature.html";
        public static string ProductWebLinkLeg
        {
            get
            {
                return productWebLinkLeg;
            }
        }
        private const string productWebLinkEdu = "GoToTrainings.html";
        public static string ProductWebLinkEdu
        {
            get
            {
                return productWebLinkEdu;
            }
        }
        private const string productWebLinkDoc = "GoToDocuments.html";
        public static string ProductWebLinkDoc
        {
            get
            {
                return productWebLinkDoc;
            }
        }
        private const string productWebEShop = "https://www.vendor.example/eshop";
        public static string ProductWebEShop
        {
            get
            {
                return productWebEShop;
            }
        }
        private const string productWebLearning = "https://learning.vendor.example/login?redirectFrom=/home";
        public static string ProductWebLearning
        {
            get
            {
                return productWebLearning;
            }
        }
        private const string avaplaceLink = "https://portal.example";
        public static string AvaHelpdeskLink
        {
            get
            {
                return avaplaceLink;
            }
        }
        private const string avaplaceLinkDemo = "https://demo.portal.example";
        public static string AvaHelpdeskLinkDemo
        {
            get
            {
                return avaplaceLinkDemo;
            }
        }
        public static string AvaPlaceLinkSignup
        {
            get
            {
                return "https://portal.example/signup";
            }
        }
        public static string AvaPlaceLinkDemoSignup
        {
            get
            {
                return "https://demo.portal.example/signup";
            }
        }
        private const string helpdeskAppLink = "/apps/vendor/helpdesk/app";
        /// <summary>
        /// Both helpdesk app links are built by appending path constants to the same base link
        /// constant, so changing that constant moves the app link and the ticket-list link with it.
        /// </summary>
        public static string AvaHelpdeskAppLink
        {
            get
            {
                return avaplaceLink + helpdeskAppLink;
            }
        }
        private const string ticketsListLink = "/tickets/tickets-list";
        public static string AvaHelpdeskAppTicketsListLink
        {
            get
            {
                return avaplaceLink + helpdeskAppLink + ticketsListLink;
            }
        }
        private const string avaHelpdeskHeliosFenixLink = "https://www.vendor.example/ava-helpdesk";
        public static string AvaHelpdeskHeliosFenixLink
        {
            get
            {
                return avaHelpdeskHeliosFenixLink;
            }
        }
        public static bool newSessionFormat = false;

        #region AppClosing --- must be in Globals, Models have trouble accessing stuff in other Namespaces
        /// <summary>
        /// Set only by the private constructor: it is null until Globals.Instance is first
        /// accessed, and afterwards it always returns that one ClosingDevice.
        /// </summary>
        public static ClosingDevice closingDevice { get; private set; }
        #endregion
        #endregion
        #region UpdateServicePart
        /// <summary>
        /// A plain static flag, false until some caller sets it; the getter performs no check of
        /// its own.
        /// </summary>
        private static bool isUpdateServiceLicensed = false;
        public static bool IsUpdateServiceLicensed
        {
            get { return isUpdateServiceLicensed; }
            set { isUpdateServiceLicensed = value; }
        }
        private static string customerID = string.Empty;
        public static string CustomerID
        {
            get { return customerID; }
            set {customerID=value; }
        }
        /// <summary>
        /// Derived on every read from CustomerID. A numeric id is zero-padded to five digits and
        /// prefixed with "11", so "42" gives "1100042" and "123456" gives "11123456", since PadLeft
        /// never truncates. A non-numeric or empty id gives an empty string.
        /// </summary>
        public static string CustomerHotlineId
        {
            get
            {
                string customerHotlineId = string.Empty;
                int customerIDNumber;
                if (int.TryParse(customerID, out customerIDNumber))
                {
                    customerHotlineId = "11" + customerIDNumber.ToString().PadLeft(5, '0');
                }
                return customerHotlineId;
            }
        }
        #endregion
        #region FenixMainProductInstallationPart
        /// <summary>
        /// The main-product install path is empty, and its drive type and MSI install state below
        /// are Unknown, until installation code sets them.
        /// </summary>
        private static string installedProductTargetPathFenix = string.Empty;
        public static string InstalledProductTargetPathFenix
        {
          get { return installedProductTargetPathFenix; }
          set {installedProductTargetPathFenix =value; }
        }
        private static DriveType installedProductTargetPathDriveType = System.IO.DriveType.Unknown;
        public static DriveType InstalledProductTargetPathDriveType
        {
            get {return installedProductTargetPathDriveType;}
            set { installedProductTargetPathDriveType = value; }
        }
        private static MsiInstallState mainProductInstallState = MsiInstallState.Unknown;
        public static MsiInstallState MainProductInstallState
        {
            get { return mainProductInstallState; }
            set { mainProductInstallState = value; }
        }
        private static bool serverSourceAdminClientInstallType = false;
        // server - true, client - false
        public static bool ServerSourceAdminClientInstallType
        {
          get { return serverSourceAdminClientInstallType; }
          set {serverSourceAdminClientInstallType=value; }
        }
        #endregion

        #region IDMInstallationPart
        /// <summary>
        /// The IDM values mirror the main-product ones: an empty path, then Unknown drive type and
        /// Unknown install state until set.
        /// </summary>
        private static string installedProductTargetPathIDM = string.Empty;
        public static string InstalledProductTargetPathIDM
        {
            get
            {
                return installedProductTargetPathIDM;
            }
            set
            {
                installedProductTargetPathIDM = value;
            }
        }
        private static DriveType idmTargetPathDriveType = DriveType.Unknown;
        public static DriveType IdmTargetPathDriveType
        {
            get { return idmTargetPathDriveType; }
            set { idmTargetPathDriveType = value; }
        }
        private static MsiInstallState idmProductInstallState = MsiInstallState.Unknown;
        public static MsiInstallState IdmProductInstallState
        {
            get { return idmProductInstallState; }
            set { idmProductInstallState = value; }
        }
        private const string teamViewerQsFileName = "TeamViewerQS.exe";
        public static string TeamViewerQsFileName
        {
            get { return teamViewerQsFileName; }
        }


        #endregion IDMInstallationPart


        /// <summary>
        /// global getter for FenixSpolecnySpoustecFenixVersionNumber
        /// </summary>
        public static string getVersionNumberString()
        {
            // The major number is written without padding and the minor is padded to two digits,
            // so version 3.5 gives "305" and 12.10 gives "1210".
            return Assembly.GetExecutingAssembly().GetName().Version.Major.ToString("0") +
                       Assembly.GetExecutingAssembly().GetName().Version.Minor.ToString("00");
        }
        #region DbFenix
        /// <summary>
        /// IsSqlServer selects which SQL dialect DbSettings uses, Oracle when false; the connection
        /// string may be null.
        /// </summary>
        public string? DbConnectionString { get; set; }
        public bool IsSqlServer { get; set; }
		public bool DbContextModelCreated { get; set; }
		public string PathFenixConnectionFile { get; set; }

        /// <summary>
        /// global prihlášený uživatel do Fenixu;
        /// </summary>
        public string LoginPrihlasenehoUzivatele { get; set; }
        /// <summary>
        /// Omezení moduly přihlášenému uživateli dle rozdělení v SAU
        /// </summary>
        public List<ModulPrihlasenehoUzivatele> ModulyPrihlasenehoUzivatele { get; set; }
        /// <summary>
        /// verze DB Fenix pro poslední spuštění
        /// </summary>
        public List<CisloVerzeDbFenix> CisloVerzeDatabazeFenix { get; set; }

        /// <summary>
        /// DbSettings treats a null ConnectionInfo as "no database user" and skips its reads and
        /// user-specific writes. It also caches the looked-up IdUziv here, so replacing this object
        /// makes the next settings call look the id up again.
        /// </summary>
        private Syvafen.Fenix.SpolecneKlient.SpojeniDb.ConnectionInfo connectionInfo;
        public Syvafen.Fenix.SpolecneKlient.SpojeniDb.ConnectionInfo ConnectionInfo
        {
            get => this.connectionInfo;
            set => this.connectionInfo = value;
        }
        /// <summary>
        /// Stings. The actual server, not listed in the connection string
        /// </summary>
        private string sessionData;
        public string SessionData
        {
            get => this.sessionData;
            set => this.sessionData = value;
        }
        #endregion
        #region BackupRestore
        private bool backupDbIsRunning;
        public bool BackupDbIsRunning
        {
            get { return backupDbIsRunning; }
            set { backupDbIsRunning = value; }
        }
        private bool restoreDbIsRunning;
        public bool RestoreDbIsRunning
        {
            get { return restoreDbIsRunning; }
            set { restoreDbIsRunning = value; }
        }

        #endregion BackupRestore
        /// <summary>
        /// Private, so the only instance is the one the lazy field creates through Instance.
        /// </summary>
        private Globals()
        {
            closingDevice = new ClosingDevice();
        }

        /// <summary>
        /// Lazy&lt;T&gt; in its default mode runs the factory once even when the first accesses
        /// race, so exactly one Globals and one ClosingDevice are created.
        /// </summary>
        private static readonly Lazy<Globals> lazy =
            new Lazy<Globals>(() => new Globals());

        public static Globals Instance
        {
            get
            {
                return lazy.Value;
            }
        }
    }
}
