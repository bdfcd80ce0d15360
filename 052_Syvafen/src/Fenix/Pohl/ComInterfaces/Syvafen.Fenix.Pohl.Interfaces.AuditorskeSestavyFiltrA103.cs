/*
 * Filter settings for report A-103 exposed to COM. Type ids come as one string, alongside predpis
 * due-date and payment-date ranges, a payment method, and switches for joint payers and balances.
 * GetFiltrDescription is the only read-only member.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAuditorskeSestavyFiltrA103 {
        string TypPohledavkyIdSeznam {
            get;
            set;
        }
        bool SdruzeniPlatci {
            get;
            set;
        }
        System.DateTime PredpisSplatnostOd {
            get;
            set;
        }
        System.DateTime PredpisSplatnostDo {
            get;
            set;
        }
        System.DateTime SplatkaUhradaOd {
            get;
            set;
        }
        System.DateTime SplatkaUhradaDo {
            get;
            set;
        }
        /// <summary>
        /// EnPohledavkaZpusobUhrady also carries Vse = 99 and Neuvedeno = -1 besides the concrete
        /// methods.
        /// </summary>
        Syvafen.Fenix.Pohl.Business.EnPohledavkaZpusobUhrady ZpusobUhrady {
            get;
            set;
        }
        bool ZahrnoutNuloveZustatky {
            get;
            set;
        }
        Syvafen.Fenix.Pohl.Reports.Filters.EnZahrnoutZustatky ZahrnoutZustatky {
            get;
            set;
        }
        string GetFiltrDescription {
            get;
        }
    }
}
