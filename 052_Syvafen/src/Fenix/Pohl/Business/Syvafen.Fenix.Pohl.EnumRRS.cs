/*
 * Integer-backed enums whose explicit numbers are the values the code works with. Platce reads and
 * writes EnTypPlatce through the typ_dluz column, so renumbering a member changes how stored rows
 * are read.
 */
namespace Syvafen.Fenix.Pohl.Business {
    public enum EnOcplatStav : int {
        PorizenoRucne = 0,
        VygenerovanoUzaverkou = 1,
        VygenerovanoUzaverkouUpraveno = 2,
    }
    public enum EnPohledavkaZpusobUhrady : int {
        /// <summary>
        /// The numbers are not contiguous: -1 and 99 bracket the set, and 3 and 5 to 9 are unused.
        /// </summary>
        Neuvedeno = -1,
        BankovniPrevod = 0,
        Slozenka = 1,
        Pokladna = 2,
        SIPO = 4,
        ZeMzdy = 10,
        Vse = 99,
    }
    public enum EnReportOptionGroupKey : int {
        Platce = 0,
        TypPohledavky = 1,
        Pohledavka = 2,
        TypPredpisu = 3,
        VariabilniSymbol = 4,
    }
    public enum EnTypPlatce : int {
        PravnickaOsoba = 0,
        FyzickaOsoba = 1,
    }
    public enum InsolvencniRejstrikStav : int {
        NEZJIŠTĚNO = -1,
        NEMÁ_ZÁPIS = 0,
        MYLNÝ_ZÁP = 1,
        NEVYRIZENA = 2,
        OBZIVLA = 3,
        ODSKRTNUTA = 4,
        VYRIZENA = 5,
        PRAVOMOCNA = 6,
        KONKURS = 7,
        ZRUŠENO_VS = 8,
        KPO_ZRUŠ = 9,
        ÚPADEK = 10,
        REORGANIZACE = 11,
        ODDLUŽENÍ = 12,
        MORATORIUM = 13,
        NEVYR_POST = 14,
    }
}
