using System;

namespace Syvafen.Core.Data
{
    /// <summary>
    ///     Konfigurace aplikace.
    /// </summary>
    public sealed class ApplicationConfig
    {
        private const string ConfigSectionName = "AppConfiguration";
        private const string EGonUrlElementName = "EGonURL";
        private const string EGonTimeoutElementName = "EGonTimeout";
        private const string LogovatZpravyIszrElementName = "LogovatZpravyISZR";
        private const string AdresarLogovaniIszrElementName = "AdresarLogovaniISZR";
        private const string VytvaretTraceLogyElementName = "VytvaretTraceLogy";
        private const string AdresarLogovaniTraceLoguElementName = "AdresarZapisuTraceLogu";
        private const string AdresarSouboruRuianElementName = "AdresarSouboruRUIAN";
        private const string PovolitAiseoElementName = "PovolitAiseo";
        private const string PridatDatumNarozeniDoklad = "PridatDatumNarozeniDoklad";
        private const string DbUdajuRorElement = "DbUdajuRor";
        private const string AISVElementName = "AISV";
        private const string AISVMaxElementName = "AISVMax";

        private readonly string _configFilePath;

        private int _eGonTimeout;
        private bool _logovatZpravyIszr;
        private bool _povolitAiseo;
        private string _DbUdajuRor = string.Empty;
        private string _eGonUrl = string.Empty;
        private string _adresarLogovaniIszr;
        private string _adresarSouboruRuian = string.Empty;
        private bool _logovatTrace;
        private string _adresarLogovaniTrace;
        private bool _pridatParametryDatumNarozeniDoklad;

        private bool _aisv;
        /// <summary>
        /// 100 is the lower bound enforced by AISVMax.
        /// </summary>
        private int _aisvMax = 100;

        /// <summary>
        ///     Konstruktor.
        /// </summary>
        public ApplicationConfig()
        {
            // Each instance reads the configuration again, so creating one costs a file read.
            ReadConfigValues();
        }

        /// <summary>
        ///     Konstruktor v rámci konkrétího filepath k app.configu
        /// </summary>
        public ApplicationConfig(string filePath)
        {
            _configFilePath = filePath;
            ReadConfigValues();
        }

        /// <summary>
        ///     Nazvy db pro pripojeni k RORu (nutno zjistit podle appconfigu EgonServices)
        ///     db1-nazevDB#db2-nazevDB
        /// </summary>
        public string DbUdajuRor
        {
            get { return _DbUdajuRor; }
            set { _DbUdajuRor = value; }
        }

        /// <summary>
        ///     Url adresa Egonu.
        ///     Pouze pro komunikaci pres webove sluzby SOAP.
        /// </summary>
        public string EGonURL
        {
            get { return _eGonUrl; }
            set { _eGonUrl = value; }
        }

        /// <summary>
        ///     Timeout volani Egonu. Default 120 sekund.
        /// </summary>
        public int EGonTimeout
        {
            get
            {
                // 0, meaning missing or unparseable in the configuration, falls back to 120
                // seconds, and that value is also kept for saving.
                if (_eGonTimeout == 0)
                {
                    _eGonTimeout = 120;
                }
                return _eGonTimeout;
            }
            set { _eGonTimeout = value; }
        }

        /// <summary>
        ///     Prepinac, zda ukladat zpravy Egonu do adresare. Default false.
        /// </summary>
        public bool LogovatZpravyISZR
        {
            get { return _logovatZpravyIszr; }
            set { _logovatZpravyIszr = value; }
        }

        /// <summary>
        ///     Prepinac, zda povolit komunikaci s Egonem. Default false.
        /// </summary>
        public bool PovolitAiseo
        {
            get { return _povolitAiseo; }
            set { _povolitAiseo = value; }
        }

        /// <summary>
        ///     Cesta k adresari, kam se ukladaji zpravy komunikace s Egonem
        /// </summary>
        public string AdresarLogovaniISZR
        {
            get { return _adresarLogovaniIszr; }
            set { _adresarLogovaniIszr = value; }
        }

        /// <summary>
        ///     Prepínaè, zda povolit logovani.
        /// </summary>
        public bool VytvaretTraceLogy
        {
            get { return _logovatTrace; }
            set { _logovatTrace = value; }
        }

        /// <summary>
        ///     Cesta k adresari, kam se ukladaji zpravy komunikace TraceLogu
        /// </summary>
        public string AdresarLogovaniTraceLogu
        {
            get { return _adresarLogovaniTrace; }
            set { _adresarLogovaniTrace = value; }
        }

        /// <summary>
        ///     Cesta k adresari pro zápis souboru z RUIANu.
        /// </summary>
        public string AdresarSouboruRUIAN
        {
            get { return _adresarSouboruRuian; }
            set { _adresarSouboruRuian = value; }
        }

        /// <summary>
        ///     Implicitní hodnota false. Pokud je true, pak se při odesílání zprávy na ISZR za pole DatumVydaniDokladu doplní
        ///     datumy narození uživatele.
        /// </summary>
        public bool PridatParametryDatumNarozeniDoklad
        {
            get { return _pridatParametryDatumNarozeniDoklad; }
            set { _pridatParametryDatumNarozeniDoklad = value; }
        }

        /// <summary>
        ///     Zda se má používat agenda AISV pro hromadné docházení. Pokud je false, pak se nemají použít tyto čísla AIFO.
        /// </summary>
        public bool AISV
        {
            get { return _aisv; }
            set { _aisv = value; }
        }

