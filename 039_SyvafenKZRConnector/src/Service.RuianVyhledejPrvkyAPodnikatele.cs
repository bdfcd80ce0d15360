/*
 * Five RUIAN lookups check the caller's agenda, activity, purpose and filter, run a business-layer
 * search, and copy each record found into a connector list. That list's Status reports OK, an
 * input error or no data. UlozMapaAifo sends an AIFO map to ISZR for storage, returns the id the
 * map is stored under, and writes a legal log entry once an id has been obtained. The private
 * vytvoreniPodnikatele overloads build a RosNetPodnikatel from a ROS record or from one of several
 * ISZR person shapes. Each overload picks a text name or an AIFO, and a text address or one read
 * through RuianCtiPrvekAdresniMisto. Errors are returned through Status, and later stages run only
 * while Stav is still OK.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Syvafen.KZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.IszrUlozMapaAifo;
using Syvafen.KZR.ISZR.RosCtiIco;
using Syvafen.KZR.ISZR.RosCtiPodleUdaju2;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;
using Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using LokalniAifoType = Syvafen.KZR.ISZR.LokalniAifoType;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// Třída sloužící jako vstupní bod pro rozhraní WCF.
    /// </summary>
    partial class Service
    {
        #region Ruian

        /// <summary>
        /// Metoda vrací výčet částí obcí.
        /// </summary>
        /// <param name="agenda">Kód agendy klienta RUIAN.</param>
        /// <param name="cinnost">Kód činnosti klienta RUIAN.</param>
        /// <param name="duvodUcel">Důvod použití RUIAN při dané činnosti.</param>
        /// <param name="jePozadovanOnlinePristup">Zda je požadován online přístup do RUIAN.</param>
        /// <param name="ruianNetCastObceFiltr">Filtr pro vyhledání části obce.</param>
        /// <param name="prihlasovaciToken">Přihlašovací token AIS.</param>
        /// <returns>Výčet částí obcí.</returns>
        internal static Syvafen.KZR.Connector.Business.RuianNetCastObceSeznam RuianVyhledejPrvekCastObce(string agenda, string cinnost, string duvodUcel,
            bool jePozadovanOnlinePristup, Syvafen.KZR.Connector.Business.RuianNetCastObceFiltr ruianNetCastObceFiltr,
            Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken)
        {
            // AuthService is needed only to call ZjistiPouzitiLokalnihoUlozisteRUIAN for the
            // calling AIS. A new instance is created on each call.
            Syvafen.IDM.Connector.AuthService auth = new Syvafen.IDM.Connector.AuthService();
            // The result object is created before any check so that its Status can collect every
            // validation outcome. Callers always get this object back, even when the request is
            // rejected.
            Syvafen.KZR.Connector.Business.RuianNetCastObceSeznam seznam = new Syvafen.KZR.Connector.Business.RuianNetCastObceSeznam();

            // kontrolaVstupnichParametru writes its verdict into seznam.Status. If that verdict is
            // not OK, everything below is skipped and an empty Seznam is returned with that error.
            kontrolaVstupnichParametru(seznam.Status, agenda, cinnost, duvodUcel, null);

            if (seznam.Status.Stav == enStav.OK)
            {
                if (ruianNetCastObceFiltr != null)
                {
                    // At least one criterion must be present: a non-blank CastObce or Obec, or a
                    // value in KodCastObce or KodObce. For example, a filter with only KodObce set
                    // passes, while one where all four are null or whitespace is rejected.
                    if (string.IsNullOrWhiteSpace(ruianNetCastObceFiltr.CastObce) &&
                        (!ruianNetCastObceFiltr.KodCastObce.HasValue) && string.IsNullOrWhiteSpace(ruianNetCastObceFiltr.Obec)
                        && (!ruianNetCastObceFiltr.KodObce.HasValue))
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = " Musí být naplněny povinné filtrační položky část obce (kód části obce) nebo obec (kód obce)";
                    }

                    // This check runs even after the criteria check above has failed, so if both
                    // fail, this message overwrites the earlier one. It fails only when
                    // ZjistiPouzitiLokalnihoUlozisteRUIAN returns false for the token's KodAis and
                    // the caller did not request online access.
                    if (!auth.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken) && !jePozadovanOnlinePristup)
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    // A null filter is rejected in this branch, so prihlasovaciToken is not read
                    // and the AuthService query is not made.
                    seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    seznam.Status.PopisStavu = "Filtr části obce nesmí být null";
                }

                // Stav is checked again because either filter check above may have set
                // ChybaVstupnichParametru. The search runs only for a request that passed every
                // check.
                if (seznam.Status.Stav == enStav.OK)
                {
                    // The whole filter is handed to the business search; this method only maps the
                    // RnCastObce records it returns.
                    List<Syvafen.KZR.Business.RnCastObce> vystup = Syvafen.KZR.Business.Common.VytvorSeznamCastObce(ruianNetCastObceFiltr);
                    if (vystup.Count > 0)
                    {
                        // Each business record becomes a new connector item whose own Status is
                        // set to OK. The part's code and name, together with its municipality and
                        // district codes and names, are copied field by field.
                        foreach (RnCastObce castObce in vystup)
                        {
                            Connector.Business.RuianNetCastObce polozka = new Connector.Business.RuianNetCastObce();
                            polozka.Kod = castObce.Kod;
                            polozka.ObecKod = castObce.ObecKod;
                            polozka.OkresKod = castObce.OkresKod;
                            polozka.Nazev = castObce.Nazev;
                            polozka.NazevOkresu = castObce.NazevOkresu;
                            polozka.NazevObce = castObce.NazevObce;
                            polozka.Status.Stav = enStav.OK;
                            seznam.Seznam.Add(polozka);
                        }
                    }
                    else
                    {
                        // An empty search result is reported as ChybaData, not as an input error,
                        // and Seznam stays empty.
                        seznam.Status.Stav = enStav.ChybaData;
                        seznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná část obce.";
                    }
                }
            }
            return seznam;
        }

        /// <summary>
        /// Metoda vrací výčet MOMC.
        /// </summary>
        /// <param name="agenda">Kód agendy klienta RUIAN.</param>
        /// <param name="cinnost">Kód činnosti klienta RUIAN.</param>
        /// <param name="duvodUcel">Důvod použití RUIAN při dané činnosti.</param>
        /// <param name="jePozadovanOnlinePristup">Zda je požadován online přístup do RUIAN.</param>
        /// <param name="ruianNetMOMCFiltr">Filtr pro vyhledání MOMC.</param>
        /// <param name="prihlasovaciToken">Přihlašovací token AIS.</param>
        /// <returns>Výčet MOMC.</returns>
        internal static Syvafen.KZR.Connector.Business.RuianNetMOMCSeznam RuianVyhledejPrvekMOMC(string agenda, string cinnost, string duvodUcel,
            bool jePozadovanOnlinePristup, Syvafen.KZR.Connector.Business.RuianNetMOMCFiltr ruianNetMOMCFiltr,
            Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.IDM.Connector.AuthService auth = new Syvafen.IDM.Connector.AuthService();
            Syvafen.KZR.Connector.Business.RuianNetMOMCSeznam seznam = new Syvafen.KZR.Connector.Business.RuianNetMOMCSeznam();

            // This is the same gate as in the part-of-municipality lookup: if parameter validation
            // fails, no filter check or search follows.
            kontrolaVstupnichParametru(seznam.Status, agenda, cinnost, duvodUcel, null);

            if (seznam.Status.Stav == enStav.OK)
            {
                if (ruianNetMOMCFiltr != null)
                {
                    // A non-blank MOMC name or a value in KodMOMC is enough. A name made only of
                    // whitespace counts as missing.
                    if (string.IsNullOrWhiteSpace(ruianNetMOMCFiltr.MOMC) && (!ruianNetMOMCFiltr.KodMOMC.HasValue))
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = " Není naplněna povinná filtrační položka MOMC nebo její kód";
                    }

                    // This check runs whatever the MOMC check decided; when both fail, this
                    // message replaces the missing-criterion message.
                    if (!auth.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken) && !jePozadovanOnlinePristup)
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    seznam.Status.PopisStavu = "Filtr MOMC nesmí být null";
                }

                if (seznam.Status.Stav == enStav.OK)
                {
                    // The business search receives the filter unchanged; it runs only when all
                    // checks above have left Stav at OK.
                    List<Syvafen.KZR.Business.RnMOMC> vystup = Syvafen.KZR.Business.Common.VytvorSeznamMOMC(ruianNetMOMCFiltr);
                    if (vystup.Count > 0)
                    {
                        // Each MOMC record is copied with its own code and name plus its
                        // municipality and district codes and names, and each item is marked OK.
                        foreach (RnMOMC momc in vystup)

                        {
                            Connector.Business.RuianNetMOMC polozka = new Connector.Business.RuianNetMOMC();
                            polozka.Kod = momc.Kod;
                            polozka.ObecKod = momc.ObecKod;
                            polozka.OkresKod = momc.OkresKod;
                            polozka.Nazev = momc.Nazev;
                            polozka.NazevOkresu = momc.NazevOkresu;
                            polozka.NazevObce = momc.NazevObce;
                            polozka.Status.Stav = enStav.OK;
                            seznam.Seznam.Add(polozka);
                        }
                    }
                    else
                    {
                        // With no match, the list status becomes ChybaData and no items are
                        // returned.
                        seznam.Status.Stav = enStav.ChybaData;
                        seznam.Status.PopisStavu = "Dle nastavených kritérií nebyl nalezen žádný MOMC.";
                    }
                }
            }
            return seznam;
        }

        /// <summary>
        /// Metoda vrací výčet obcí.
        /// </summary>
        /// <param name="agenda">Kód agendy klienta RUIAN.</param>
        /// <param name="cinnost">Kód činnosti klienta RUIAN.</param>
        /// <param name="duvodUcel">Důvod použití RUIAN při dané činnosti.</param>
        /// <param name="jePozadovanOnlinePristup">Zda je požadován online přístup do RUIAN.</param>
        /// <param name="ruianNetObecFiltr">Filtr pro vyhledání obce.</param>
        /// <param name="prihlasovaciToken">Přihlašovací token AIS.</param>
        /// <returns>Výčet obcí.</returns>
        internal static Syvafen.KZR.Connector.Business.RuianNetObecSeznam RuianVyhledejPrvekObec(string agenda, string cinnost, string duvodUcel,
            bool jePozadovanOnlinePristup, Syvafen.KZR.Connector.Business.RuianNetObecFiltr ruianNetObecFiltr,
            Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.IDM.Connector.AuthService auth = new Syvafen.IDM.Connector.AuthService();
            Syvafen.KZR.Connector.Business.RuianNetObecSeznam seznam = new Syvafen.KZR.Connector.Business.RuianNetObecSeznam();

            kontrolaVstupnichParametru(seznam.Status, agenda, cinnost, duvodUcel, null);

            if (seznam.Status.Stav == enStav.OK)
            {
                if (ruianNetObecFiltr != null)
                {
                    // Only Obec and KodObce are tested here; either a non-blank name or a code
                    // value satisfies the rule.
                    if (string.IsNullOrWhiteSpace(ruianNetObecFiltr.Obec) && (!ruianNetObecFiltr.KodObce.HasValue))
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = " Není naplněna povinná filtrační položka Obec nebo její kód";
                    }

                    // This is the same access rule as in the other lookups; it is tested
                    // independently, so its message wins if both checks fail.
                    if (!auth.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken) && !jePozadovanOnlinePristup)
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    seznam.Status.PopisStavu = "Filtr obce nesmí být null";
                }

                if (seznam.Status.Stav == enStav.OK)
                {
                    List<Syvafen.KZR.Business.RnObec> vystup = Syvafen.KZR.Business.Common.VytvorSeznamObec(ruianNetObecFiltr);
                    if (vystup.Count > 0)
                    {
                        // Municipality items carry no ObecKod or NazevObce. Only the
                        // municipality's own code and name and its district code and name are
                        // copied.
                        foreach (RnObec obec in vystup)

                        {
                            Connector.Business.RuianNetObec polozka = new Connector.Business.RuianNetObec();
                            polozka.Kod = obec.Kod;
                            polozka.OkresKod = obec.OkresKod;
                            polozka.Nazev = obec.Nazev;
                            polozka.NazevOkresu = obec.NazevOkresu;
                            polozka.Status.Stav = enStav.OK;
                            seznam.Seznam.Add(polozka);
                        }
                    }
                    else
                    {
                        // An empty result yields ChybaData with an empty Seznam.
                        seznam.Status.Stav = enStav.ChybaData;
                        seznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná obec.";
                    }
                }
            }
            return seznam;
        }

        /// <summary>
        /// Metoda vrací výčet okresů.
        /// </summary>
        /// <param name="agenda">Kód agendy klienta RUIAN.</param>
        /// <param name="cinnost">Kód činnosti klienta RUIAN.</param>
        /// <param name="duvodUcel">Důvod použití RUIAN při dané činnosti.</param>
        /// <param name="jePozadovanOnlinePristup">Zda je požadován online přístup do RUIAN.</param>
        /// <param name="ruianNetOkresFiltr">Filtr pro vyhledání okresu.</param>
        /// <param name="prihlasovaciToken">Přihlašovací token AIS.</param>
        /// <returns>Výčet okresů.</returns>
        internal static Syvafen.KZR.Connector.Business.RuianNetOkresSeznam RuianVyhledejPrvekOkres(string agenda, string cinnost, string duvodUcel,
            bool jePozadovanOnlinePristup, Syvafen.KZR.Connector.Business.RuianNetOkresFiltr ruianNetOkresFiltr,
            Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.IDM.Connector.AuthService auth = new Syvafen.IDM.Connector.AuthService();
            Syvafen.KZR.Connector.Business.RuianNetOkresSeznam seznam = new Syvafen.KZR.Connector.Business.RuianNetOkresSeznam();

            kontrolaVstupnichParametru(seznam.Status, agenda, cinnost, duvodUcel, null);

            if (seznam.Status.Stav == enStav.OK)
            {
                if (ruianNetOkresFiltr != null)
                {
                    // The filter must carry a non-blank Okres or a KodOkresu value.
                    if (string.IsNullOrWhiteSpace(ruianNetOkresFiltr.Okres) && (!ruianNetOkresFiltr.KodOkresu.HasValue))
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = " Není naplněna povinná filtrační položka Okres nebo její kód";
                    }

                    // If district criteria are missing and local data is also refused, the caller
                    // sees only the local-storage message.
                    if (!auth.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken) && !jePozadovanOnlinePristup)
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    seznam.Status.PopisStavu = "Filtr okresu nesmí být null";
                }

                if (seznam.Status.Stav == enStav.OK)
                {
                    // Unlike the other lookups, this search is done by the RnOkresSeznam
                    // constructor. Because that type is assignable to List<RnOkres>, the same
                    // Count and foreach handling applies.
                    List<Syvafen.KZR.Business.RnOkres> vystup = new Syvafen.KZR.Business.RnOkresSeznam(ruianNetOkresFiltr);
                    if (vystup.Count > 0)
                    {
                        foreach (RnOkres okres in vystup)

                        {
                            // A district item gets only its code and name, plus its own OK status.
                            Connector.Business.RuianNetOkres polozka = new Connector.Business.RuianNetOkres();
                            polozka.Kod = okres.Kod;
                            polozka.Nazev = okres.Nazev;
                            polozka.Status.Stav = enStav.OK;
                            seznam.Seznam.Add(polozka);
                        }
                    }
                    else
                    {
                        // No district found gives ChybaData with an empty list.
                        seznam.Status.Stav = enStav.ChybaData;
                        seznam.Status.PopisStavu = "Dle nastavených kritérií nebyl nalezen žádný okres.";
                    }
                }
            }
            return seznam;
        }

        /// <summary>
        /// Metoda vrací výčet ulic.
        /// </summary>
        /// <param name="agenda">Kód agendy klienta RUIAN.</param>
        /// <param name="cinnost">Kód činnosti klienta RUIAN.</param>
        /// <param name="duvodUcel">Důvod použití RUIAN při dané činnosti.</param>
        /// <param name="jePozadovanOnlinePristup">Zda je požadován online přístup do RUIAN.</param>
        /// <param name="ruianNetUliceFiltr">Filtr pro vyhledání ulice.</param>
        /// <param name="prihlasovaciToken">Přihlašovací token AIS.</param>
        /// <returns>Výčet ulic.</returns>
        internal static Syvafen.KZR.Connector.Business.RuianNetUliceSeznam RuianVyhledejPrvekUlice(string agenda, string cinnost, string duvodUcel,
            bool jePozadovanOnlinePristup, Syvafen.KZR.Connector.Business.RuianNetUliceFiltr ruianNetUliceFiltr,
            Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.IDM.Connector.AuthService auth = new Syvafen.IDM.Connector.AuthService();
            Syvafen.KZR.Connector.Business.RuianNetUliceSeznam seznam = new Syvafen.KZR.Connector.Business.RuianNetUliceSeznam();

            kontrolaVstupnichParametru(seznam.Status, agenda, cinnost, duvodUcel, null);

            if (seznam.Status.Stav == enStav.OK)
            {
                if (ruianNetUliceFiltr != null)
                {
                    // The filter must carry a non-blank Ulice or a KodUlice value; whitespace-only
                    // text counts as missing.
                    if (string.IsNullOrWhiteSpace(ruianNetUliceFiltr.Ulice) && (!ruianNetUliceFiltr.KodUlice.HasValue))
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = " Není naplněna povinná filtrační položka Ulice nebo její kód";
                    }

                    // This is evaluated even when the street criterion already failed, so the two
                    // messages never appear together.
                    if (!auth.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken) && !jePozadovanOnlinePristup)
                    {
                        seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznam.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    seznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    seznam.Status.PopisStavu = "Filtr ulice nesmí být null";
                }

                if (seznam.Status.Stav == enStav.OK)
                {
                    // The business search runs only when Stav is still OK after both filter
                    // checks.
                    List<Syvafen.KZR.Business.RnUlice> vystup = Syvafen.KZR.Business.Common.VytvorSeznamUlic(ruianNetUliceFiltr);
                    if (vystup.Count > 0)
                    {
                        // Each street is copied with its own code and name plus the code and name
                        // of its municipality and district, then marked OK.
                        foreach (RnUlice ulice in vystup)
                        {
                            Connector.Business.RuianNetUlice polozka = new Connector.Business.RuianNetUlice();
                            polozka.Kod = ulice.Kod;
                            polozka.ObecKod = ulice.ObecKod;
                            polozka.OkresKod = ulice.OkresKod;
                            polozka.Nazev = ulice.Nazev;
                            polozka.NazevOkresu = ulice.NazevOkresu;
                            polozka.NazevObce = ulice.NazevObce;
                            polozka.Status.Stav = enStav.OK;
                            seznam.Seznam.Add(polozka);
                        }
                    }
                    else
                    {
                        // An empty search result is reported as ChybaData rather than as an input
                        // error.
                        seznam.Status.Stav = enStav.ChybaData;
                        seznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná ulice.";
                    }
                }
            }
            return seznam;
        }

        #endregion Ruian

        /// <summary>
        /// Metoda slouží k uknihování mapy aifo prostřednictvím ISZR.
        /// </summary>
        /// <param name="aifo">Aifo stáhnuté z RUIAN.</param>
        /// <param name="aisCil">Ais, se kterým se má AIFO knihovat.</param>
        /// <param name="agendaCil">Agenda, se kterou se má AIFO knihovat.</param>
        /// <param name="autorizacniToken">Token udávající práva pro přístup k IS RUIAN.</param>
        /// <param name="status">Aktuální (poslední) stav služby</param>
        /// <param name="prihlasovaciToken">Aktuální přihlašovací token.</param>
        /// <returns>Id uknihované mapy.</returns>
        internal static Syvafen.KZR.Connector.Business.IszrString UlozMapaAifo(Guid aifo, int aisCil, string agendaCil, Syvafen.IDM.Business.AutorizacniToken autorizacniToken, Syvafen.KZR.Connector.Status status, Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken)
        {
            // The caller's status becomes the result's status. If it is not OK, no ISZR request is
            // made and the result comes back with that status and no MyString.
            Syvafen.KZR.Connector.Business.IszrString vystup = new Syvafen.KZR.Connector.Business.IszrString();
            vystup.Status = status;

            AuthService auth = new AuthService();

            // Požádá o uloţení mapy aifo do ISZR. ISZR vrací id, pod kterým je mapa uložena.

            if (vystup.Status.Stav == enStav.OK)
            {
                // The target agenda is passed as the last argument.
                IszrUlozMapaAifoResponseType response = ZpracovaniUlozMapaAifo.PosliZadost(prihlasovaciToken, autorizacniToken, aifo, aisCil, agendaCil);

                //Změna statusu odpovědi ISZR
                if (response.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.IszrUlozMapaAifo.VysledekKodType.Item0 && response.IszrOdpoved != null)
                {
                    // This branch is reached only when VysledekKod equals VysledekKodType.Item0
                    // and IszrOdpoved is not null. The returned map id is then read from the
                    // nested UlozkaId.
                    vystup.MyString = response.IszrOdpoved.IszrUlozMapaAifoDataResponse.Ulozka.UlozkaId;
                }
                else
                {
                    // Every other outcome, including Item0 without an IszrOdpoved, is reported as
                    // ChybaAifo.
                    vystup.Status.Stav = enStav.ChybaAifo;
                    StringBuilder odpovedTxt = new StringBuilder();
                    // ZpracujOdpovedInfo writes ISZR's status details into odpovedTxt. When it
                    // writes nothing, PopisStavu keeps whatever the incoming status already held.
                    ZpracovaniStatus.ZpracujOdpovedInfo(response.OdpovedInfo, ref odpovedTxt);
                    if (odpovedTxt.Length > 0)
                        vystup.Status.PopisStavu = odpovedTxt.ToString();
                }

                // A legal log entry is written only when a map id was set, which means the map was
                // stored successfully.
                if (!string.IsNullOrWhiteSpace(vystup.MyString))
                {
                    bool jeLog;
                    string chyba;

                    // The legal log is written with both tokens and the literal text "UlozkaId".
                    // jeLog tells whether writing succeeded, and chyba carries the error text when
                    // it did not.
                    Syvafen.IDM.Business.LogZakonny.VytvoritNovyLogZakonny(out jeLog, out chyba, autorizacniToken, prihlasovaciToken, "UlozkaId");
                    if (!jeLog)
                    {
                        // A logging failure sets ChybaLogovani, but MyString still holds the
                        // stored map id. A caller therefore has to check Stav and not rely on a
                        // non-empty MyString alone.
                        vystup.Status.Stav = enStav.ChybaLogovani;
                        vystup.Status.PopisStavu = chyba;
                    }
                }
            }

            return vystup;
        }
        /// <summary>
        /// This overload builds a connector entrepreneur from a ROS record. A text name takes
        /// precedence over JmenoAifo, and a text address takes precedence over a RUIAN lookup, so
        /// exactly one form of each is assigned.
        /// </summary>
        private static Syvafen.KZR.Connector.Business.RosNetPodnikatel vytvoreniPodnikatele(RosPodnikatel rospodnikatel, Syvafen.IDM.Business.AutorizacniToken autorizacniToken
            , bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.KZR.Connector.Business.RosNetPodnikatel podnikatel = new Connector.Business.RosNetPodnikatel();
            if (rospodnikatel.JmenoText != null)
            {
                podnikatel.JmenoText = rospodnikatel.JmenoText;
            }
            else
            {
                podnikatel.JmenoAifo = rospodnikatel.JmenoAifo;
            }

            if (rospodnikatel.AdresaText != null)
            {
                podnikatel.AdresaText = rospodnikatel.AdresaText;
            }
            else
            {
                // When AdresaKod has no value, -1 is passed as the address code. Whatever that
                // lookup returns becomes AdresaObj.
                podnikatel.AdresaObj = RuianCtiPrvekAdresniMisto(rospodnikatel.AdresaKod.GetValueOrDefault(-1), autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
            }

            return podnikatel;
        }
        private static Syvafen.KZR.Connector.Business.RosNetPodnikatel vytvoreniPodnikatele(Syvafen.KZR.ISZR.RosCtiIco.FyzickaOsobaStavResponseType osobaResponse,
            Syvafen.KZR.ISZR.RosCtiIco.RosCtiIcoResponseType response, Syvafen.IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.KZR.Connector.Business.RosNetPodnikatel podnikatel = new Connector.Business.RosNetPodnikatel();

            // GetType() is compared for exact equality, so only an item of exactly
            // RosCtiIco.FoTextemPobytType matches. Such a person is given by text, and an address
            // is taken from AdresaPobytu.
            if (osobaResponse.Fo.Item.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType))
            {
                podnikatel.JmenoText = ((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).FoTextem;
                // AdresaPobytu.Item holds either a string, which is copied as AdresaText, or an
                // address code. The else branch unboxes that code, so it must be a boxed int or an
                // InvalidCastException is thrown.
                if (((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item.GetType() == typeof(string))
                {
                    podnikatel.AdresaText = (string)((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item;
                }
                else
                {
                    podnikatel.AdresaObj = RuianCtiPrvekAdresniMisto((int)((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
            }

            // This test is independent of the text-person test. A LokalniAifoType item is turned
            // by DejAifo, using response.MapaAifo, into the AIFO stored in JmenoAifo. If Fo.Item
            // matches neither type, this method assigns no name or address.
            if (osobaResponse.Fo.Item.GetType() == typeof(LokalniAifoType))
            {
                LokalniAifoType lokalniAifo = (LokalniAifoType)osobaResponse.Fo.Item;

                podnikatel.JmenoAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
            }

            return podnikatel;
        }
        /// <summary>
        /// This overload maps a person from a RosCtiSeznamIco response the same way the RosCtiIco
        /// overload does. It tests against this namespace's FoTextemPobytType and against the
        /// LokalniAifoType alias, which refers to Syvafen.KZR.ISZR.LokalniAifoType.
        /// </summary>
        private static Syvafen.KZR.Connector.Business.RosNetPodnikatel vytvoreniPodnikatele(Syvafen.KZR.ISZR.RosCtiSeznamIco.FyzickaOsobaResponseType osobaResponse,
            Syvafen.KZR.ISZR.RosCtiSeznamIco.RosCtiSeznamIcoResponseType response, Syvafen.IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.KZR.Connector.Business.RosNetPodnikatel podnikatel = new Connector.Business.RosNetPodnikatel();

            if (osobaResponse.Fo.Item.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiSeznamIco.FoTextemPobytType))
            {
                podnikatel.JmenoText = ((Syvafen.KZR.ISZR.RosCtiSeznamIco.FoTextemPobytType)osobaResponse.Fo.Item).FoTextem;

                // A string item is a text address; any other item is treated as a RUIAN address
                // code.
                if (((Syvafen.KZR.ISZR.RosCtiSeznamIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item.GetType() == typeof(string))
                {
                    podnikatel.AdresaText = (string)((Syvafen.KZR.ISZR.RosCtiSeznamIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item;
                }
                else
                {
                    // The code is unboxed from object, so the item must be a boxed int here.
                    podnikatel.AdresaObj = RuianCtiPrvekAdresniMisto((int)((Syvafen.KZR.ISZR.RosCtiSeznamIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
            }

            if (osobaResponse.Fo.Item.GetType() == typeof(LokalniAifoType))
            {
                LokalniAifoType lokalniAifo = (LokalniAifoType)osobaResponse.Fo.Item;

                // The AIFO map is taken from the enclosing response rather than from
                // osobaResponse, so the local value is resolved against that response's MapaAifo.
                podnikatel.JmenoAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
            }

            return podnikatel;
        }
        /// <summary>
        /// This overload gives the same treatment to a FyzickaOsobaResponse2Type from a
        /// RosCtiSeznamIco2 response. Its text type is the one declared in the RosCtiSeznamIco2
        /// namespace.
        /// </summary>
        private static Syvafen.KZR.Connector.Business.RosNetPodnikatel vytvoreniPodnikatele(Syvafen.KZR.ISZR.RosCtiSeznamIco2.FyzickaOsobaResponse2Type osobaResponse,
            Syvafen.KZR.ISZR.RosCtiSeznamIco2.RosCtiSeznamIco2ResponseType response, Syvafen.IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.KZR.Connector.Business.RosNetPodnikatel podnikatel = new Connector.Business.RosNetPodnikatel();

            // Both type tests use exact GetType() equality, so a subclass of either type would
            // match neither branch.
            if (osobaResponse.Fo.Item.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiSeznamIco2.FoTextemPobytType))
            {
                podnikatel.JmenoText = ((Syvafen.KZR.ISZR.RosCtiSeznamIco2.FoTextemPobytType)osobaResponse.Fo.Item).FoTextem;
                if (((Syvafen.KZR.ISZR.RosCtiSeznamIco2.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item.GetType() == typeof(string))
                {
                    podnikatel.AdresaText = (string)((Syvafen.KZR.ISZR.RosCtiSeznamIco2.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item;
                }
                else
                {
                    // A non-string address item is unboxed to int and resolved through
                    // RuianCtiPrvekAdresniMisto with the same tokens and online flag.
                    podnikatel.AdresaObj = RuianCtiPrvekAdresniMisto((int)((Syvafen.KZR.ISZR.RosCtiSeznamIco2.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
            }

            if (osobaResponse.Fo.Item.GetType() == typeof(LokalniAifoType))
            {
                LokalniAifoType lokalniAifo = (LokalniAifoType)osobaResponse.Fo.Item;

                // DejAifo looks up the local AIFO value in this response's MapaAifo and stores the
                // result as JmenoAifo.
                podnikatel.JmenoAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
            }

            return podnikatel;
        }
        /// <summary>
        /// This overload maps a FyzickaOsobaStavResponse2Type from a RosCtiPodleUdaju2 response
        /// into the same RosNetPodnikatel shape as the other overloads.
        /// </summary>
        private static Syvafen.KZR.Connector.Business.RosNetPodnikatel vytvoreniPodnikatele(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type osobaResponse,
            Syvafen.KZR.ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType response, Syvafen.IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.KZR.Connector.Business.RosNetPodnikatel podnikatel = new Connector.Business.RosNetPodnikatel();
            // The text branch here tests for Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType, so it
            // runs only when Fo.Item is exactly that type.
            if (osobaResponse.Fo.Item.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType))
            {
                podnikatel.JmenoText = ((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).FoTextem;
                if (((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item.GetType() == typeof(string))
                {
                    podnikatel.AdresaText = (string)((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item;
                }
                else
                {
                    // This branch is reached when AdresaPobytu.Item is not a string; the item is
                    // then unboxed to int as an address code.
                    podnikatel.AdresaObj = RuianCtiPrvekAdresniMisto((int)((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
            }

            if (osobaResponse.Fo.Item.GetType() == typeof(LokalniAifoType))
            {
                LokalniAifoType lokalniAifo = (LokalniAifoType)osobaResponse.Fo.Item;
                // The LokalniAifoType alias is used here as well, and the AIFO is resolved through
                // the RosCtiPodleUdaju2 response's MapaAifo.
                podnikatel.JmenoAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
            }

            return podnikatel;
        }
        /// <summary>
        /// This overload takes a FyzickaOsobaHrStavResponseType but the same
        /// RosCtiPodleUdaju2ResponseType as the overload above. Both person shapes from one
        /// response are therefore resolved against the same MapaAifo.
        /// </summary>
        private static Syvafen.KZR.Connector.Business.RosNetPodnikatel vytvoreniPodnikatele(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaHrStavResponseType osobaResponse,
            Syvafen.KZR.ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType response, Syvafen.IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken)
        {
            Syvafen.KZR.Connector.Business.RosNetPodnikatel podnikatel = new Connector.Business.RosNetPodnikatel();
            // As in the overload above, the text branch requires Fo.Item to be exactly
            // RosCtiIco.FoTextemPobytType.
            if (osobaResponse.Fo.Item.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType))
            {
                podnikatel.JmenoText = ((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).FoTextem;
                if (((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item.GetType() == typeof(string))
                {
                    podnikatel.AdresaText = (string)((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item;
                }
                else
                {
                    // The address code is unboxed from object, so anything other than a boxed int
                    // throws an InvalidCastException here.
                    podnikatel.AdresaObj = RuianCtiPrvekAdresniMisto((int)((Syvafen.KZR.ISZR.RosCtiIco.FoTextemPobytType)osobaResponse.Fo.Item).AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
            }

            if (osobaResponse.Fo.Item.GetType() == typeof(LokalniAifoType))
            {
                LokalniAifoType lokalniAifo = (LokalniAifoType)osobaResponse.Fo.Item;
                // If Fo.Item is a LokalniAifoType, JmenoAifo is set. If neither type test matched,
                // the entrepreneur is returned with no name or address assigned by this method.
                podnikatel.JmenoAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
            }

            return podnikatel;
        }
    }
}
