namespace Syvafen.Fenix.Pohl.ComInterfaces {
    /// <summary>
    /// Configuration for the current VS, loaded for one IČ.
    /// </summary>
    public interface IConfiguration {
        /// <summary>
        /// IČ aktualní VS.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        decimal Ic {
            // Marshalled as COM CURRENCY.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
            get;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool PohledavkaTextPovinnost {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool OcPlatbaTextPovinnost {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool ZaokrouhlenyKoeficDPH {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        int DPHZaokrouhliNa {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool OpravnePol_DO2012 {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool PrepisovaniVs {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        string VymahaniSabl11 {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool NezobrazKsNaSlozenku {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        short PocetLetProVytvareniPrazdneKarty {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool UmorovatNesparavanaUpusteniOdNejnovejsichPredpisu {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool GenerovatOpBezVazbyNaUca {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool GenerovatVratkuPodleBeznychPredpisu {
            get;
            set;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        bool ShowOnlyCurrentYearAtStavPohledavky {
            get;
            set;
        }
        /// <summary>
        /// Načte konfiguraci z databáze.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void Nacist([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ic);
        /// <summary>
        /// Uloží konfiguraci do databáze.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void Ulozit();
        /// <summary>
        /// Načte z konfigurace nastavení strigovou hodnotu paramName.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        string GetGeneralParameterString(string paramName, string defaultValue);
        /// <summary>
        /// Nastaví strigovou hodnotu paramName na hodnotu paramValue
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void SetGeneralParameterString(string paramName, string value);
        /// <summary>
        /// Načte z konfigurace nastavení booleanovskou hodnotu paramName.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        bool GetGeneralParameterBoolean(string paramName, bool defaultValue);
        /// <summary>
        /// Nastaví booleanovskou hodnotu paramName na hodnotu paramValue
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void SetGeneralParameterBoolean(string paramName, bool value);
        /// <summary>
        /// Načte z konfigurace nastavení decimálovskou hodnotu paramName.
        /// </summary>
        /// <param name="paramName">Název parametru, pro který se má hodnota načíst</param>
        /// <param name="defaultValue">Výchozí hodnota parametru</param>
        [System.Runtime.InteropServices.ComVisible(true)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
        decimal GetGeneralParameterDecimal(string paramName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal defaultValue);
        /// <summary>
        /// Nastaví decimalovskou hodnotu paramName na hodnotu paramValue
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void SetGeneralParameterDecimal(string paramName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal value);
        /// <summary>
        /// Načte z konfigurace nastavení int hodnotu paramName.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        int GetGeneralParameterInt(string paramName, int defaultValue);
        /// <summary>
        /// Nastaví int hodnotu paramName na hodnotu paramValue
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void SetGeneralParameterInt(string paramName, int value);
        /// <summary>
        /// Vrací true, pokud je pro daný typ pohledávky vypnuto použití číselníku ročních poplatků
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        bool NepouzivatCiselnikRocnichPoplatkuGet(int typPohledavky);
        /// <summary>
        /// Nastavi, zda se pro danný typ pohledávky nepoužívá číselník ročních poplatků
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void NepouzivatCiselnikRocnichPoplatkuSet(int typPohledavky, bool newValue);
    }
}