        /// <summary>
        ///     Maximální velikost AIS zprávy u jedné WS
        /// </summary>
        public int AISVMax
        {
            get
            {
                // Clamped into 100 to 1000 on read as well, in case the field was set without
                // going through the setter.
                if (_aisvMax < 100)
                {
                    _aisvMax = 100;
                }
                if (_aisvMax > 1000)
                {
                    _aisvMax = 1000;
                }
                return _aisvMax;
            }
            set
            {
                // Out-of-range values reset to 100 instead of clamping: 1500 becomes 100, not
                // 1000.
                if (value >= 100 && value <= 1000)
                {
                    _aisvMax = value;
                }
                else
                {
                    _aisvMax = 100;
                }
            }
        }

        /// <summary>
        ///     Metoda, která načítá hodnoty z konfiguračního souboru.
        /// </summary>
        private void ReadConfigValues()
        {
            Config cfg = string.IsNullOrEmpty(_configFilePath) ? new Config() : new Config(_configFilePath);

            string value = cfg.GetNotEncryptedParameterValue(ConfigSectionName, LogovatZpravyIszrElementName);
            // A missing value means false; text that is not "true" or "false" throws
            // FormatException.
            _logovatZpravyIszr = !string.IsNullOrEmpty(value) && Convert.ToBoolean(value);

            value = cfg.GetNotEncryptedParameterValue(ConfigSectionName, PovolitAiseoElementName);
            _povolitAiseo = !string.IsNullOrEmpty(value) && Convert.ToBoolean(value);

            value = cfg.GetNotEncryptedParameterValue(ConfigSectionName, VytvaretTraceLogyElementName);
            _logovatTrace = !string.IsNullOrEmpty(value) && Convert.ToBoolean(value);

            _eGonUrl = cfg.GetNotEncryptedParameterValue(ConfigSectionName, EGonUrlElementName);
            _adresarSouboruRuian = cfg.GetNotEncryptedParameterValue(ConfigSectionName, AdresarSouboruRuianElementName);
            _adresarLogovaniIszr = cfg.GetNotEncryptedParameterValue(ConfigSectionName, AdresarLogovaniIszrElementName);
            _adresarLogovaniTrace = cfg.GetNotEncryptedParameterValue(ConfigSectionName, AdresarLogovaniTraceLoguElementName);
            // A failed parse leaves 0, which the EGonTimeout getter then turns into 120.
            Int32.TryParse(cfg.GetNotEncryptedParameterValue(ConfigSectionName, EGonTimeoutElementName), out _eGonTimeout);

            value = cfg.GetNotEncryptedParameterValue(ConfigSectionName, PridatDatumNarozeniDoklad);
            _pridatParametryDatumNarozeniDoklad = !string.IsNullOrEmpty(value) && Convert.ToBoolean(value);

            _DbUdajuRor = cfg.GetNotEncryptedParameterValue(ConfigSectionName, DbUdajuRorElement);

            value = cfg.GetNotEncryptedParameterValue(ConfigSectionName, AISVElementName);
            _aisv = !string.IsNullOrEmpty(value) && Convert.ToBoolean(value);

            int aisvMaxTemp;
            value = cfg.GetNotEncryptedParameterValue(ConfigSectionName, AISVMaxElementName);
            // A missing or non-numeric value keeps the default of 100.
            if (!string.IsNullOrEmpty(value) && int.TryParse(value, out aisvMaxTemp))
            {
                AISVMax = aisvMaxTemp;
            }
        }

        /// <summary>
        ///     Metoda, která zapisuje hodnoty do konfiguračního souboru.
        /// </summary>
        private void WriteConfigValues()
        {
            // PovolitAiseo is not written, so changes to it are lost when saving.
            Config cfg = string.IsNullOrEmpty(_configFilePath) ? new Config() : new Config(_configFilePath);

            cfg.SetParametrValue(ConfigSectionName, EGonUrlElementName, false, EGonURL);
            cfg.SetParametrValue(ConfigSectionName, LogovatZpravyIszrElementName, false, LogovatZpravyISZR.ToString());
            cfg.SetParametrValue(ConfigSectionName, AdresarSouboruRuianElementName, false, AdresarSouboruRUIAN);
            cfg.SetParametrValue(ConfigSectionName, AdresarLogovaniIszrElementName, false, AdresarLogovaniISZR);
            cfg.SetParametrValue(ConfigSectionName, EGonTimeoutElementName, false, Convert.ToString(EGonTimeout));
            cfg.SetParametrValue(ConfigSectionName, VytvaretTraceLogyElementName, false, VytvaretTraceLogy.ToString());
            cfg.SetParametrValue(ConfigSectionName, AdresarLogovaniTraceLoguElementName, false, AdresarLogovaniTraceLogu);
            cfg.SetParametrValue(ConfigSectionName, DbUdajuRorElement, false, DbUdajuRor);
            cfg.SetParametrValue(ConfigSectionName, AISVElementName, false, AISV.ToString());
            cfg.SetParametrValue(ConfigSectionName, AISVMaxElementName, false, Convert.ToString(AISVMax));
            cfg.SetParametrValue(ConfigSectionName, PridatDatumNarozeniDoklad, false, PridatParametryDatumNarozeniDoklad.ToString());
        }

        /// <summary>
        ///     Metoda pro uložení hodnot do konfiguračního souboru.
        /// </summary>
        public void Ulozit()
        {
            WriteConfigValues();
        }
    }
}
