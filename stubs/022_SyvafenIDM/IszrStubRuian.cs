// Stand-in for the ISZR gateway, the base register of addresses (RUIAN): answers IszrRuianCtiPrvekAdresniMisto2 from
// the address points held in adresy.txt, found by the code that the request carries; a code it does not hold gets
// CHYBA and no address. IszrRuianVyhledejPrvekAdresniMisto2 searches the same address points by the conditions the
// request carries; IszrRuianSouboryDat and IszrRuianSouboryZmen answer whether soubory_ruian.txt holds files of the
// requested exchange format (changes: from the requested date on). What they do not find gets CHYBA / NENALEZENO.
using System;
using System.IO;
using System.Linq;
using System.Text;
using Dat = Syvafen.KZR.ISZR.RuianSouboryDat;
using Hledej = Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2;
using Ruian = Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2;
using Zmen = Syvafen.KZR.ISZR.RuianSouboryZmen;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        partial void SluzbyRuian()
        {
            sluzby["IszrRuianVyhledejPrvekAdresniMisto2"] = body => Odpoved<Hledej.RuianVyhledejPrvekAdresniMisto2Type, Hledej.RuianVyhledejPrvekAdresniMisto2ResponseType>(body, "IszrRuianVyhledejPrvekAdresniMisto2", VyhledejAdresniMista);
            sluzby["IszrRuianSouboryDat"] = body => Odpoved<Dat.RuianSouboryDatType, Dat.RuianSouboryDatResponseType>(body, "IszrRuianSouboryDat", SouboryDat);
            sluzby["IszrRuianSouboryZmen"] = body => Odpoved<Zmen.RuianSouboryZmenType, Zmen.RuianSouboryZmenResponseType>(body, "IszrRuianSouboryZmen", SouboryZmen);
        }

        /// <summary>
        /// Address points of adresy.txt that meet every condition of the request (names without regard to case); the
        /// further columns: type of house number (1 popisné, 2 evidenční);letter of the orientation number;city district;building code.
        /// </summary>
        public Hledej.RuianVyhledejPrvekAdresniMisto2ResponseType VyhledejAdresniMista(Hledej.RuianVyhledejPrvekAdresniMisto2Type zadost)
        {
            Hledej.AdresniMistoPodminkaType p = zadost.Zadost?.RuianVyhledejPrvekAdresniMisto2Data?.Podminka ?? new Hledej.AdresniMistoPodminkaType();
            Hledej.StavebniObjektType so = p.StavebniObjekt ?? new Hledej.StavebniObjektType();
            Func<string, string, bool> shoda = (hledane, hodnota) => string.IsNullOrEmpty(hledane) || string.Equals(hledane, hodnota, StringComparison.OrdinalIgnoreCase);
            Func<bool, int, string, bool> cislo = (zadano, hledane, hodnota) => !zadano || hodnota == hledane.ToString();
            Hledej.AdresniMistoType[] nalezena = Radky("adresy.txt")
                .Where(a => shoda(so.CastObce?.Obec?.Nazev, a[2]) && shoda(so.CastObce?.Nazev, a[3]) && shoda(p.Ulice?.Nazev, a[4])
                    && cislo(p.CisloDomovniSpecified, p.CisloDomovni, a[5]) && cislo(p.CisloOrientacniSpecified, p.CisloOrientacni, a[6])
                    && cislo(p.PscSpecified, p.Psc, a[7]) && cislo(so.TypStavebnihoObjektuKodSpecified, so.TypStavebnihoObjektuKod, a[8])
                    && shoda(p.CisloOrientacniPismeno, a[9]) && shoda(so.Momc?.Nazev, a[10]) && cislo(so.KodSpecified, so.Kod, a[11]))
                .Select(a => new Hledej.AdresniMistoType
                {
                    Kod = int.Parse(a[0]),
                    CisloDomovni = int.Parse(a[5]),
                    CisloOrientacni = a[6].Length == 0 ? 0 : int.Parse(a[6]),
                    CisloOrientacniPismeno = a[9].Length == 0 ? null : a[9],
                    Psc = int.Parse(a[7]),
                    Ulice = a[4].Length == 0 ? null : new Hledej.UliceType { Nazev = a[4] },
                    StavebniObjekt = new Hledej.StavebniObjektType
                    {
                        Kod = int.Parse(a[11]),
                        KodSpecified = true,
                        TypStavebnihoObjektuKod = int.Parse(a[8]),
                        TypStavebnihoObjektuKodSpecified = true,
                        CastObce = new Hledej.CastObceType { Nazev = a[3], Obec = new Hledej.ObecType { Nazev = a[2], Okres = new Hledej.OkresType { Nazev = a[1] } } },
                        Momc = a[10].Length == 0 ? null : new Hledej.MomcType { Nazev = a[10] }
                    }
                }).ToArray();
            Hledej.StatusType status = new Hledej.StatusType { VysledekKod = nalezena.Length == 0 ? Hledej.VysledekKodType.CHYBA : Hledej.VysledekKodType.OK };
            if (nalezena.Length == 0)
                status.VysledekDetail = new[] { new Hledej.StatusTypeVysledekDetail { VysledekSubKod = Hledej.VysledekSubKodType.NENALEZENO, VysledekPopis = "Adresní místo podle zadaných podmínek neexistuje.", Puvodce = new Hledej.SystemType { Item = Hledej.SystemTypeRegistr.RUIAN } } };
            return new Hledej.RuianVyhledejPrvekAdresniMisto2ResponseType
            {
                OdpovedInfo = new Hledej.OdpovedInfoType { CasOdpovedi = DateTime.Now, Status = status, AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId, IszrZadostId = Guid.NewGuid().ToString() },
                RuianOdpoved = nalezena.Length == 0 ? null : new Hledej.RuianVyhledejPrvekAdresniMisto2ResponseTypeRuianOdpoved
                {
                    RuianVyhledejPrvekAdresniMisto2DataResponse = new Hledej.RuianVyhledejPrvekAdresniMisto2DataResponseType { AdresniMista = nalezena }
                }
            };
        }

        /// <summary>Whether soubory_ruian.txt (exchange format;date;file name) holds a file of the format dated from the date on.</summary>
        private bool JsouSouboryRuian(string format, DateTime od)
        {
            return Radky("soubory_ruian.txt").Any(f => f[0] == format && DateTime.Parse(f[1]) >= od.Date);
        }

        public Dat.RuianSouboryDatResponseType SouboryDat(Dat.RuianSouboryDatType zadost)
        {
            string format = zadost.Zadost?.RuianSouboryDatData?.TypVymennehoFormatu.ToString();
            bool nalezeno = JsouSouboryRuian(format, DateTime.MinValue);
            Dat.StatusType status = new Dat.StatusType { VysledekKod = nalezeno ? Dat.VysledekKodType.OK : Dat.VysledekKodType.CHYBA };
            if (!nalezeno)
                status.VysledekDetail = new[] { new Dat.StatusTypeVysledekDetail { VysledekSubKod = Dat.VysledekSubKodType.NENALEZENO, VysledekPopis = "Soubory dat " + format + " nejsou k dispozici.", Puvodce = new Dat.SystemType { Item = Dat.SystemTypeRegistr.RUIAN } } };
            return new Dat.RuianSouboryDatResponseType
            {
                OdpovedInfo = new Dat.OdpovedInfoType { CasOdpovedi = DateTime.Now, Status = status, AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId, IszrZadostId = Guid.NewGuid().ToString() }
            };
        }

        public Zmen.RuianSouboryZmenResponseType SouboryZmen(Zmen.RuianSouboryZmenType zadost)
        {
            string format = zadost.Zadost?.RuianSouboryZmenData?.TypVymennehoFormatu.ToString();
            DateTime od = zadost.Zadost?.RuianSouboryZmenData?.DatumOd ?? DateTime.MinValue;
            bool nalezeno = JsouSouboryRuian(format, od);
            Zmen.StatusType status = new Zmen.StatusType { VysledekKod = nalezeno ? Zmen.VysledekKodType.OK : Zmen.VysledekKodType.CHYBA };
            if (!nalezeno)
                status.VysledekDetail = new[] { new Zmen.StatusTypeVysledekDetail { VysledekSubKod = Zmen.VysledekSubKodType.NENALEZENO, VysledekPopis = "Soubory změn " + format + " od " + od.ToString("d.M.yyyy") + " nejsou k dispozici.", Puvodce = new Zmen.SystemType { Item = Zmen.SystemTypeRegistr.RUIAN } } };
            return new Zmen.RuianSouboryZmenResponseType
            {
                OdpovedInfo = new Zmen.OdpovedInfoType { CasOdpovedi = DateTime.Now, Status = status, AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId, IszrZadostId = Guid.NewGuid().ToString() }
            };
        }

        /// <summary>Address points of adresy.txt: code;district;municipality;part of municipality;street;house number;orientation number;postcode.</summary>
        public Ruian.RuianCtiPrvekAdresniMisto2ResponseType AdresniMisto(Ruian.RuianCtiPrvekAdresniMisto2Type zadost)
        {
            int kod = zadost.Zadost?.RuianCtiPrvekAdresniMisto2Data?.Kod ?? 0;
            string[] a = Radky("adresy.txt").FirstOrDefault(f => int.Parse(f[0]) == kod);
            Ruian.RuianCtiPrvekAdresniMisto2ResponseType odpoved = new Ruian.RuianCtiPrvekAdresniMisto2ResponseType
            {
                OdpovedInfo = new Ruian.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Ruian.StatusType { VysledekKod = a == null ? Ruian.VysledekKodType.CHYBA : Ruian.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
            if (a == null)
                return odpoved;
            odpoved.RuianOdpoved = new Ruian.RuianCtiPrvekAdresniMisto2ResponseTypeRuianOdpoved
            {
                RuianCtiPrvekAdresniMisto2DataResponse = new Ruian.RuianCtiPrvekAdresniMisto2DataResponseType
                {
                    AdresniMisto = new Ruian.AdresniMistoType
                    {
                        Kod = kod,
                        KodSpecified = true,
                        CisloDomovni = int.Parse(a[5]),
                        CisloDomovniSpecified = true,
                        CisloOrientacni = a[6].Length == 0 ? 0 : int.Parse(a[6]),
                        CisloOrientacniSpecified = a[6].Length > 0,
                        Psc = int.Parse(a[7]),
                        PscSpecified = true,
                        Ulice = a[4].Length == 0 ? null : new Ruian.UliceType { Nazev = a[4] },
                        StavebniObjekt = new Ruian.StavebniObjektType
                        {
                            CastObce = new Ruian.CastObceType
                            {
                                Nazev = a[3],
                                Obec = new Ruian.ObecType { Nazev = a[2], Okres = new Ruian.OkresType { Nazev = a[1] } }
                            }
                        }
                    }
                }
            };
            return odpoved;
        }
    }
}
