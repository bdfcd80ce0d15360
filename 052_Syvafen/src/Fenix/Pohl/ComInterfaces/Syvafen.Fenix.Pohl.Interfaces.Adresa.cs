/*
 * Declares the COM surface of an address: a read-only AdresaId and read-write text, number and
 * date fields. Three methods follow: Naplnit, which takes an address id, and two that return
 * strings. Only declarations appear here, with no behaviour.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAdresa {
        int AdresaId {
            get;
        }
        /// <summary>
        /// An int, so a leading zero cannot be held by this type.
        /// </summary>
        int PSC {
            get;
            set;
        }
        string ObecNazev {
            get;
            set;
        }
        string CastObceNazev {
            get;
            set;
        }
        string UliceNazev {
            get;
            set;
        }
        /// <summary>
        /// House and orientation numbers are numeric (int and short), with their letter suffixes in
        /// the separate Znak strings.
        /// </summary>
        int CisloDomovni {
            get;
            set;
        }
        string CisloDomovniZnak {
            get;
            set;
        }
        short CisloOrientacni {
            get;
            set;
        }
        string CisloOrientacniZnak {
            get;
            set;
        }
        string MestskaCast {
            get;
            set;
        }
        string DodaciPosta {
            get;
            set;
        }
        string POBox {
            get;
            set;
        }
        string TypAdresy {
            get;
            set;
        }
        string CisloBytu {
            get;
            set;
        }
        string OkresNazev {
            get;
            set;
        }
        string Prostrednik {
            get;
            set;
        }
        System.DateTime PlatnostOd {
            get;
            set;
        }
        int IdCentralniRegistr {
            get;
            set;
        }
        int IdLokalniRegistr {
            get;
            set;
        }
        System.DateTime CentralniRegistrAktualizace {
            get;
            set;
        }
        System.DateTime LokalniRegistrAktualizace {
            get;
            set;
        }
        string DorucovaciAdresaPostovniPrihradka {
            get;
            set;
        }
        string DorucovaciAdresaDorucovaciSchanka {
            get;
            set;
        }
        void Naplnit(int adresaId);
        string GetAdresaCislo();
        string AdresaJednoradkova();
    }
}
