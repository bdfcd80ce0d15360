namespace Syvafen.Fenix.Pohl.ComInterfaces {
    /// <summary>
    /// Audit reports. The ico parameters are passed as COM CURRENCY.
    /// </summary>
    public interface IAuditorskeSestavy {
        /// <param name="header">Vraci popis a hlavicka sestavy A-101</param>
        [System.Runtime.InteropServices.ComVisible(true)]
        string GenerateA101([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico, short rok, string typPohledavkyIdSeznam, System.DateTime kDatu, bool anonymize, out string header);
        /// <param name="header">Vraci popis a hlavicka sestavy A-102</param>
        [System.Runtime.InteropServices.ComVisible(true)]
        string GenerateA102([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico, short rok, string typPohledavkyIdSeznam, bool anonymize, out string header);
        /// <param name="header">Vraci popis a hlavicka sestavy A-103</param>
        [System.Runtime.InteropServices.ComVisible(true)]
        string GenerateA103(Syvafen.Fenix.Pohl.Reports.Filters.EnA103Variant varianta, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico, short rok, Syvafen.Fenix.Pohl.Reports.Filters.AuditorskeSestavyFiltrA103 filtr, bool anonymize, out string header);
        /// <param name="header">Vraci popis a hlavicka sestavy A-104</param>
        [System.Runtime.InteropServices.ComVisible(true)]
        string GenerateA104([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico, short rok, Syvafen.Fenix.Pohl.Reports.Filters.AuditorskeSestavyFiltrA104 filtr, out string header);
        /// <summary>
        /// Zastaví aktuální tisk.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        void DoCancel();
    }
}
