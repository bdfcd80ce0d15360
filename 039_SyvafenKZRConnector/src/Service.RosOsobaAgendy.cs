/*
 * Maps register replies about a person's agenda records into a list of RosNetOsobaAgendy, deciding
 * for each of four items (trade name, seat address, start date, end date) whether it may be shown.
 * Every overload runs the same three tests on each item: the caller's AutorizacniToken must grant
 * it, the reply must carry it, and its stav must be absent or OK. Items that pass are copied, and
 * their Czech display names are appended to the caller's vycetUdaju builder. Seat addresses given
 * as a code are resolved through RuianCtiPrvekAdresniMisto, the only use of the online flag and
 * login token.
 */
using System;
using System.Collections.Generic;
using System.ServiceModel;
using System.Text;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Legal-person overload for the RosCtiIco reply, which holds a single OsobaAgendy rather
        /// than a collection. The returned list therefore has zero or one element. The result is
        /// always a new list, never null. vycetUdaju is appended to but never cleared, so names
        /// from earlier calls stay in front of the ones added here.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiIco.PravnickaOsobaStavResponseType osobaResponse, AutorizacniToken autorizacniToken, Boolean jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            // The list is created before the null check so that a reply without agenda data yields
            // an empty list instead of null.
            List<RosNetOsobaAgendy> outRosNetOsobaAgendies = new List<RosNetOsobaAgendy>();
            // When OsobaAgendy is null, nothing is built and vycetUdaju is left untouched. The
            // method then returns the empty list.
            if (osobaResponse.OsobaAgendy != null)
            {
                // A single result object collects the four item statuses below, each of which is
                // assigned exactly once, on one of the three branches.
                RosNetOsobaAgendy osobaAgendy = new RosNetOsobaAgendy();

                // First test: the token must grant the trade-name item. If it does not, the status
                // is "Není oprávnění" and the reply value is not read at all.
                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                {                   
                    // Second test: a granted item missing from the reply is marked "Nejsou data",
                    // which is distinct from the permission text.
                    if (osobaResponse.OsobaAgendy.NazevOsoby != null)
                    {                       
                       // Third test: a missing stav (stavSpecified false) counts as OK. The trade
                       // name uses its own enum NazevOsobyStavTypeStav, while the other three
                       // items compare against StavRosType.
                       if (!osobaResponse.OsobaAgendy.NazevOsoby.stavSpecified || osobaResponse.OsobaAgendy.NazevOsoby.stav == Syvafen.KZR.ISZR.RosCtiIco.NazevOsobyStavTypeStav.OK)
                        {
                            osobaAgendy.ObchodniNazevStav = "OK";
                            osobaAgendy.ObchodniNazev = osobaResponse.OsobaAgendy.NazevOsoby.Value;
                            // Each accepted item adds its Czech name followed by ", ", so with
                            // name and address accepted the builder gains "<name>, <address>, ",
                            // with a trailing separator.
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                        }
                        else
                        {
                            // A stav other than OK is reported with the same text as a missing
                            // permission, so a consumer cannot tell the two cases apart from the
                            // status string alone.
                            osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.ObchodniNazevStav = "Nejsou data";
                    }                    
                }
                else
                {
                    // Without permission the ObchodniNazev field is left at whatever the
                    // RosNetOsobaAgendy constructor sets.
                    osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                }

                // The seat address follows the same three tests as the trade name. Its value,
                // however, can arrive in two forms, handled below.
                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                {
                    if (osobaResponse.OsobaAgendy.AdresaSidla != null)
                    {
                        if (!osobaResponse.OsobaAgendy.AdresaSidla.stavSpecified || osobaResponse.OsobaAgendy.AdresaSidla.stav == Syvafen.KZR.ISZR.RosCtiIco.StavRosType.OK)
                        {
                            osobaAgendy.AdresaSidlaStav = "OK";
                            // The code assumes Item holds either a string or a boxed int. A string
                            // is stored as free text. Anything else is unboxed with (int) and
                            // treated as an address-point code.
                            if (osobaResponse.OsobaAgendy.AdresaSidla.Item.GetType() == typeof(string))
                            {
                                osobaAgendy.AdresaSidlaText = (string)osobaResponse.OsobaAgendy.AdresaSidla.Item;
                            }
                            else
                            {
                                // The address-point code is resolved with a further lookup,
                                // passing along the online-access flag and login token. Its result
                                // goes into AdresaSidlaObj, while AdresaSidlaText stays unset.
                                osobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osobaResponse.OsobaAgendy.AdresaSidla.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                            }
                            // The append comes after the lookup. If RuianCtiPrvekAdresniMisto
                            // throws, the trade name may already be in vycetUdaju but the address
                            // name is not, and the status remains "OK" on an object that is never
                            // returned.
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                        }
                        else
                        {
                            osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.AdresaSidlaStav = "Nejsou data";
                    }                    
                }
                else
                {
                    osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                }

                // The start date of the authorisation is handled like the trade name: the value is
                // copied unchanged and the third name is appended.
                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                {
                    if (osobaResponse.OsobaAgendy.DatumVznikuOpravneni != null)
                    {
                        if (!osobaResponse.OsobaAgendy.DatumVznikuOpravneni.stavSpecified || osobaResponse.OsobaAgendy.DatumVznikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiIco.StavRosType.OK)
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "OK";
                            // The Value is copied as delivered by the reply type, without any
                            // conversion or range check here.
                            osobaAgendy.DatumVznikuOpravneni = osobaResponse.OsobaAgendy.DatumVznikuOpravneni.Value;
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                        }
                        else
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.DatumVznikuOpravneniStav = "Nejsou data";
                    }                    
                }
                else
                {
                    osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                }

                // The end date of the authorisation is the last of the four items. This fixes the
                // order in which names appear in vycetUdaju: trade name, address, start date, end
                // date.
                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                {
                    if (osobaResponse.OsobaAgendy.DatumZanikuOpravneni != null)
                    {
                        if (!osobaResponse.OsobaAgendy.DatumZanikuOpravneni.stavSpecified || osobaResponse.OsobaAgendy.DatumZanikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiIco.StavRosType.OK)
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "OK";
                            osobaAgendy.DatumZanikuOpravneni = osobaResponse.OsobaAgendy.DatumZanikuOpravneni.Value;
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                        }
                        else
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.DatumZanikuOpravneniStav = "Nejsou data";
                    }                        
                }
                else
                {
                    osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                }

                // The object is added only after all four statuses are set, so each returned
                // element carries a status for every item.
                outRosNetOsobaAgendies.Add(osobaAgendy);                
            }
            // The list is returned even when empty. Callers can distinguish "no agenda data" only
            // by Count being 0.
            return outRosNetOsobaAgendies;
        }


        /// <summary>
        /// Natural-person overload for the RosCtiIco reply, where OsobyAgendy is a collection. The
        /// result holds one element per entry, in the reply's order. The same four-item tests apply
        /// to every entry, but vycetUdaju is fed only during the first entry.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiIco.FyzickaOsobaStavResponseType osobaResponse, AutorizacniToken autorizacniToken, Boolean jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetOsobaAgendy> outRosNetOsobaAgendies = new List<RosNetOsobaAgendy>();

            // prvniPruchod limits appends to vycetUdaju to the first entry. With three entries
            // whose names are all accepted, the trade-name label is appended once rather than
            // three times.
            bool prvniPruchod = true;

            // A null collection gives an empty list. An empty collection does too, since the loop
            // body never runs.
            if (osobaResponse.OsobyAgendy != null)
            {
                // Each entry is mapped on its own. The token is queried again for every entry and
                // every item, rather than once for the whole call.
                foreach (Syvafen.KZR.ISZR.RosCtiIco.OsobaAgendyStavResponseType rosOsobaAgendy in osobaResponse.OsobyAgendy)
                {
                    // A fresh object per entry keeps statuses from one entry from leaking into the
                    // next.
                    RosNetOsobaAgendy osobaAgendy = new RosNetOsobaAgendy();
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                    {                       
                        if (rosOsobaAgendy.NazevOsoby != null)
                        {
                            if (!rosOsobaAgendy.NazevOsoby.stavSpecified || rosOsobaAgendy.NazevOsoby.stav == Syvafen.KZR.ISZR.RosCtiIco.NazevOsobyStavTypeStav.OK)
                            {
                                osobaAgendy.ObchodniNazevStav = "OK";
                                osobaAgendy.ObchodniNazev = rosOsobaAgendy.NazevOsoby.Value;
                                // Only the first entry decides which labels are appended. An item
                                // that is rejected in the first entry but accepted in a later one
                                // adds no label at all.
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.ObchodniNazevStav = "Nejsou data";
                        }
                    }
                    else
                    {
                        osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                    }

                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                    {
                        if (rosOsobaAgendy.AdresaSidla != null)
                        {
                            if (!rosOsobaAgendy.AdresaSidla.stavSpecified || rosOsobaAgendy.AdresaSidla.stav == Syvafen.KZR.ISZR.RosCtiIco.StavRosType.OK)
                            {
                                osobaAgendy.AdresaSidlaStav = "OK";
                                // The same string-or-int rule as in the legal-person overloads
                                // applies to each entry's address, so a list of N entries may
                                // trigger up to N address lookups.
                                if (rosOsobaAgendy.AdresaSidla.Item.GetType() == typeof(string))
                                {
                                    osobaAgendy.AdresaSidlaText = (string)rosOsobaAgendy.AdresaSidla.Item;
                                }
                                else
                                {
                                    // The lookup runs for every entry with a coded address, not
                                    // only the first. prvniPruchod affects only the label text,
                                    // not the data.
                                    osobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)rosOsobaAgendy.AdresaSidla.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }
                                // The address label is appended after the lookup, so an exception
                                // there leaves vycetUdaju holding only the labels appended before
                                // it.
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.AdresaSidlaStav = "Nejsou data";
                        }                        
                    }
                    else
                    {
                        osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                    }

                    // The start-date handling matches the legal-person version, apart from the
                    // first-entry guard on the append.
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                    {
                        if (rosOsobaAgendy.DatumVznikuOpravneni != null)
                        {
                            if (!rosOsobaAgendy.DatumVznikuOpravneni.stavSpecified || rosOsobaAgendy.DatumVznikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiIco.StavRosType.OK)
                            {
                                osobaAgendy.DatumVznikuOpravneniStav = "OK";
                                osobaAgendy.DatumVznikuOpravneni = rosOsobaAgendy.DatumVznikuOpravneni.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "Nejsou data";
                        }   
                    }
                    else
                    {
                        osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                    }

                    // The end-date handling likewise differs from the single-entry version only by
                    // the prvniPruchod guard.
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                    {
                        if (rosOsobaAgendy.DatumZanikuOpravneni != null)
                        {
                            if (!rosOsobaAgendy.DatumZanikuOpravneni.stavSpecified || rosOsobaAgendy.DatumZanikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiIco.StavRosType.OK)
                            {
                                osobaAgendy.DatumZanikuOpravneniStav = "OK";
                                osobaAgendy.DatumZanikuOpravneni = rosOsobaAgendy.DatumZanikuOpravneni.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "Nejsou data";
                        }   
                    }
                    else
                    {
                        osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                    }

                    // Entries are appended in the reply's order, so the index in the result
                    // matches the index in OsobyAgendy.
                    outRosNetOsobaAgendies.Add(osobaAgendy);                
                    // The flag is cleared after each entry regardless of which items passed, so
                    // from the second entry onward no labels are appended.
                    prvniPruchod = false;
                }
            }
            // For a reply with entries, the count of the returned list equals the count of
            // OsobyAgendy.
            return outRosNetOsobaAgendies;
        }



        /// <summary>
        /// Natural-person overload for the RosCtiPodleUdaju2 FyzickaOsobaStavResponse2Type reply.
        /// Its entries are of type OsobaAgendyHrStavResponseType, and its enums come from the
        /// RosCtiPodleUdaju2 namespace rather than RosCtiIco. Otherwise its logic matches the
        /// RosCtiIco natural-person overload step for step. Any change to the mapping rules has to
        /// be repeated in all five overloads.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type osobaResponse, AutorizacniToken autorizacniToken, Boolean jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetOsobaAgendy> outRosNetOsobaAgendies = new List<RosNetOsobaAgendy>();

            // This flag plays the same role as in the RosCtiIco overload: labels are appended only
            // while the first entry is processed.
            bool prvniPruchod = true;

            if (osobaResponse.OsobyAgendy != null)
            {
                // The collection elements here are OsobaAgendyHrStavResponseType, the same element
                // type as the FyzickaOsobaHrStavResponseType overload below uses.
                foreach (Syvafen.KZR.ISZR.RosCtiPodleUdaju2.OsobaAgendyHrStavResponseType rosOsobaAgendy in osobaResponse.OsobyAgendy)
                {
                    RosNetOsobaAgendy osobaAgendy = new RosNetOsobaAgendy();
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                    {                       
                        if (rosOsobaAgendy.NazevOsoby != null)
                        {
                            // The stav comparisons use RosCtiPodleUdaju2.NazevOsobyStavTypeStav,
                            // so an OK from the RosCtiIco enum would not match here.
                            if (!rosOsobaAgendy.NazevOsoby.stavSpecified || rosOsobaAgendy.NazevOsoby.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.NazevOsobyStavTypeStav.OK)
                            {
                                osobaAgendy.ObchodniNazevStav = "OK";
                                osobaAgendy.ObchodniNazev = rosOsobaAgendy.NazevOsoby.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.ObchodniNazevStav = "Nejsou data";
                        }
                    }
                    else
                    {
                        osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                    }

                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                    {
                        if (rosOsobaAgendy.AdresaSidla != null)
                        {
                            if (!rosOsobaAgendy.AdresaSidla.stavSpecified || rosOsobaAgendy.AdresaSidla.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                            {
                                osobaAgendy.AdresaSidlaStav = "OK";
                                // The address Item again must be a string or a boxed int. Only the
                                // int form causes a RuianCtiPrvekAdresniMisto call.
                                if (rosOsobaAgendy.AdresaSidla.Item.GetType() == typeof(string))
                                {
                                    osobaAgendy.AdresaSidlaText = (string)rosOsobaAgendy.AdresaSidla.Item;
                                }
                                else
                                {
                                    // Each coded address costs a separate lookup, run with the
                                    // caller's online flag and login token.
                                    osobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)rosOsobaAgendy.AdresaSidla.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.AdresaSidlaStav = "Nejsou data";
                        }                        
                    }
                    else
                    {
                        osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                    }

                    // The start date follows the usual tests, with the label appended only on the
                    // first entry.
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                    {
                        if (rosOsobaAgendy.DatumVznikuOpravneni != null)
                        {
                            if (!rosOsobaAgendy.DatumVznikuOpravneni.stavSpecified || rosOsobaAgendy.DatumVznikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                            {
                                osobaAgendy.DatumVznikuOpravneniStav = "OK";
                                osobaAgendy.DatumVznikuOpravneni = rosOsobaAgendy.DatumVznikuOpravneni.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "Nejsou data";
                        }   
                    }
                    else
                    {
                        osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                    }

                    // The end date is the last item, completing the four statuses for this entry.
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                    {
                        if (rosOsobaAgendy.DatumZanikuOpravneni != null)
                        {
                            if (!rosOsobaAgendy.DatumZanikuOpravneni.stavSpecified || rosOsobaAgendy.DatumZanikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                            {
                                osobaAgendy.DatumZanikuOpravneniStav = "OK";
                                osobaAgendy.DatumZanikuOpravneni = rosOsobaAgendy.DatumZanikuOpravneni.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "Nejsou data";
                        }   
                    }
                    else
                    {
                        osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                    }

                    // Each finished entry object is added to the result before the loop moves on
                    // to the next entry.
                    outRosNetOsobaAgendies.Add(osobaAgendy);                
                    // After this point later entries still get full statuses and data, but
                    // contribute nothing to vycetUdaju.
                    prvniPruchod = false;
                }
            }
            // The returned list is freshly built per call and shares no objects with earlier
            // results.
            return outRosNetOsobaAgendies;
        }


        /// <summary>
        /// Natural-person overload for the RosCtiPodleUdaju2 FyzickaOsobaHrStavResponseType reply.
        /// Its body matches the FyzickaOsobaStavResponse2Type overload above, including the element
        /// type and enums. Only the declared type of the reply parameter differs, which selects
        /// this overload at compile time.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaHrStavResponseType osobaResponse, AutorizacniToken autorizacniToken, Boolean jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetOsobaAgendy> outRosNetOsobaAgendies = new List<RosNetOsobaAgendy>();

            // As in the other collection overloads, this flag keeps vycetUdaju free of repeated
            // labels across entries.
            bool prvniPruchod = true;

            if (osobaResponse.OsobyAgendy != null)
            {
                // A null OsobyAgendy skips this loop entirely, returning an empty list and
                // appending nothing.
                foreach (Syvafen.KZR.ISZR.RosCtiPodleUdaju2.OsobaAgendyHrStavResponseType rosOsobaAgendy in osobaResponse.OsobyAgendy)
                {
                    RosNetOsobaAgendy osobaAgendy = new RosNetOsobaAgendy();
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                    {                       
                        if (rosOsobaAgendy.NazevOsoby != null)
                        {
                            if (!rosOsobaAgendy.NazevOsoby.stavSpecified || rosOsobaAgendy.NazevOsoby.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.NazevOsobyStavTypeStav.OK)
                            {
                                osobaAgendy.ObchodniNazevStav = "OK";
                                osobaAgendy.ObchodniNazev = rosOsobaAgendy.NazevOsoby.Value;
                                // Labels for accepted items are taken from the token's
                                // CeskyNazevPolozky, the same source the other overloads use, so
                                // output text is consistent across reply types.
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.ObchodniNazevStav = "Nejsou data";
                        }
                    }
                    else
                    {
                        osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                    }

                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                    {
                        if (rosOsobaAgendy.AdresaSidla != null)
                        {
                            if (!rosOsobaAgendy.AdresaSidla.stavSpecified || rosOsobaAgendy.AdresaSidla.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                            {
                                osobaAgendy.AdresaSidlaStav = "OK";
                                // Here, too, the address form is chosen by the runtime type of
                                // Item: text is stored directly, and a code is resolved through a
                                // further lookup.
                                if (rosOsobaAgendy.AdresaSidla.Item.GetType() == typeof(string))
                                {
                                    osobaAgendy.AdresaSidlaText = (string)rosOsobaAgendy.AdresaSidla.Item;
                                }
                                else
                                {
                                    // The resolved address object replaces nothing else on the
                                    // entry, since AdresaSidlaText is left unset on this branch.
                                    osobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)rosOsobaAgendy.AdresaSidla.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.AdresaSidlaStav = "Nejsou data";
                        }                        
                    }
                    else
                    {
                        osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                    }

                    // The start-date status strings are the same three values used everywhere in
                    // this class: "OK", "Nejsou data" and "Není oprávnění".
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                    {
                        if (rosOsobaAgendy.DatumVznikuOpravneni != null)
                        {
                            if (!rosOsobaAgendy.DatumVznikuOpravneni.stavSpecified || rosOsobaAgendy.DatumVznikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                            {
                                osobaAgendy.DatumVznikuOpravneniStav = "OK";
                                osobaAgendy.DatumVznikuOpravneni = rosOsobaAgendy.DatumVznikuOpravneni.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "Nejsou data";
                        }   
                    }
                    else
                    {
                        osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                    }

                    // The end date repeats the same three-branch pattern for the last item.
                    if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                    {
                        if (rosOsobaAgendy.DatumZanikuOpravneni != null)
                        {
                            if (!rosOsobaAgendy.DatumZanikuOpravneni.stavSpecified || rosOsobaAgendy.DatumZanikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                            {
                                osobaAgendy.DatumZanikuOpravneniStav = "OK";
                                osobaAgendy.DatumZanikuOpravneni = rosOsobaAgendy.DatumZanikuOpravneni.Value;
                                if (prvniPruchod)
                                {                                    
                                    vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                                }
                            }
                            else
                            {
                                osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                            }
                        }
                        else
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "Nejsou data";
                        }   
                    }
                    else
                    {
                        osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                    }

                    // One result element is produced per input entry, even when every item on it
                    // was rejected.
                    outRosNetOsobaAgendies.Add(osobaAgendy);                
                    // Clearing the flag here, after the Add, means the first entry's labels are
                    // all appended before any later entry is looked at.
                    prvniPruchod = false;
                }
            }
            // The caller receives the list. vycetUdaju has already been updated in place through
            // the shared builder.
            return outRosNetOsobaAgendies;
        }


        /// <summary>
        /// Legal-person overload for the RosCtiPodleUdaju2 reply: a single OsobaAgendy, at most one
        /// result element, and an unconditional append for each accepted item. It mirrors the
        /// RosCtiIco legal-person overload, using this namespace's enums.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type osobaResponse, AutorizacniToken autorizacniToken, Boolean jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetOsobaAgendy> outRosNetOsobaAgendies = new List<RosNetOsobaAgendy>();
            // A null OsobaAgendy returns an empty list with no appends, as in the other overloads.
            if (osobaResponse.OsobaAgendy != null)
            {
                // With only one agenda record, no first-entry flag is needed, and every accepted
                // item appends its label directly.
                RosNetOsobaAgendy osobaAgendy = new RosNetOsobaAgendy();

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                {                   
                    if (osobaResponse.OsobaAgendy.NazevOsoby != null)
                    {                       
                       // stav is optional on each item: when stavSpecified is false, the value is
                       // accepted as if stav were OK.
                       if (!osobaResponse.OsobaAgendy.NazevOsoby.stavSpecified || osobaResponse.OsobaAgendy.NazevOsoby.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.NazevOsobyStavTypeStav.OK)
                        {
                            osobaAgendy.ObchodniNazevStav = "OK";
                            osobaAgendy.ObchodniNazev = osobaResponse.OsobaAgendy.NazevOsoby.Value;
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                        }
                        else
                        {
                            osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.ObchodniNazevStav = "Nejsou data";
                    }                    
                }
                else
                {
                    osobaAgendy.ObchodniNazevStav = "Není oprávnění";
                }

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                {
                    if (osobaResponse.OsobaAgendy.AdresaSidla != null)
                    {
                        if (!osobaResponse.OsobaAgendy.AdresaSidla.stavSpecified || osobaResponse.OsobaAgendy.AdresaSidla.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                        {
                            osobaAgendy.AdresaSidlaStav = "OK";
                            // Item is expected to be a string or a boxed int. Any other runtime
                            // type fails at the (int) unboxing.
                            if (osobaResponse.OsobaAgendy.AdresaSidla.Item.GetType() == typeof(string))
                            {
                                osobaAgendy.AdresaSidlaText = (string)osobaResponse.OsobaAgendy.AdresaSidla.Item;
                            }
                            else
                            {
                                // Only this branch, covering a coded address, uses
                                // jePozadovanOnlinePristup and prihlasovaciToken.
                                osobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osobaResponse.OsobaAgendy.AdresaSidla.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                            }
                            // The address label is appended whether the address arrived as text or
                            // as a resolved code.
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                        }
                        else
                        {
                            osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.AdresaSidlaStav = "Nejsou data";
                    }                    
                }
                else
                {
                    osobaAgendy.AdresaSidlaStav = "Není oprávnění";
                }

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                {
                    if (osobaResponse.OsobaAgendy.DatumVznikuOpravneni != null)
                    {
                        if (!osobaResponse.OsobaAgendy.DatumVznikuOpravneni.stavSpecified || osobaResponse.OsobaAgendy.DatumVznikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "OK";
                            osobaAgendy.DatumVznikuOpravneni = osobaResponse.OsobaAgendy.DatumVznikuOpravneni.Value;
                            // A start date adds its label as the third entry in the builder when
                            // the name and address were also accepted.
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                        }
                        else
                        {
                            osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.DatumVznikuOpravneniStav = "Nejsou data";
                    }                    
                }
                else
                {
                    osobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                }

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                {
                    if (osobaResponse.OsobaAgendy.DatumZanikuOpravneni != null)
                    {
                        if (!osobaResponse.OsobaAgendy.DatumZanikuOpravneni.stavSpecified || osobaResponse.OsobaAgendy.DatumZanikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.StavRosType.OK)
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "OK";
                            osobaAgendy.DatumZanikuOpravneni = osobaResponse.OsobaAgendy.DatumZanikuOpravneni.Value;
                            // The end-date label is the last one this call can append. A fully
                            // accepted reply adds four labels, each followed by ", ".
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                        }
                        else
                        {
                            osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        osobaAgendy.DatumZanikuOpravneniStav = "Nejsou data";
                    }                        
                }
                else
                {
                    osobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                }

                // The single object always carries all four statuses by this point, even if none
                // of the items was accepted.
                outRosNetOsobaAgendies.Add(osobaAgendy);                
            }
            // The list returned here has either no element or exactly one.
            return outRosNetOsobaAgendies;
        }
    }
}
