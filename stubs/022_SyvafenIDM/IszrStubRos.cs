// Stand-in for the ISZR gateway, the base register of legal persons (ROS): answers IszrRosCtiSeznamIco2 (by ICO
// list), IszrRosCtiIco2 (one ICO) and IszrRosCtiPodleUdaju2 (by ICO, name, legal form or seat) from the companies
// held in firmy.txt, and IszrRosCtiZmeny from the changes held in zmenyros.txt; an ICO, company or change it does
// not hold is answered as not found.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Ros = Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using Ico2 = Syvafen.KZR.ISZR.RosCtiIco2;
using Udaje2 = Syvafen.KZR.ISZR.RosCtiPodleUdaju2;
using Zmeny = Syvafen.KZR.ISZR.RosCtiZmeny;
using Reg = Syvafen.IDM.ISZR;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        partial void SluzbyRos()
        {
            sluzby["IszrRosCtiIco2"] = body => Odpoved<Ico2.RosCtiIco2Type, Ico2.RosCtiIco2ResponseType>(body, "IszrRosCtiIco2", FirmaPodleIco);
            sluzby["IszrRosCtiPodleUdaju2"] = body => Odpoved<Udaje2.RosCtiPodleUdaju2Type, Udaje2.RosCtiPodleUdaju2ResponseType>(body, "IszrRosCtiPodleUdaju2", FirmyPodleUdaju);
            sluzby["IszrRosCtiZmeny"] = body => Odpoved<Zmeny.RosCtiZmenyType, Zmeny.RosCtiZmenyResponseType>(body, "IszrRosCtiZmeny", ZmenyRos);
        }

        /// <summary>Companies of firmy.txt: ICO;name;legal form code.</summary>
        public Ros.RosCtiSeznamIco2ResponseType FirmyPodleIco(Ros.RosCtiSeznamIco2Type zadost)
        {
            string[][] firmy = Radky("firmy.txt");
            int[] ica = zadost.Zadost?.RosCtiSeznamIco2Data?.Ico ?? new int[0];
            string[][] nalezene = ica.Select(ico => firmy.FirstOrDefault(f => int.Parse(f[0]) == ico)).Where(f => f != null).ToArray();
            int[] nenalezena = ica.Where(ico => !firmy.Any(f => int.Parse(f[0]) == ico)).ToArray();

            Ros.RosCtiSeznamIco2DataResponseType data = new Ros.RosCtiSeznamIco2DataResponseType
            {
                AplikacniStatus = new Ros.AplikacniStatusType { VysledekKod = nalezene.Length > 0 ? Ros.VysledekKodType.OK : Ros.VysledekKodType.VAROVANI },
                NalezeneOsoby = nalezene.Length == 0 ? null : new Ros.NalezeneOsobyType
                {
                    Items = nalezene.Select(f => (object)new Ros.PravnickaOsobaResponse2Type
                    {
                        Ico = int.Parse(f[0]),
                        OsobaAgendy = new Ros.OsobaAgendyResponseType
                        {
                            NazevOsoby = new Ros.NazevOsobyResponseType { NazevOsobyUdaj = new Ros.NazevOsobyStavType { Value = f[1] } }
                        },
                        PravniForma = new Ros.PravniFormaStavResponseType { KodPravniFormy = int.Parse(f[2]) }
                    }).ToArray()
                },
                NenalezenaIco = nenalezena.Length == 0 ? null : nenalezena.Select(ico => new Ros.NenalezenaIcoType
                {
                    Ico = ico.ToString(),
                    VysledekDetail = new Ros.VysledekDetailType { VysledekSubKod = Ros.VysledekSubKodRosType.Item4, VysledekPopis = "IČO v registru není." }
                }).ToArray()
            };
            return new Ros.RosCtiSeznamIco2ResponseType
            {
                OdpovedInfo = new Ros.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Ros.StatusType { VysledekKod = Ros.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RosOdpoved = new Ros.RosCtiSeznamIco2ResponseTypeRosOdpoved { RosCtiSeznamIco2DataResponse = data }
            };
        }

        /// <summary>One company of firmy.txt by its ICO: OK, or CHYBA / NENALEZENO when the register does not hold it.</summary>
        public Ico2.RosCtiIco2ResponseType FirmaPodleIco(Ico2.RosCtiIco2Type zadost)
        {
            int ico = zadost.Zadost?.RosCtiIco2Data?.Ico ?? 0;
            bool nalezena = Radky("firmy.txt").Any(f => int.Parse(f[0]) == ico);
            Reg.StatusType status = new Reg.StatusType { VysledekKod = nalezena ? Reg.VysledekKodType.OK : Reg.VysledekKodType.CHYBA };
            if (!nalezena)
                status.VysledekDetail = new[]
                {
                    new Reg.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Reg.VysledekSubKodType.NENALEZENO,
                        VysledekPopis = "IČO " + ico + " v registru není.",
                        Puvodce = new Reg.SystemType { Item = Reg.SystemTypeRegistr.ROS }
                    }
                };
            return new Ico2.RosCtiIco2ResponseType
            {
                OdpovedInfo = new Reg.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = status,
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
        }

        /// <summary>
        /// Companies of firmy.txt (ICO;name;legal form code;seat address point code) that fit every criterion the
        /// request gives: ICO, legal form, a part of the name, the seat among the requested address points. None
        /// found: no persons, and the ROS application status VAROVANI with its detail.
        /// </summary>
        public Udaje2.RosCtiPodleUdaju2ResponseType FirmyPodleUdaju(Udaje2.RosCtiPodleUdaju2Type zadost)
        {
            Udaje2.RosCtiPodleUdaju2DataType filtr = zadost.Zadost?.RosCtiPodleUdaju2Data ?? new Udaje2.RosCtiPodleUdaju2DataType();
            string nazev = filtr.OsobaAgendy?.NazevOsoby;
            List<int> sidla = (zadost.SeznamIdAdres?.AdresniMisto ?? new Udaje2.SeznamIdAdresTypeAdresniMisto[0]).Select(a => a.Value).ToList();
            if (filtr.OsobaAgendy?.AdresaSidla?.Item is int sidlo)
                sidla.Add(sidlo);
            object[] osoby = Radky("firmy.txt")
                .Where(f => (!filtr.IcoSpecified || int.Parse(f[0]) == filtr.Ico)
                    && (!filtr.KodPravniFormySpecified || int.Parse(f[2]) == filtr.KodPravniFormy)
                    && (string.IsNullOrEmpty(nazev) || f[1].IndexOf(nazev, StringComparison.CurrentCultureIgnoreCase) >= 0)
                    && (sidla.Count == 0 || f.Length > 3 && f[3].Length > 0 && sidla.Contains(int.Parse(f[3]))))
                .Select(f => (object)new Udaje2.PravnickaOsobaStavResponse2Type
                {
                    Ico = int.Parse(f[0]),
                    PravniForma = new Udaje2.PravniFormaStavResponseType { KodPravniFormy = int.Parse(f[2]) },
                    OsobaAgendy = new Udaje2.OsobaAgendyHrStavResponseType
                    {
                        NazevOsoby = new Udaje2.NazevOsobyStavType { Value = f[1] },
                        AdresaSidla = f.Length > 3 && f[3].Length > 0 ? new Udaje2.AdresaType { Item = int.Parse(f[3]) } : null
                    }
                }).ToArray();
            Udaje2.AplikacniStatusType aplikacniStatus = new Udaje2.AplikacniStatusType { VysledekKod = osoby.Length > 0 ? Udaje2.VysledekKodType.OK : Udaje2.VysledekKodType.VAROVANI };
            if (osoby.Length == 0)
                aplikacniStatus.VysledekDetail = new[] { new Udaje2.VysledekDetailType { VysledekSubKod = Udaje2.VysledekSubKodRosType.Item4, VysledekPopis = "Osoba dle zadaných údajů v registru není." } };
            return new Udaje2.RosCtiPodleUdaju2ResponseType
            {
                OdpovedInfo = new Udaje2.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Udaje2.StatusType { VysledekKod = Udaje2.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RosOdpoved = new Udaje2.RosCtiPodleUdaju2ResponseTypeRosOdpoved
                {
                    RosCtiPodleUdaju2DataResponse = new Udaje2.RosCtiPodleUdaju2DataResponseType { AplikacniStatus = aplikacniStatus, Items = osoby.Length > 0 ? osoby : null }
                }
            };
        }

        /// <summary>
        /// Changes of zmenyros.txt (change ID;time of change;ICO) read from a change ID or from a time: OK, or CHYBA /
        /// NENALEZENO for a change ID the register does not hold.
        /// </summary>
        public Zmeny.RosCtiZmenyResponseType ZmenyRos(Zmeny.RosCtiZmenyType zadost)
        {
            Zmeny.RosCtiZmenyDataType data = zadost.Zadost?.RosCtiZmenyData;
            int i = Array.IndexOf(data?.ItemsElementName ?? new Zmeny.ItemsChoiceType[0], Zmeny.ItemsChoiceType.IdZmeny);
            long? idZmeny = i < 0 ? (long?)null : Convert.ToInt64(data.Items[i]);
            bool znama = idZmeny == null || Radky("zmenyros.txt").Any(f => long.Parse(f[0]) == idZmeny);
            Zmeny.StatusType status = new Zmeny.StatusType { VysledekKod = znama ? Zmeny.VysledekKodType.OK : Zmeny.VysledekKodType.CHYBA };
            if (!znama)
                status.VysledekDetail = new[]
                {
                    new Zmeny.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Zmeny.VysledekSubKodType.NENALEZENO,
                        VysledekPopis = "Změna " + idZmeny + " v registru není.",
                        Puvodce = new Zmeny.SystemType { Item = Zmeny.SystemTypeRegistr.ROS }
                    }
                };
            return new Zmeny.RosCtiZmenyResponseType
            {
                OdpovedInfo = new Zmeny.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = status,
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
        }
    }
}
