// Stand-in for the ISZR gateway, the other registers that KZR calls:
// - the agenda system of foreigners (AISEO): IszrAiseoCtiAifo2 (a foreigner by the AIFO of the request's map, with the
//   bound persons on request), IszrAiseoZtotozneni (a foreigner found by name, birth date and birth number, answered
//   by his AIFO) and IszrAiseoCtiPodleUdaju2 (the foreigners found by one of its parameter sets: one in full, several
//   by their AIFO, none as not found), all from the foreigners held in cizinci.txt;
// - the register of identifier conversion (ORG): IszrOrgPrihlasAifo / IszrOrgOdhlasAifo, and the notifications (AISV):
//   IszrAisvPrihlasId / IszrAisvOdhlasId; the subscriptions they are given are kept in memory for the life of this
//   object, so a second subscription, or an unsubscription of one not held, is refused; the AISV changes
//   (IszrAisvCtiZmeny) are read within the bounds the register keeps (from at most 35 days back, up to now);
// - the AIFO map store IszrUlozMapaAifo: a map is taken for the recipients (AIS and agenda) held in prijemci.txt and
//   answered with a new storage id; a recipient not held, or an empty map, is refused.
using System;
using System.Collections.Generic;
using System.Linq;
using Aifo2 = Syvafen.KZR.ISZR.AiseoCtiAifo2;
using AisvZ = Syvafen.KZR.ISZR.AisvCtiZmeny;
using AisvO = Syvafen.KZR.ISZR.AisvOdhlasId;
using AisvP = Syvafen.KZR.ISZR.AisvPrihlasId;
using Mapa = Syvafen.KZR.ISZR.IszrUlozMapaAifo;
using Udaje2 = Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2;
using OrgO = Syvafen.KZR.ISZR.OrgOdhlasAifo;
using OrgP = Syvafen.KZR.ISZR.OrgPrihlasAifo;
using Ztot = Syvafen.KZR.ISZR.AiseoZtotozneni;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        // Subscriptions held: agenda of the request and the subscribed AIFO (or "ICO n").
        private readonly HashSet<string> orgPrihlasene = new HashSet<string>();
        private readonly HashSet<string> aisvPrihlasene = new HashSet<string>();

        partial void SluzbyOstatni()
        {
            sluzby["IszrAiseoCtiAifo2"] = body => Odpoved<Aifo2.AiseoCtiAifo2Type, Aifo2.AiseoCtiAifo2ResponseType>(body, "IszrAiseoCtiAifo2", CizinecPodleAifo);
            sluzby["IszrAiseoCtiPodleUdaju2"] = body => Odpoved<Udaje2.AiseoCtiPodleUdaju2Type, Udaje2.AiseoCtiPodleUdaju2ResponseType>(body, "IszrAiseoCtiPodleUdaju2", CizinciPodleUdaju);
            sluzby["IszrAisvCtiZmeny"] = body => Odpoved<AisvZ.AisvCtiZmenyType, AisvZ.AisvCtiZmenyResponseType>(body, "IszrAisvCtiZmeny", ZmenyAisv);
            sluzby["IszrAiseoZtotozneni"] = body => Odpoved<Ztot.AiseoZtotozneniType, Ztot.AiseoZtotozneniResponseType>(body, "IszrAiseoZtotozneni", ZtotozneniCizince);
            sluzby["IszrOrgPrihlasAifo"] = body => Odpoved<OrgP.OrgPrihlasAifoType, OrgP.OrgPrihlasAifoResponseType>(body, "IszrOrgPrihlasAifo", OrgPrihlas);
            sluzby["IszrOrgOdhlasAifo"] = body => Odpoved<OrgO.OrgOdhlasAifoType, OrgO.OrgOdhlasAifoResponseType>(body, "IszrOrgOdhlasAifo", OrgOdhlas);
            sluzby["IszrAisvPrihlasId"] = body => Odpoved<AisvP.AisvPrihlasIdType, AisvP.AisvPrihlasIdResponseType>(body, "IszrAisvPrihlasId", AisvPrihlas);
            sluzby["IszrAisvOdhlasId"] = body => Odpoved<AisvO.AisvOdhlasIdType, AisvO.AisvOdhlasIdResponseType>(body, "IszrAisvOdhlasId", AisvOdhlas);
            // The request and answer elements of this service keep the "Iszr" of its action.
            sluzby["IszrUlozMapaAifo"] = body => Envelope(UlozMapuAifo(Read<Mapa.IszrUlozMapaAifoType>(body, "IszrUlozMapaAifo", Ns("IszrUlozMapaAifo"))),
                "IszrUlozMapaAifoResponse", Ns("IszrUlozMapaAifo"));
        }

        /// <summary>The global AIFO of a map item: its first 16 bytes (a check byte may follow).</summary>
        private static Guid GlobalniAifoZMapy(byte[] globalni)
        {
            byte[] b = new byte[16];
            Array.Copy(globalni ?? new byte[0], b, Math.Min(16, globalni?.Length ?? 0));
            return new Guid(b);
        }

        /// <summary>
        /// Foreigners of cizinci.txt: AIFO;jméno;příjmení;datum narození;pohlaví;kód občanství;občanství;rodné číslo;
        /// obec pobytu;ulice;číslo domu;PSČ;AIFO matky.
        /// </summary>
        private string[] Cizinec(Guid aifo)
        {
            return Radky("cizinci.txt").FirstOrDefault(f => Guid.Parse(f[0]) == aifo);
        }

        public Aifo2.AiseoCtiAifo2ResponseType CizinecPodleAifo(Aifo2.AiseoCtiAifo2Type zadost)
        {
            Aifo2.PrevodAifoType prevod = zadost.MapaAifo?.Items?.FirstOrDefault();
            string[] c = prevod == null ? null : Cizinec(GlobalniAifoZMapy(prevod.GlobalniAifo));
            Aifo2.AiseoCtiAifo2ResponseType odpoved = new Aifo2.AiseoCtiAifo2ResponseType
            {
                OdpovedInfo = new Aifo2.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Aifo2.StatusType { VysledekKod = c == null ? Aifo2.VysledekKodType.CHYBA : Aifo2.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
            if (c == null)
            {
                odpoved.OdpovedInfo.Status.VysledekDetail = new[]
                {
                    new Aifo2.StatusTypeVysledekDetail { VysledekSubKod = Aifo2.VysledekSubKodType.AIFONEEXISTUJE, VysledekPopis = "AIFO v evidenci cizinců není." }
                };
                return odpoved;
            }
            Aifo2.OsobaEOType osoba = new Aifo2.OsobaEOType
            {
                Jmeno = c[1],
                Prijmeni = c[2],
                DatumNarozeni = DateTime.Parse(c[3]),
                DatumNarozeniSpecified = true,
                Pohlavi = c[4],
                StObcanKod = c[5],
                StObcanTxt = c[6],
                RodneCislo = c[7].Length == 0 ? null : c[7],
                AdresaPob = new Aifo2.AdresaEOType { ObecTxt = c[8], UliceTxt = c[9], CisDomu = c[10], PSC = c[11] },
                PrijPuv = c.Length > 13 && c[13].Length > 0 ? new[] { new Aifo2.PrijPuvEOType { MPrijmeni = c[13] } } : null
            };
            odpoved.MapaAifo = new Aifo2.MapaAifoType { Items = zadost.MapaAifo.Items };
            string[] matka = zadost.Zadost?.AiseoCtiAifo2Data?.vazaneOsobyCti == true && c[12].Length > 0 ? Cizinec(Guid.Parse(c[12])) : null;
            if (matka != null)
            {
                // A bound person travels under a new local AIFO, added to the answer's map.
                int lokalni = zadost.MapaAifo.lokalniAifoOdSpecified ? zadost.MapaAifo.lokalniAifoOd : zadost.MapaAifo.Items.Length + 1;
                odpoved.MapaAifo.Items = odpoved.MapaAifo.Items.Concat(new[]
                {
                    new Aifo2.PrevodAifoType { LokalniAifo = new Aifo2.LokalniAifoType { Value = lokalni }, GlobalniAifo = Guid.Parse(matka[0]).ToByteArray() }
                }).ToArray();
                osoba.Rodice = new Aifo2.RodiceEOType
                {
                    Matka = new Aifo2.MatkaEOType
                    {
                        Aifo = new Aifo2.LokalniAifoType { Value = lokalni },
                        Jmeno = matka[1],
                        Prijmeni = matka[2],
                        DatumNarozeni = DateTime.Parse(matka[3]),
                        DatumNarozeniSpecified = true
                    }
                };
            }
            odpoved.AiseoOdpoved = new Aifo2.AiseoCtiAifo2ResponseTypeAiseoOdpoved
            {
                AiseoCtiAifo2DataResponse = new Aifo2.AiseoCtiAifo2DataResponseV01Type
                {
                    AiseoAplikacniStatus = new Aifo2.AiseoAplikacniStatusType { VysledekAiseoKodType = Aifo2.VysledekKodType.OK },
                    Osoba = new Aifo2.AiseoCtiAifo2DataResponseV01TypeOsoba { OsobaEO = osoba }
                }
            };
            return odpoved;
        }

        /// <summary>The foreigners of the given surname, name and birth date (and birth number when one is given).</summary>
        public Ztot.AiseoZtotozneniResponseType ZtotozneniCizince(Ztot.AiseoZtotozneniType zadost)
        {
            Ztot.AiseoZtotozneniTypeZadostAiseoZtotozneniData d = zadost.Zadost?.AiseoZtotozneniData;
            string[][] nalezeni = d == null ? new string[0][] : Radky("cizinci.txt").Where(f =>
                string.Equals(f[1], d.Jmeno, StringComparison.CurrentCultureIgnoreCase)
                && string.Equals(f[2], d.Prijmeni, StringComparison.CurrentCultureIgnoreCase)
                && (d.DatumNarozeni == null || DateTime.Parse(f[3]) == d.DatumNarozeni.Value.Date)
                && (string.IsNullOrEmpty(d.RC) || f[7] == d.RC)).ToArray();
            Ztot.AiseoZtotozneniResponseType odpoved = new Ztot.AiseoZtotozneniResponseType
            {
                OdpovedInfo = new Ztot.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Ztot.StatusType { VysledekKod = nalezeni.Length == 0 ? Ztot.VysledekKodType.CHYBA : Ztot.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
            if (nalezeni.Length == 0)
            {
                odpoved.OdpovedInfo.Status.VysledekDetail = new[]
                {
                    new Ztot.StatusTypeVysledekDetail { VysledekSubKod = Ztot.VysledekSubKodType.NENALEZENO, VysledekPopis = "Osobu se nepodařilo ztotožnit." }
                };
                return odpoved;
            }
            // Each person found is answered by a local AIFO, which the answer's map turns into the global one.
            odpoved.MapaAifo = new Ztot.MapaAifoType
            {
                Items = nalezeni.Select((f, i) => new Ztot.PrevodAifoType
                {
                    LokalniAifo = new Syvafen.KZR.ISZR.LokalniAifoType { Value = i + 1 },
                    GlobalniAifo = Guid.Parse(f[0]).ToByteArray()
                }).ToArray()
            };
            odpoved.RobOdpoved = new Ztot.AiseoZtotozneniResponseTypeRobOdpoved
            {
                RobCtiHromadneAifoDataResponse = new Ztot.RobCtiHromadneAifoDataResponseType
                {
                    RobAplikacniStatus = new Ztot.RobAplikacniStatusType { VysledekRobKodType = Ztot.VysledekKodType.OK },
                    Osoba = nalezeni.Select((f, i) => new Ztot.RobCtiHromadneAifoDataResponseTypeOsoba
                    {
                        Aifo = new Syvafen.KZR.ISZR.LokalniAifoStavType { Value = i + 1 }
                    }).ToArray()
                }
            };
            return odpoved;
        }

        /// <summary>
        /// The foreigners of the request's parameter set (names compared as ascii, birth surname in the last column of
        /// cizinci.txt): one is answered in full, several by their AIFO through the answer's map, none as not found.
        /// </summary>
        public Udaje2.AiseoCtiPodleUdaju2ResponseType CizinciPodleUdaju(Udaje2.AiseoCtiPodleUdaju2Type zadost)
        {
            string jmeno = null, prijmeni = null, rodnePrijmeni = null, rodneCislo = null;
            DateTime? narozeni = null;
            switch (zadost.Zadost?.AiseoCtiPodleUdaju2Data?.Item)
            {
                case Udaje2.AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij p: jmeno = p.Jmeno; prijmeni = p.Prijmeni; rodneCislo = p.RodneCislo; break;
                case Udaje2.AiseoCtiPodleUdaju2DataTypeParametr5RCJmRodPrij p: jmeno = p.Jmeno; rodnePrijmeni = p.RodnePrijmeni; rodneCislo = p.RodneCislo; break;
                case Udaje2.AiseoCtiPodleUdaju2DataTypeParametr9JmPrijDatNar p: jmeno = p.Jmeno; prijmeni = p.Prijmeni; narozeni = p.DatumNarozeni; break;
                case Udaje2.AiseoCtiPodleUdaju2DataTypeParametr10JmRodPrijDatNar p: jmeno = p.Jmeno; rodnePrijmeni = p.RodnePrijmeni; narozeni = p.DatumNarozeni; break;
                case Udaje2.AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar p: jmeno = p.Jmeno; prijmeni = p.Prijmeni; rodneCislo = p.RodneCislo; narozeni = p.DatumNarozeni; break;
            }
            string[][] nalezeni = jmeno == null ? new string[0][] : Radky("cizinci.txt").Where(f => Ascii(f[1]) == Ascii(jmeno)
                && (prijmeni == null || Ascii(f[2]) == Ascii(prijmeni))
                && (rodnePrijmeni == null || f.Length > 14 && Ascii(f[14]) == Ascii(rodnePrijmeni))
                && (rodneCislo == null || f[7] == rodneCislo)
                && (narozeni == null || DateTime.Parse(f[3]) == narozeni.Value.Date)).ToArray();
            Udaje2.AiseoCtiPodleUdaju2ResponseType odpoved = new Udaje2.AiseoCtiPodleUdaju2ResponseType
            {
                OdpovedInfo = new Udaje2.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Udaje2.StatusType { VysledekKod = nalezeni.Length == 0 ? Udaje2.VysledekKodType.CHYBA : Udaje2.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
            if (nalezeni.Length == 0)
            {
                odpoved.OdpovedInfo.Status.VysledekDetail = new[]
                {
                    new Udaje2.StatusTypeVysledekDetail { VysledekSubKod = Udaje2.VysledekSubKodType.NENALEZENO, VysledekPopis = "Osoba zadaných údajů v evidenci cizinců není." }
                };
                odpoved.AiseoOdpoved = new Udaje2.AiseoCtiPodleUdaju2ResponseTypeAiseoOdpoved
                {
                    AiseoCtiAifo2DataResponse = new Udaje2.AiseoCtiAifo2DataResponseV01Type
                    {
                        AiseoAplikacniStatus = new Udaje2.AiseoAplikacniStatusType { VysledekAiseoKodType = Udaje2.VysledekKodType.CHYBA }
                    }
                };
            }
            else if (nalezeni.Length > 1)
            {
                // Several foreigners fit: each is answered by a local AIFO, which the answer's map turns into the global one.
                odpoved.MapaAifo = new Udaje2.MapaAifoType
                {
                    Items = nalezeni.Select((f, i) => new Udaje2.PrevodAifoType
                    {
                        LokalniAifo = new Syvafen.KZR.ISZR.LokalniAifoType { Value = i + 1 },
                        GlobalniAifo = Guid.Parse(f[0]).ToByteArray()
                    }).ToArray()
                };
                odpoved.RobOdpoved = new Udaje2.AiseoCtiPodleUdaju2ResponseTypeRobOdpoved
                {
                    RobOverHromadneAifoDataResponse = new Udaje2.RobOverHromadneAifoDataResponseType
                    {
                        Osoba = nalezeni.Select((f, i) => new Udaje2.RobOverHromadneAifoDataResponseTypeOsoba
                        {
                            Aifo = new Syvafen.KZR.ISZR.LokalniAifoType { Value = i + 1 }
                        }).ToArray()
                    }
                };
            }
            else
            {
                string[] c = nalezeni[0];
                odpoved.AiseoOdpoved = new Udaje2.AiseoCtiPodleUdaju2ResponseTypeAiseoOdpoved
                {
                    AiseoCtiAifo2DataResponse = new Udaje2.AiseoCtiAifo2DataResponseV01Type
                    {
                        AiseoAplikacniStatus = new Udaje2.AiseoAplikacniStatusType { VysledekAiseoKodType = Udaje2.VysledekKodType.OK },
                        Osoba = new Udaje2.AiseoCtiAifo2DataResponseV01TypeOsoba
                        {
                            OsobaEO = new Udaje2.OsobaEOType
                            {
                                Jmeno = c[1],
                                Prijmeni = c[2],
                                DatumNarozeni = DateTime.Parse(c[3]),
                                DatumNarozeniSpecified = true,
                                Pohlavi = c[4],
                                StObcanKod = c[5],
                                StObcanTxt = c[6],
                                RodneCislo = c[7].Length == 0 ? null : c[7],
                                AdresaPob = new Udaje2.AdresaEOType { ObecTxt = c[8], UliceTxt = c[9], CisDomu = c[10], PSC = c[11] },
                                PrijPuv = c.Length > 13 && c[13].Length > 0 ? new[] { new Udaje2.PrijPuvEOType { MPrijmeni = c[13] } } : null,
                                RodnePrijmeni = c.Length > 14 && c[14].Length > 0 ? c[14] : null
                            }
                        }
                    }
                };
            }
            return odpoved;
        }

        /// <summary>
        /// Subscribes the ids of a request (agenda + id) all or none: when one of them is held already, none is
        /// subscribed and those held are named; unsubscribes the same way when one of them is not held.
        /// </summary>
        private static string[] ZmenPrihlaseni(HashSet<string> drzene, IEnumerable<string> klice, bool prihlasit)
        {
            string[] klic = klice.ToArray();
            string[] vadne = klic.Where(k => drzene.Contains(k) == prihlasit).ToArray();
            if (vadne.Length == 0)
                foreach (string k in klic)
                    if (prihlasit) drzene.Add(k); else drzene.Remove(k);
            return vadne.Select(k => k.Substring(k.IndexOf('|') + 1) + (prihlasit ? " je již přihlášeno." : " není přihlášeno.")).ToArray();
        }

        private static string KlicPrihlaseni(string agenda, string id)
        {
            return agenda + "|" + id;
        }

        public OrgP.OrgPrihlasAifoResponseType OrgPrihlas(OrgP.OrgPrihlasAifoType zadost)
        {
            string[] chyby = ZmenPrihlaseni(orgPrihlasene, (zadost.MapaAifo?.Items ?? new OrgP.PrevodAifoType[0])
                .Select(p => KlicPrihlaseni(zadost.ZadostInfo?.Agenda, "AIFO " + GlobalniAifoZMapy(p.GlobalniAifo))), true);
            return new OrgP.OrgPrihlasAifoResponseType { OdpovedInfo = OdpovedInfoOrg(zadost.ZadostInfo?.AgendaZadostId, chyby, OrgP.SystemTypeRegistr.ORG) };
        }

        public OrgO.OrgOdhlasAifoResponseType OrgOdhlas(OrgO.OrgOdhlasAifoType zadost)
        {
            string[] chyby = ZmenPrihlaseni(orgPrihlasene, (zadost.MapaAifo?.Items ?? new OrgO.PrevodAifoType[0])
                .Select(p => KlicPrihlaseni(zadost.ZadostInfo?.Agenda, "AIFO " + GlobalniAifoZMapy(p.GlobalniAifo))), false);
            return new OrgO.OrgOdhlasAifoResponseType
            {
                OdpovedInfo = new OrgO.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new OrgO.StatusType
                    {
                        VysledekKod = chyby.Length == 0 ? OrgO.VysledekKodType.OK : OrgO.VysledekKodType.CHYBA,
                        VysledekDetail = chyby.Length == 0 ? null : chyby.Select(ch => new OrgO.StatusTypeVysledekDetail
                        {
                            VysledekSubKod = OrgO.VysledekSubKodType.NENALEZENO,
                            VysledekPopis = ch,
                            Puvodce = new OrgO.SystemType { Item = OrgO.SystemTypeRegistr.ORG }
                        }).ToArray()
                    },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
        }

        /// <summary>The answer info of ORG and AISV subscriptions: OK, or CHYBA with a line for each id refused.</summary>
        private static OrgP.OdpovedInfoType OdpovedInfoOrg(string agendaZadostId, string[] chyby, OrgP.SystemTypeRegistr puvodce)
        {
            return new OrgP.OdpovedInfoType
            {
                CasOdpovedi = DateTime.Now,
                Status = new OrgP.StatusType
                {
                    VysledekKod = chyby.Length == 0 ? OrgP.VysledekKodType.OK : OrgP.VysledekKodType.CHYBA,
                    VysledekDetail = chyby.Length == 0 ? null : chyby.Select(ch => new OrgP.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = OrgP.VysledekSubKodType.SPECIFIKACEVPOPISU,
                        VysledekPopis = ch,
                        Puvodce = new OrgP.SystemType { Item = puvodce }
                    }).ToArray()
                },
                AgendaZadostId = agendaZadostId,
                IszrZadostId = Guid.NewGuid().ToString()
            };
        }

        /// <summary>The ids of an AISV request: the AIFO of each PaisId (through the request's map) and each ICO.</summary>
        private static IEnumerable<string> IdAisv(string agenda, IEnumerable<int> paisId, IEnumerable<KeyValuePair<int, byte[]>> mapa, IEnumerable<int> ica)
        {
            Dictionary<int, byte[]> globalni = mapa.ToDictionary(p => p.Key, p => p.Value);
            return paisId.Select(l => KlicPrihlaseni(agenda, "AIFO " + (globalni.TryGetValue(l, out byte[] g) ? GlobalniAifoZMapy(g).ToString() : "lokální " + l)))
                .Concat(ica.Select(ico => KlicPrihlaseni(agenda, "IČO " + ico)));
        }

        public AisvP.AisvPrihlasIdResponseType AisvPrihlas(AisvP.AisvPrihlasIdType zadost)
        {
            IEnumerable<string> id = IdAisv(zadost.ZadostInfo?.Agenda,
                (zadost.Zadost?.AisvPrihlasIdData?.PaisId ?? new AisvP.PaisIdType[0]).Select(p => ((AisvP.LokalniAifoType)p.Item).Value),
                (zadost.MapaAifo?.Items ?? new AisvP.PrevodAifoType[0]).Select(p => new KeyValuePair<int, byte[]>(p.LokalniAifo.Value, p.GlobalniAifo)),
                (zadost.SeznamIco ?? new AisvP.SeznamIcoTypeIco[0]).Select(i => i.Value));
            string[] chyby = ZmenPrihlaseni(aisvPrihlasene, id, true);
            return new AisvP.AisvPrihlasIdResponseType { OdpovedInfo = OdpovedInfoOrg(zadost.ZadostInfo?.AgendaZadostId, chyby, OrgP.SystemTypeRegistr.ISZR) };
        }

        public AisvO.AisvOdhlasIdResponseType AisvOdhlas(AisvO.AisvOdhlasIdType zadost)
        {
            IEnumerable<string> id = IdAisv(zadost.ZadostInfo?.Agenda,
                (zadost.Zadost?.AisvOdhlasIdData?.PaisId ?? new AisvO.PaisIdType[0]).Select(p => ((AisvO.LokalniAifoType)p.Item).Value),
                (zadost.MapaAifo?.Items ?? new AisvO.PrevodAifoType[0]).Select(p => new KeyValuePair<int, byte[]>(p.LokalniAifo.Value, p.GlobalniAifo)),
                (zadost.SeznamIco ?? new AisvO.SeznamIcoTypeIco[0]).Select(i => i.Value));
            string[] chyby = ZmenPrihlaseni(aisvPrihlasene, id, false);
            return new AisvO.AisvOdhlasIdResponseType
            {
                OdpovedInfo = new AisvO.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new AisvO.StatusType
                    {
                        VysledekKod = chyby.Length == 0 ? AisvO.VysledekKodType.OK : AisvO.VysledekKodType.CHYBA,
                        VysledekDetail = chyby.Length == 0 ? null : chyby.Select(ch => new AisvO.StatusTypeVysledekDetail
                        {
                            VysledekSubKod = AisvO.VysledekSubKodType.NENALEZENO,
                            VysledekPopis = ch,
                            Puvodce = new AisvO.SystemType { Item = AisvO.SystemTypeRegistr.ISZR }
                        }).ToArray()
                    },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
        }

        /// <summary>
        /// The AISV changes of the request's agenda: read from at most 35 days back and up to now (the register's bounds);
        /// a request past them is refused. The answer carries its status only.
        /// </summary>
        public AisvZ.AisvCtiZmenyResponseType ZmenyAisv(AisvZ.AisvCtiZmenyType zadost)
        {
            AisvZ.AisvCtiZmenyDataType d = zadost.Zadost?.AisvCtiZmenyData;
            DateTime ted = DateTime.Now;
            List<string> chyby = new List<string>();
            if (d != null && d.CasOdSpecified && d.CasOd < ted.AddDays(-35))
                chyby.Add("Změny lze číst nejvýše 35 dnů nazpět.");
            if (d != null && d.CasDoSpecified && d.CasDo > ted)
                chyby.Add("Změny lze číst nejvýše do současnosti.");
            return new AisvZ.AisvCtiZmenyResponseType { OdpovedInfo = OdpovedInfoOrg(zadost.ZadostInfo?.AgendaZadostId, chyby.ToArray(), OrgP.SystemTypeRegistr.ISZR) };
        }

        /// <summary>Recipients of prijemci.txt: AIS;agenda. A map is taken only for recipients held there.</summary>
        public Mapa.IszrUlozMapaAifoResponseType UlozMapuAifo(Mapa.IszrUlozMapaAifoType zadost)
        {
            string[][] prijemci = Radky("prijemci.txt");
            string[] nezname = (zadost.Zadost?.IszrUlozMapaAifoData?.SeznamPrijemcu ?? new Mapa.PrijemceType[0])
                .Where(p => !prijemci.Any(f => int.Parse(f[0]) == p.Ais && f[1] == p.Agenda))
                .Select(p => "Příjemce " + p.Ais + "/" + p.Agenda + " není registrován.").ToArray();
            if (zadost.MapaAifo?.Items == null || zadost.MapaAifo.Items.Length == 0)
                nezname = nezname.Concat(new[] { "Mapa AIFO je prázdná." }).ToArray();
            Mapa.IszrUlozMapaAifoResponseType odpoved = new Mapa.IszrUlozMapaAifoResponseType
            {
                OdpovedInfo = new Mapa.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Mapa.StatusType
                    {
                        VysledekKod = nezname.Length == 0 ? Mapa.VysledekKodType.OK : Mapa.VysledekKodType.CHYBA,
                        VysledekDetail = nezname.Length == 0 ? null : nezname.Select(n => new Mapa.StatusTypeVysledekDetail
                        {
                            VysledekSubKod = Mapa.VysledekSubKodType.NENALEZENO,
                            VysledekPopis = n,
                            Puvodce = new Mapa.SystemType { Item = Mapa.SystemTypeRegistr.ORG }
                        }).ToArray()
                    },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
            if (nezname.Length == 0)
                odpoved.IszrOdpoved = new Mapa.IszrUlozMapaAifoResponseTypeIszrOdpoved
                {
                    IszrUlozMapaAifoDataResponse = new Mapa.IszrUlozMapaAifoDataResponseType { Ulozka = new Mapa.UlozkaType { UlozkaId = Guid.NewGuid().ToString() } }
                };
            return odpoved;
        }
    }
}
