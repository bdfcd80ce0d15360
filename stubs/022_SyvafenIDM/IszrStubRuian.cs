// Stand-in for the ISZR gateway, the base register of addresses (RUIAN): answers IszrRuianCtiPrvekAdresniMisto2 from
// the address points held in adresy.txt, found by the code that the request carries; a code it does not hold gets
// CHYBA and no address.
using System;
using System.IO;
using System.Linq;
using System.Text;
using Ruian = Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        /// <summary>Address points of adresy.txt: code;district;municipality;part of municipality;street;house number;orientation number;postcode.</summary>
        public Ruian.RuianCtiPrvekAdresniMisto2ResponseType AdresniMisto(Ruian.RuianCtiPrvekAdresniMisto2Type zadost)
        {
            int kod = zadost.Zadost?.RuianCtiPrvekAdresniMisto2Data?.Kod ?? 0;
            string adresyFile = Path.Combine(Path.GetDirectoryName(dataFile), "adresy.txt");
            string[] a = File.ReadAllLines(adresyFile, Encoding.UTF8).Where(l => l.Trim().Length > 0 && !l.StartsWith("#"))
                .Select(l => l.Split(';')).FirstOrDefault(f => int.Parse(f[0]) == kod);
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
