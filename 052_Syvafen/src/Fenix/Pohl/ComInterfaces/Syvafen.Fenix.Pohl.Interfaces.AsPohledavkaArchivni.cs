namespace Syvafen.Fenix.Pohl.ComInterfaces {
    /// <summary>
    /// Link between a pohledávka frozen at the year-end closing and the one that carries it on in
    /// the new year.
    /// </summary>
    public interface IAsPohledavkaArchivni {
        /// <summary>
        /// Identifikační klíč záznamu.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        int AsPohledavkaArchivniId {
            get;
        }
        /// <summary>
        /// Číslo pohledávky, jejíž stav je zmrazen v rámci uzávěrky předchozího roku.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        int PohledavkaIdArchivni {
            get;
        }
        /// <summary>
        /// Číslo pohledávky, která v novém roce převzala staré údaje.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        int PohledavkaIdNovyRok {
            get;
        }
        /// <summary>
        /// Rok starých údajů.
        /// </summary>
        [System.Runtime.InteropServices.ComVisible(true)]
        short StaryRok {
            get;
        }
    }
}
