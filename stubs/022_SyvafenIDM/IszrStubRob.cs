// Stand-in for the ISZR gateway, the base register of persons (ROB): answers IszrRobCtiAifo and IszrRobCtiAifo2
// (E276) by the local AIFO, IszrRobCtiPodleUdaju (E05) and IszrRobCtiPodleUdaju2 (E278) by name, surname, birth date
// and address point, and IszrRobCtiHromadneAifo2 (E277) by a list of AIFO, from the persons held in osoby.txt; and
// IszrRobCtiZmeny and IszrRobCtiZmenyZaloz (E103) from the changes held in zmenyrob.txt. A person, AIFO or change it
// does not hold is answered as not found.
using System;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Xml;
using Rob = Syvafen.KZR.ISZR.RobCtiAifo;
using Rob2 = Syvafen.KZR.ISZR.RobCtiAifo2;
using Udaje = Syvafen.KZR.ISZR.RobCtiPodleUdaju;
using Udaje2 = Syvafen.KZR.ISZR.RobCtiPodleUdaju2;
using Hromadne2 = Syvafen.KZR.ISZR.RobCtiHromadneAifo2;
using Zmeny = Syvafen.KZR.ISZR.RobCtiZmeny;
using Zaloz = Syvafen.KZR.ISZR.RobCtiZmenyZaloz;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        partial void SluzbyRob()
        {
            sluzby["IszrRobCtiPodleUdaju2"] = body => Odpoved<Udaje2.RobCtiPodleUdaju2Type, Udaje2.RobCtiPodleUdaju2ResponseType>(body, "IszrRobCtiPodleUdaju2", OsobyPodleUdaju);
            sluzby["IszrRobCtiHromadneAifo2"] = body => Odpoved<Hromadne2.RobCtiHromadneAifo2Type, Hromadne2.RobCtiHromadneAifo2ResponseType>(body, "IszrRobCtiHromadneAifo2", OsobyPodleSeznamuAifo);
            sluzby["IszrRobCtiZmeny"] = body => Odpoved<Zmeny.RobCtiZmenyType, Zmeny.RobCtiZmenyResponseType>(body, "IszrRobCtiZmeny", ZmenyRob);
            sluzby["IszrRobCtiAifo2"] = body => Odpoved<Rob2.RobCtiAifo2Type, Rob2.RobCtiAifo2ResponseType>(body, "IszrRobCtiAifo2", OsobaPodleAifo2);
            sluzby["IszrRobCtiPodleUdaju"] = body => Odpoved<Udaje.RobCtiPodleUdajuType, Udaje.RobCtiPodleUdajuResponseType>(body, "IszrRobCtiPodleUdaju", OsobyPodleUdaju);
            sluzby["IszrRobCtiZmenyZaloz"] = body => Odpoved<Zaloz.RobCtiZmenyZalozType, Zaloz.RobCtiZmenyZalozResponseType>(body, "IszrRobCtiZmenyZaloz", ZalozZmenyRob);
        }

        /// <summary>
        /// The global AIFO as osoby.txt holds it: the 16 bytes of the person's identifier, without the check byte
        /// that the AIS appends (ZpracovaniCommon.PridejAifo).
        /// </summary>
        private static string GlobalniAifo(byte[] aifo)
        {
            return aifo == null ? null : Convert.ToBase64String(aifo, 0, Math.Min(aifo.Length, 16));
        }

        /// <summary>The person of osoby.txt with this global AIFO (as the request's MapaAifo carries it), or null.</summary>
        private string[] DrzenaOsoba(byte[] globalniAifo)
        {
            string aifo = GlobalniAifo(globalniAifo);
            return Radky("osoby.txt").FirstOrDefault(f => aifo != null && f[0] == aifo);
        }

        /// <summary>
        /// Persons of osoby.txt: AIFO (Guid);jméno;příjmení;datum narození;kód adresního místa pobytu. The request's
        /// local AIFO is resolved through its MapaAifo; an AIFO the register does not hold is answered with CHYBA / AIFO NEEXISTUJE.
        /// </summary>
        public Rob.RobCtiAifoResponseType OsobaPodleAifo(Rob.RobCtiAifoType zadost)
        {
            int lokalni = zadost.Zadost?.RobCtiAifoData?.Aifo?.Value ?? 0;
            Rob.PrevodAifoType prevod = zadost.MapaAifo?.Items?.FirstOrDefault(p => p.LokalniAifo != null && p.LokalniAifo.Value == lokalni);
            string[] osoba = DrzenaOsoba(prevod?.GlobalniAifo);
            Rob.StatusType status = new Rob.StatusType { VysledekKod = osoba == null ? Rob.VysledekKodType.CHYBA : Rob.VysledekKodType.OK };
            if (osoba == null)
                status.VysledekDetail = new[]
                {
                    new Rob.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Rob.VysledekSubKodType.AIFONEEXISTUJE,
                        VysledekPopis = "AIFO " + lokalni + " v registru není.",
                        Puvodce = new Rob.SystemType { Item = "ROB" }
                    }
                };
            return new Rob.RobCtiAifoResponseType
            {
                OdpovedInfo = new Rob.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = status,
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RobOdpoved = osoba == null ? null : new Rob.RobCtiAifoResponseTypeRobOdpoved
                {
                    RobCtiAifoDataResponse = new Rob.RobCtiAifoDataResponseType
                    {
                        RobAplikacniStatus = new Rob.RobAplikacniStatusType { VysledekRobKodType = Rob.VysledekKodType.OK },
                        Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = osoba[1] },
                        Prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType { Value = osoba[2] }
                    }
                }
            };
        }

        /// <summary>
        /// The person of osoby.txt whose AIFO the request's local AIFO stands for in its MapaAifo, with name, surname,
        /// birth date and address point of residence; an AIFO the register does not hold: CHYBA / AIFO NEEXISTUJE.
        /// </summary>
        public Rob2.RobCtiAifo2ResponseType OsobaPodleAifo2(Rob2.RobCtiAifo2Type zadost)
        {
            int lokalni = zadost.Zadost?.RobCtiAifo2Data?.Aifo?.Value ?? 0;
            Rob2.PrevodAifoType prevod = zadost.MapaAifo?.Items?.FirstOrDefault(p => p.LokalniAifo != null && p.LokalniAifo.Value == lokalni);
            string[] osoba = DrzenaOsoba(prevod?.GlobalniAifo);
            Rob2.StatusType status = new Rob2.StatusType { VysledekKod = osoba == null ? Rob2.VysledekKodType.CHYBA : Rob2.VysledekKodType.OK };
            if (osoba == null)
                status.VysledekDetail = new[]
                {
                    new Rob2.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Rob2.VysledekSubKodType.AIFONEEXISTUJE,
                        VysledekPopis = "AIFO " + lokalni + " v registru není.",
                        Puvodce = new Rob2.SystemType { Item = Rob2.SystemTypeRegistr.ROB }
                    }
                };
            return new Rob2.RobCtiAifo2ResponseType
            {
                OdpovedInfo = new Rob2.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = status,
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RobOdpoved = osoba == null ? null : new Rob2.RobCtiAifo2ResponseTypeRobOdpoved
                {
                    RobCtiAifo2DataResponse = new Rob2.RobCtiAifoDataResponseType
                    {
                        RobAplikacniStatus = new Rob2.RobAplikacniStatusType { VysledekRobKodType = Rob2.VysledekKodType.OK },
                        Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = osoba[1] },
                        Prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType { Value = osoba[2] },
                        DatumNarozeni = osoba.Length > 3 && osoba[3].Length > 0 ? new Syvafen.KZR.ISZR.DatumNarozeniStavType { Value = DateTime.Parse(osoba[3], CultureInfo.InvariantCulture) } : null,
                        AdresaPobytu = osoba.Length > 4 && osoba[4].Length > 0 ? new Rob2.AdresaPobytuStavType { Value = int.Parse(osoba[4]) } : null
                    }
                }
            };
        }

        /// <summary>Text compared as the ascii comparison does: without diacritics and case.</summary>
        private static string Ascii(string text)
        {
            return new string(text.Normalize(NormalizationForm.FormD).Where(c => CharUnicodeInfo.GetUnicodeCategory(c) != UnicodeCategory.NonSpacingMark).ToArray()).ToUpperInvariant();
        }

        /// <summary>
        /// Persons of osoby.txt that fit every criterion given (name and surname compared in ascii, birth date, address
        /// point of residence).
        /// </summary>
        private string[][] OsobyPodle(string jmeno, string prijmeni, DateTime? datumNarozeni, int? adresaPobytu)
        {
            return Radky("osoby.txt")
                .Where(f => (string.IsNullOrEmpty(jmeno) || Ascii(f[1]) == Ascii(jmeno))
                    && (string.IsNullOrEmpty(prijmeni) || Ascii(f[2]) == Ascii(prijmeni))
                    && (datumNarozeni == null || f.Length > 3 && f[3].Length > 0 && DateTime.Parse(f[3], CultureInfo.InvariantCulture) == datumNarozeni.Value.Date)
                    && (adresaPobytu == null || f.Length > 4 && f[4].Length > 0 && int.Parse(f[4]) == adresaPobytu.Value))
                .ToArray();
        }

        /// <summary>
        /// Persons of osoby.txt that fit every criterion the request gives and the register holds (name, surname,
        /// birth date, address point of residence); each found person gets the next local AIFO in the answer's
        /// MapaAifo. None found: no persons, and the ROB application status VAROVANI / ZAZNAM NENALEZEN.
        /// </summary>
        public Udaje2.RobCtiPodleUdaju2ResponseType OsobyPodleUdaju(Udaje2.RobCtiPodleUdaju2Type zadost)
        {
            Udaje2.RobCtiPodleUdaju2DataType filtr = zadost.Zadost?.RobCtiPodleUdaju2Data ?? new Udaje2.RobCtiPodleUdaju2DataType();
            string[][] osoby = OsobyPodle(filtr.Jmeno, filtr.Prijmeni, filtr.DatumNarozeniSpecified ? filtr.DatumNarozeni : null, filtr.AdresaPobytu?.Value);
            Udaje2.RobAplikacniStatusType aplikacniStatus = new Udaje2.RobAplikacniStatusType { VysledekRobKodType = osoby.Length > 0 ? Udaje2.VysledekKodType.OK : Udaje2.VysledekKodType.VAROVANI };
            if (osoby.Length == 0)
                aplikacniStatus.VysledekDetail = new[] { new Syvafen.KZR.ISZR.RobAplikacniStatusTypeVysledekDetail { VysledekSubKod = Syvafen.KZR.ISZR.VysledekSubKodRobType.ZAZNAMNENALEZEN, VysledekPopis = "Osoba dle zadaných údajů v registru není." } };
            return new Udaje2.RobCtiPodleUdaju2ResponseType
            {
                OdpovedInfo = new Udaje2.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Udaje2.StatusType { VysledekKod = Udaje2.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                MapaAifo = osoby.Length == 0 ? null : new Udaje2.MapaAifoType
                {
                    Items = osoby.Select((f, i) => new Udaje2.PrevodAifoType { LokalniAifo = new Syvafen.KZR.ISZR.LokalniAifoType { Value = i + 1 }, GlobalniAifo = Convert.FromBase64String(f[0]) }).ToArray()
                },
                RobOdpoved = new Udaje2.RobCtiPodleUdaju2ResponseTypeRobOdpoved
                {
                    RobCtiPodleUdaju2DataResponse = new Udaje2.RobCtiPodleUdajuDataResponseType
                    {
                        RobAplikacniStatus = aplikacniStatus,
                        Osoba = osoby.Length == 0 ? null : osoby.Select((f, i) => new Udaje2.RobCtiPodleUdajuDataResponseTypeOsoba
                        {
                            Aifo = new Syvafen.KZR.ISZR.LokalniAifoStavType { Value = i + 1 },
                            Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = f[1] },
                            Prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType { Value = f[2] },
                            DatumNarozeni = f.Length > 3 && f[3].Length > 0 ? new Syvafen.KZR.ISZR.DatumNarozeniStavType { Value = DateTime.Parse(f[3], CultureInfo.InvariantCulture) } : null,
                            AdresaPobytu = f.Length > 4 && f[4].Length > 0 ? new Udaje2.AdresaPobytuStavType { Value = int.Parse(f[4]) } : null
                        }).ToArray()
                    }
                }
            };
        }

        /// <summary>
        /// The first version of the search by data (E05): as IszrRobCtiPodleUdaju2. osoby.txt holds no data box,
        /// document or death, so a request that names one finds nobody.
        /// </summary>
        public Udaje.RobCtiPodleUdajuResponseType OsobyPodleUdaju(Udaje.RobCtiPodleUdajuType zadost)
        {
            Udaje.RobCtiPodleUdajuDataType filtr = zadost.Zadost?.RobCtiPodleUdajuData ?? new Udaje.RobCtiPodleUdajuDataType();
            string[][] osoby = string.IsNullOrEmpty(filtr.DatovaSchrankaId) && filtr.Doklad == null && !filtr.DatumUmrtiSpecified
                ? OsobyPodle(filtr.Jmeno, filtr.Prijmeni, filtr.DatumNarozeniSpecified ? filtr.DatumNarozeni : null, filtr.AdresaPobytu?.Value)
                : new string[0][];
            Udaje.RobAplikacniStatusType aplikacniStatus = new Udaje.RobAplikacniStatusType { VysledekRobKodType = osoby.Length > 0 ? Udaje.VysledekKodType.OK : Udaje.VysledekKodType.VAROVANI };
            if (osoby.Length == 0)
                aplikacniStatus.VysledekDetail = new[] { new Syvafen.KZR.ISZR.RobAplikacniStatusTypeVysledekDetail { VysledekSubKod = Syvafen.KZR.ISZR.VysledekSubKodRobType.ZAZNAMNENALEZEN, VysledekPopis = "Osoba dle zadaných údajů v registru není." } };
            return new Udaje.RobCtiPodleUdajuResponseType
            {
                OdpovedInfo = new Udaje.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Udaje.StatusType { VysledekKod = Udaje.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                MapaAifo = osoby.Length == 0 ? null : new Udaje.MapaAifoType
                {
                    Items = osoby.Select((f, i) => new Udaje.PrevodAifoType { LokalniAifo = new Syvafen.KZR.ISZR.LokalniAifoType { Value = i + 1 }, GlobalniAifo = Convert.FromBase64String(f[0]) }).ToArray()
                },
                RobOdpoved = new Udaje.RobCtiPodleUdajuResponseTypeRobOdpoved
                {
                    RobCtiPodleUdajuDataResponse = new Udaje.RobCtiPodleUdajuDataResponseType
                    {
                        RobAplikacniStatus = aplikacniStatus,
                        Osoba = osoby.Length == 0 ? null : osoby.Select((f, i) => new Udaje.RobCtiPodleUdajuDataResponseTypeOsoba
                        {
                            Aifo = new Syvafen.KZR.ISZR.LokalniAifoStavType { Value = i + 1 },
                            Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = f[1] },
                            Prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType { Value = f[2] },
                            DatumNarozeni = f.Length > 3 && f[3].Length > 0 ? new Syvafen.KZR.ISZR.DatumNarozeniStavType { Value = DateTime.Parse(f[3], CultureInfo.InvariantCulture) } : null,
                            AdresaPobytu = f.Length > 4 && f[4].Length > 0 ? new Syvafen.KZR.ISZR.AdresaPobytuStavType { Value = int.Parse(f[4]) } : null
                        }).ToArray()
                    }
                }
            };
        }

        /// <summary>
        /// The persons of the request's MapaAifo looked up in osoby.txt: OK when the register holds all of them, else
        /// VAROVANI with an AIFO NEEXISTUJE detail for each local AIFO it does not hold.
        /// </summary>
        public Hromadne2.RobCtiHromadneAifo2ResponseType OsobyPodleSeznamuAifo(Hromadne2.RobCtiHromadneAifo2Type zadost)
        {
            string[] drzene = Radky("osoby.txt").Select(f => f[0]).ToArray();
            Hromadne2.StatusTypeVysledekDetail[] nenalezene = (zadost.MapaAifo?.Items ?? new Hromadne2.PrevodAifoType[0])
                .Where(p => !drzene.Contains(GlobalniAifo(p.GlobalniAifo)))
                .Select(p => new Hromadne2.StatusTypeVysledekDetail
                {
                    VysledekSubKod = Hromadne2.VysledekSubKodType.AIFONEEXISTUJE,
                    VysledekPopis = "AIFO " + p.LokalniAifo?.Value + " v registru není.",
                    Puvodce = new Hromadne2.SystemType { Item = Hromadne2.SystemTypeRegistr.ROB }
                }).ToArray();
            return new Hromadne2.RobCtiHromadneAifo2ResponseType
            {
                OdpovedInfo = new Hromadne2.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Hromadne2.StatusType
                    {
                        VysledekKod = nenalezene.Length == 0 ? Hromadne2.VysledekKodType.OK : Hromadne2.VysledekKodType.VAROVANI,
                        VysledekDetail = nenalezene.Length == 0 ? null : nenalezene
                    },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
        }

        /// <summary>
        /// Whether zmenyrob.txt holds the change ID a change read starts from (a read from a time always fits);
        /// idZmeny is that ID, or null for a time.
        /// </summary>
        private bool ZnamaZmena(object od, out long? idZmeny)
        {
            // Item is the change ID (long) or the time (DateTime), typed by xsi:type.
            idZmeny = od is long id ? id : (long?)null;
            long? hledana = idZmeny;
            return hledana == null || Radky("zmenyrob.txt").Any(f => long.Parse(f[0]) == hledana);
        }

        /// <summary>
        /// Changes of zmenyrob.txt (change ID;AIFO) read from a change ID or from a time: OK, or CHYBA / NENALEZENO
        /// for a change ID the register does not hold.
        /// </summary>
        public Zmeny.RobCtiZmenyResponseType ZmenyRob(Zmeny.RobCtiZmenyType zadost)
        {
            bool znama = ZnamaZmena(zadost.Zadost?.RobCtiZmenyData?.Item, out long? idZmeny);
            Zmeny.StatusType status = new Zmeny.StatusType { VysledekKod = znama ? Zmeny.VysledekKodType.OK : Zmeny.VysledekKodType.CHYBA };
            if (!znama)
                status.VysledekDetail = new[]
                {
                    new Zmeny.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Zmeny.VysledekSubKodType.NENALEZENO,
                        VysledekPopis = "Změna " + idZmeny + " v registru není.",
                        Puvodce = new Zmeny.SystemType { Item = Zmeny.SystemTypeRegistr.ROB }
                    }
                };
            return new Zmeny.RobCtiZmenyResponseType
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

        /// <summary>
        /// A batch of the changes of zmenyrob.txt prepared from a change ID or from a time (E103): OK, or CHYBA /
        /// NENALEZENO for a change ID the register does not hold.
        /// </summary>
        public Zaloz.RobCtiZmenyZalozResponseType ZalozZmenyRob(Zaloz.RobCtiZmenyZalozType zadost)
        {
            bool znama = ZnamaZmena(zadost.Zadost?.RobCtiZmenyZalozData?.Item, out long? idZmeny);
            Zaloz.StatusType status = new Zaloz.StatusType { VysledekKod = znama ? Zaloz.VysledekKodType.OK : Zaloz.VysledekKodType.CHYBA };
            if (!znama)
                status.VysledekDetail = new[]
                {
                    new Zaloz.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Zaloz.VysledekSubKodType.NENALEZENO,
                        VysledekPopis = "Změna " + idZmeny + " v registru není.",
                        Puvodce = new Zaloz.SystemType { Item = Zaloz.SystemTypeRegistr.ROB }
                    }
                };
            return new Zaloz.RobCtiZmenyZalozResponseType
            {
                OdpovedInfo = new Zaloz.OdpovedInfoType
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
