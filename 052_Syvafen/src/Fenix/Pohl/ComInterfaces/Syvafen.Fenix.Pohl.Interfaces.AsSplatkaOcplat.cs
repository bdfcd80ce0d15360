/*
 * Read-only COM view of one pairing of a splatka with an ocplat. It exposes both ids, the amount,
 * flags and both linked objects, and Ulozit is its only write member.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAsSplatkaOcplat {
        int IdAsSplatkaOcplat {
            get;
        }
        int SplatkaId {
            get;
        }
        int OcplatId {
            get;
        }
        decimal Castka {
            get;
        }
        short Flagy {
            get;
        }
        Syvafen.Fenix.Pohl.Business.Ocplat Ocplat {
            get;
        }
        Syvafen.Fenix.Pohl.Business.Splatka Splatka {
            get;
        }
        void Ulozit();
    }
}
