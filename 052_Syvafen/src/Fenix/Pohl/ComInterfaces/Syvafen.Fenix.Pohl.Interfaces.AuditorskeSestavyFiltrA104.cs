/*
 * Filter settings for report A-104. They mirror the A-103 filter but lack SdruzeniPlatci,
 * ZahrnoutNuloveZustatky and ZahrnoutZustatky, so only the ranges and payment method remain.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAuditorskeSestavyFiltrA104 {
        string TypPohledavkyIdSeznam {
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
        Syvafen.Fenix.Pohl.Business.EnPohledavkaZpusobUhrady ZpusobUhrady {
            get;
            set;
        }
        string GetFiltrDescription {
            get;
        }
    }
}
