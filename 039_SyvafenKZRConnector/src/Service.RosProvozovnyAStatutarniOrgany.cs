/*
 * Converts establishment and statutory body data from the various ROS reply types into the
 * connector's RosNetProvozovna and RosNetStatutarniOrgan lists. Each vytvoreniSeznamuProvozoven
 * overload handles one reply type and copies the ICP, the dates and the address of each
 * establishment. The SeznamIco and SeznamIco2 overloads read the dates one level deeper, from
 * wrapper objects. An address arrives either as free text or as an integer code, and a code is
 * resolved by RuianCtiPrvekAdresniMisto with the authorization token, online flag and login token
 * the caller passes through. The statutory body builders for RosCtiIco and RosCtiPodleUdaju2
 * replies also write a status string onto the RosNetOsoba passed in, and they translate local AIFO
 * values through the reply's MapaAifo.
 */
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using System.Collections.Generic;
using RosCtiIco = Syvafen.KZR.ISZR.RosCtiIco;
using RosCtiPodleUdaju = Syvafen.KZR.ISZR.RosCtiPodleUdaju;
using RosCtiPodleUdaju2 = Syvafen.KZR.ISZR.RosCtiPodleUdaju2;
using RosCtiSeznamIco = Syvafen.KZR.ISZR.RosCtiSeznamIco;
using RosCtiSeznamIco2 = Syvafen.KZR.ISZR.RosCtiSeznamIco2;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// Protokol komunikace s KZR
    /// </summary>
    internal partial class Service
    {
        /// <summary>
        /// Builds one RosNetProvozovna per establishment, in reply order. An empty Provozovny
        /// collection gives an empty list, while a null one makes the foreach throw.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiPodleUdaju2.ProvozovnaStavType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                // The start date is read with no null check, unlike the end date below, so an
                // establishment without a start date fails here instead of being skipped.
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti;
                // This is an exact type test. A string Item is a textual address, and anything
                // else is unboxed as int in the else branch, so an Item of another type throws
                // InvalidCastException and a null Item throws on GetType.
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    // Only the numeric address code is passed on. The tokens and the online flag
                    // travel unchanged from the caller, and this call runs once for each
                    // establishment that has a coded address.
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }
    
        /// <summary>
        /// Same mapping as the RosCtiPodleUdaju2 natural person overload, applied to the
        /// RosCtiPodleUdaju reply type.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiPodleUdaju.FyzickaOsobaHrStavResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiPodleUdaju.ProvozovnaStavType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.Value;
                // The end date is copied only when present; otherwise the property keeps whatever
                // value a new RosNetProvozovna holds.
                if (provozovna.DatumUkonceniCinnosti != null)
                    rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// Legal person variant of the RosCtiPodleUdaju2 mapping. The body matches the natural
        /// person one, and only the reply type differs.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiPodleUdaju2.ProvozovnaStavType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// RosCtiIco natural person reply, mapped with the same steps and the same address rule as
        /// the overloads above.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiIco.FyzickaOsobaStavResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiIco.ProvozovnaStavType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// RosCtiIco legal person reply, with the same field copying, end date check and address
        /// resolution.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiIco.PravnickaOsobaStavResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiIco.ProvozovnaStavType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// SeznamIco replies wrap each date in its own object, so both dates are read through the
        /// ...Udaj member of that wrapper.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiSeznamIco.FyzickaOsobaResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiSeznamIco.ProvozovnaResponseType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                // Both the start date wrapper and its inner value are dereferenced without checks.
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.Value;
                // The wrapper and its inner value must both be non-null before the end date is
                // copied; if either is null the end date stays unset.
                if (provozovna.DatumUkonceniCinnosti != null)
                    if (provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj != null)
                        rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// Legal person counterpart for SeznamIco, with the same nested date handling as the
        /// natural person overload above.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiSeznamIco.PravnickaOsobaResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiSeznamIco.ProvozovnaResponseType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    if (provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj != null)
                        rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// SeznamIco2 natural person reply, mapped exactly like the SeznamIco overloads, including
        /// the two-level end date check.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiSeznamIco2.FyzickaOsobaResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiSeznamIco2.ProvozovnaResponseType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    if (provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj != null)
                        rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// SeznamIco2 legal person reply, with the same nested dates and the same text-or-code
        /// address rule.
        /// </summary>
        private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosCtiSeznamIco2.PravnickaOsobaResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
            foreach (RosCtiSeznamIco2.ProvozovnaResponseType provozovna in osobaResponse.Provozovny)
            {
                RosNetProvozovna rosNETProvozovna = new RosNetProvozovna();
                rosNETProvozovna.Icp = provozovna.Icp;
                rosNETProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.Value;
                if (provozovna.DatumUkonceniCinnosti != null)
                    if (provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj != null)
                        rosNETProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj;
                if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
                {
                    rosNETProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
                }
                else
                {
                    rosNETProvozovna.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamProvozoven.Add(rosNETProvozovna);
            }
            return seznamProvozoven;
        }

        /// <summary>
        /// Maps the statutory bodies of an already converted RosOsoba. Unlike the reply-based
        /// overloads, it skips no entries and sets no status on a person.
        /// </summary>
        private static List<RosNetStatutarniOrgan> vytvoreniSeznamuStatutarnichOrganu(RosOsoba rosOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetStatutarniOrgan> seznamStatOrganu = new List<RosNetStatutarniOrgan>();
            foreach (RosStatutarniOrgan statOrgan in rosOsoba.RosStatutarniOrganSeznam)
            {
                RosNetStatutarniOrgan rosNETStatOrgan = new RosNetStatutarniOrgan();
                // Identity comes from one source only, in this order: name text, then AIFO, then
                // ICO. The ICO is copied even when it is null, so a body with none of the three
                // has no identity field set.
                if (statOrgan.NazevText != null)
                {
                    rosNETStatOrgan.NazevText = statOrgan.NazevText;
                }
                else
                {
                    {
                        if (statOrgan.StatutarniOrganAifo != null)
                            rosNETStatOrgan.StatutarniOrganAifo = statOrgan.StatutarniOrganAifo;
                        else
                            rosNETStatOrgan.StatutarniOrganIco = statOrgan.StatutarniOrganIco;
                    }
                }
                // A text address takes precedence. Otherwise the numeric code is resolved, and a
                // missing AdresaKod is passed on as -1 instead of throwing.
                if (statOrgan.AdresaText != null)
                {
                    rosNETStatOrgan.AdresaText = statOrgan.AdresaText;
                }
                else
                {
                    rosNETStatOrgan.AdresaObj = RuianCtiPrvekAdresniMisto(statOrgan.AdresaKod.GetValueOrDefault(-1), autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                seznamStatOrganu.Add(rosNETStatOrgan);
            }
            return seznamStatOrganu;
        }

        /// <summary>
        /// Converts the statutory bodies of a legal person from a RosCtiIco reply and records on
        /// rosNETOsoba whether any body was readable. The response parameter is used only for its
        /// MapaAifo.
        /// </summary>
        private static List<RosNetStatutarniOrgan> vytvoreniSeznamuStatutarnichOrganu(RosCtiIco.PravnickaOsobaStavResponseType osobaResponse, RosCtiIco.RosCtiIcoResponseType response, RosNetOsoba rosNETOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetStatutarniOrgan> seznamStatOrganu = new List<RosNetStatutarniOrgan>();
            foreach (RosCtiIco.StatutarniOrganStavType statOrgan in osobaResponse.StatutarniOrgany)
            {
                // A null entry adds nothing to the list and counts as an unreadable body for the
                // status.
                if (statOrgan != null)
                {
                    // A statutory body counts as readable when the reply gives no state for it or
                    // the state is zero. Each readable body sets StatutarniOrganyStav to "OK",
                    // and an unreadable one never replaces "OK", so one readable body keeps the
                    // whole person at "OK".
                    if (statOrgan.stavSpecified == false || statOrgan.stav == 0)
                    {
                        // The status is set before the body's fields are read, so the person
                        // already carries "OK" if mapping this body then throws.
                        rosNETOsoba.StatutarniOrganyStav = "OK";
                        RosNetStatutarniOrgan rosNETStatOrgan = new RosNetStatutarniOrgan();
                        // These are separate ifs on distinct exact runtime types, so Item enters
                        // at most one branch. An Item that matches none still adds an empty
                        // RosNetStatutarniOrgan to the list.
                        if (statOrgan.Item.GetType() == typeof(int))
                        {
                            rosNETStatOrgan.StatutarniOrganIco = (int?)statOrgan.Item;
                        }
                        if (statOrgan.Item.GetType() == typeof(RosCtiIco.FoType))
                        {
                            // A natural person body carries either a name with a residence address
                            // or a local AIFO. The AIFO branch sets no name and no address.
                            if (((RosCtiIco.FoType)statOrgan.Item).Item.GetType() == typeof(RosCtiIco.FoTextemPobytType))
                            {
                                RosCtiIco.FoTextemPobytType TextemAdresa = (RosCtiIco.FoTextemPobytType)((RosCtiIco.FoType)statOrgan.Item).Item;

                                rosNETStatOrgan.NazevText = TextemAdresa.FoTextem;
                                if (TextemAdresa.AdresaPobytu.Item.GetType() == typeof(string))
                                {
                                    rosNETStatOrgan.AdresaText = (string)TextemAdresa.AdresaPobytu.Item;
                                }
                                else
                                {
                                    rosNETStatOrgan.AdresaObj = RuianCtiPrvekAdresniMisto((int)TextemAdresa.AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }
                            }

                            if (((RosCtiIco.FoType)statOrgan.Item).Item.GetType() == typeof(LokalniAifoType))
                            {
                                var Aifo = ((RosCtiIco.FoType)statOrgan.Item).Item;
                                LokalniAifoType lokalniAifo = ((LokalniAifoType) Aifo);
                                // The local AIFO value is translated through this reply's MapaAifo
                                // by ZpracovaniCommon.DejAifo before it is stored.
                                rosNETStatOrgan.StatutarniOrganAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
                            }
                        }
                        // A legal person body brings a name plus an address, which is either text
                        // or a code resolved like an establishment address.
                        if (statOrgan.Item.GetType() == typeof(RosCtiIco.NazevAdresaType))
                        {
                            rosNETStatOrgan.NazevText = ((RosCtiIco.NazevAdresaType)statOrgan.Item).Nazev;
                            if (((RosCtiIco.NazevAdresaType)statOrgan.Item).Adresa.Item.GetType() == typeof(string))
                            {
                                rosNETStatOrgan.AdresaText = (string)((RosCtiIco.NazevAdresaType)statOrgan.Item).Adresa.Item;
                            }
                            else
                            {
                                rosNETStatOrgan.AdresaObj = RuianCtiPrvekAdresniMisto((int)((RosCtiIco.NazevAdresaType)statOrgan.Item).Adresa.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                            }
                        }
                        // The body is added after all branches, so it is listed whichever identity
                        // form it had.
                        seznamStatOrganu.Add(rosNETStatOrgan);
                    }
                    else if (rosNETOsoba.StatutarniOrganyStav != "OK")
                    {
                        // Example with body states 5, 0, 5: the status becomes "Není oprávnění",
                        // then "OK", then stays "OK". With states 5, 5 the result is "Není
                        // oprávnění" and an empty list, and with no bodies at all the status keeps
                        // the caller's value.
                        rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
                    }
                }
                else if (rosNETOsoba.StatutarniOrganyStav != "OK")
                {
                    rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
                }
            }
            return seznamStatOrganu;
        }

        /// <summary>
        /// RosCtiPodleUdaju2 counterpart of the RosCtiIco overload, with the same status rules.
        /// Here each body holds an Items collection instead of a single Item.
        /// </summary>
        private static List<RosNetStatutarniOrgan> vytvoreniSeznamuStatutarnichOrganu(RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type osobaResponse, RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType response, RosNetOsoba rosNETOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetStatutarniOrgan> seznamStatOrganu = new List<RosNetStatutarniOrgan>();
            foreach (RosCtiPodleUdaju2.StatOrganZastupceStavResponseType statOrgan in osobaResponse.StatutarniOrgany)
            {
                if (statOrgan != null)
                {
                    if (statOrgan.stavSpecified == false || statOrgan.stav == 0)
                    {
                        rosNETOsoba.StatutarniOrganyStav = "OK";
                        RosNetStatutarniOrgan rosNETStatOrgan = new RosNetStatutarniOrgan();

                        // Every item is examined in order and each may set fields, so a later item
                        // overwrites an earlier one. For example, two name-and-address items leave
                        // the second item's name. A null item throws on GetType, and a null Items
                        // collection throws in the foreach.
                        foreach (object item in statOrgan.Items)
                        {
                            if (item.GetType() == typeof(int))
                            {
                                rosNETStatOrgan.StatutarniOrganIco = (int?)(item);
                            }
                            // Items are matched by exact runtime type against the types tested
                            // here. An item of any other type is passed over without error and
                            // sets nothing.
                            if (item.GetType() == typeof(RosCtiPodleUdaju.FoType))
                            {
                                if (((RosCtiPodleUdaju.FoType)item).Item.GetType() == typeof(RosCtiPodleUdaju.FoTextemPobytType))
                                {
                                    RosCtiPodleUdaju.FoTextemPobytType TextemAdresa = (RosCtiPodleUdaju.FoTextemPobytType)((RosCtiPodleUdaju.FoType)item).Item;

                                    rosNETStatOrgan.NazevText = TextemAdresa.FoTextem;
                                    if (TextemAdresa.AdresaPobytu.Item.GetType() == typeof(string))
                                    {
                                        rosNETStatOrgan.AdresaText = (string)TextemAdresa.AdresaPobytu.Item;
                                    }
                                    else
                                    {
                                        // A coded residence address is resolved with the same
                                        // tokens and online flag as every other address handled in
                                        // this class part.
                                        rosNETStatOrgan.AdresaObj = RuianCtiPrvekAdresniMisto((int)TextemAdresa.AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                    }
                                }

                                if (((RosCtiPodleUdaju.FoType)item).Item.GetType() == typeof(LokalniAifoType))
                                {
                                    var Aifo = ((RosCtiPodleUdaju.FoType)item).Item;
                                    LokalniAifoType lokalniAifo = ((LokalniAifoType)Aifo);
                                    // As in the RosCtiIco overload, the local AIFO is resolved
                                    // through this reply's MapaAifo before it is stored.
                                    rosNETStatOrgan.StatutarniOrganAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, lokalniAifo.Value);
                                }
                            }
                            if (item.GetType() == typeof(RosCtiPodleUdaju.NazevAdresaType))
                            {
                                rosNETStatOrgan.NazevText = ((RosCtiPodleUdaju.NazevAdresaType)item).Nazev;
                                if (((RosCtiPodleUdaju.NazevAdresaType)item).Adresa.Item.GetType() == typeof(string))
                                {
                                    rosNETStatOrgan.AdresaText = (string)((RosCtiPodleUdaju.NazevAdresaType)item).Adresa.Item;
                                }
                                else
                                {
                                    rosNETStatOrgan.AdresaObj = RuianCtiPrvekAdresniMisto((int)((RosCtiPodleUdaju.NazevAdresaType)item).Adresa.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }
                            }
                        }
                        // One result is added per readable body, even if none of its items matched
                        // a tested type.
                        seznamStatOrganu.Add(rosNETStatOrgan);
                    }
                    else if (rosNETOsoba.StatutarniOrganyStav != "OK")
                    {
                        rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
                    }
                }
                else if (rosNETOsoba.StatutarniOrganyStav != "OK")
                {
                    // Null entries count as unreadable for the status, just like bodies with a
                    // non-zero state.
                    rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
                }
            }
            // The returned list holds only readable bodies; the status left on rosNETOsoba is the
            // second output of this call.
            return seznamStatOrganu;
        }
    }
}
