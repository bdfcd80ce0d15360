/*
 * Maps data-box entries and agenda-person data into the RosNet* output objects of the partial
 * Service class, from a business-layer RosOsoba and from several ISZR response types. The
 * vytvoreniSeznamuDatovychSchranek overloads walk a DatoveSchranky collection and copy Idds and
 * the typ text of each entry. The ISZR overloads copy only entries whose stav is OPRAVNĚN or
 * unspecified, and meanwhile write a summary status into the caller's RosNetOsoba. The
 * vytvoreniSeznamuOsobaAgendy overloads gate each field on autorizacniToken permissions, append
 * the Czech names of released fields to the caller's vycetUdaju StringBuilder, and resolve numeric
 * address codes through RuianCtiPrvekAdresniMisto.
 */
using System.Collections.Generic;
using System.Text;
using System.Linq;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.KZR.Connector
{
    partial class Service
    {
        /// <summary>
        /// Business-model overload: copies every entry of rosOsoba.RosDatovaSchrankaSeznam with no
        /// stav filtering and without touching any DatovaSchrankaStav, so the result has exactly as
        /// many items as the source list, in the same order. A null list would make the foreach
        /// throw a NullReferenceException.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.Business.RosOsoba rosOsoba)
        {
            List<RosNetDatovaSchranka> vystup= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.Business.RosDatovaSchranka  strDatovaSchranka in rosOsoba.RosDatovaSchrankaSeznam)
            {
                // A new output object per source entry, so the returned list shares no instances
                // with the business model.
                RosNetDatovaSchranka strNavrat = new RosNetDatovaSchranka();

                strNavrat.Idds = strDatovaSchranka.Idds;
                strNavrat.TypNazevDs = strDatovaSchranka.TypNazevDs;

                vystup.Add(strNavrat);
            }
                    
            return vystup;
        }

        /// <summary>
        /// Filters one RosCtiIco legal-person response. An entry is kept when it is non-null and
        /// its stav is either absent or OPRAVNĚN. rosNETOsoba.DatovaSchrankaStav ends as "OK" if at
        /// least one entry was kept, and as "Není oprávnění" if entries existed but none was kept.
        /// It is left untouched when the collection is empty. Example: entries [rejected, OPRAVNĚN]
        /// first set "Není oprávnění" and then overwrite it with "OK"; entries [OPRAVNĚN, rejected]
        /// set "OK" and keep it, so the outcome does not depend on order.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiIco.PravnickaOsobaStavResponseType osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiIco.DatovaSchrankaStavType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                // stavSpecified false means the response carried no stav for this entry, and such
                // an entry is treated the same as OPRAVNĚN. A null entry falls into the else
                // branch and counts as a rejection.
                if (datovaSchrankaUdaj != null && (!datovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiIco.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    // Written on every accepted entry. Repeating it is harmless, because nothing
                    // in the loop ever downgrades "OK".
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();

                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.Value;
                    // typ is turned into its string form, so TypNazevDs holds that text and not a
                    // display name looked up elsewhere.
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    // This guard keeps a rejected entry that comes after an accepted one from
                    // replacing "OK" with "Není oprávnění".
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// Same filtering and status rules as the RosCtiIco legal-person overload, applied to the
        /// RosCtiIco natural-person response. The status is written into the rosNETOsoba passed in,
        /// so the caller should read DatovaSchrankaStav after this call returns.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiIco.FyzickaOsobaStavResponseType osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiIco.DatovaSchrankaStavType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if (datovaSchrankaUdaj != null && (!datovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiIco.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();

                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// Same rules for the RosCtiPodleUdaju2 natural-person response. Its DatovaSchrankaStavType
        /// and stav enum belong to the RosCtiPodleUdaju2 namespace, which is why this loop is a
        /// separate overload and not shared with RosCtiIco.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type osobaResponse, RosNetOsoba rosNETOsoba)
        {

            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.DatovaSchrankaStavType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if (datovaSchrankaUdaj != null && (!datovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();

                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// Same rules for the RosCtiPodleUdaju2 FyzickaOsobaHrStavResponseType. An empty
        /// DatoveSchranky returns an empty list and leaves rosNETOsoba.DatovaSchrankaStav as the
        /// caller set it.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaHrStavResponseType osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.DatovaSchrankaStavType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if (datovaSchrankaUdaj != null && (!datovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();

                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// Same rules for the RosCtiPodleUdaju2 legal-person response: non-null entries with
        /// OPRAVNĚN or unspecified stav are copied, and the summary status goes to rosNETOsoba.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type osobaResponse, RosNetOsoba rosNETOsoba)
        {

            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.DatovaSchrankaStavType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if (datovaSchrankaUdaj != null && (!datovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();

                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// RosCtiSeznamIco legal-person variant. Here each collection item wraps the stav-bearing
        /// data in a nested DatovaSchrankaUdaj, so Idds, typ and stav are read one level deeper.
        /// The status rules otherwise match the other overloads.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiSeznamIco.PravnickaOsobaResponseType osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiSeznamIco.DatovaSchrankaResponseType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                // Short-circuit order matters: the outer item is checked for null before
                // DatovaSchrankaUdaj is dereferenced, and the inner object before its stav. A null
                // at either level counts as a rejection.
                if ((datovaSchrankaUdaj != null) && datovaSchrankaUdaj.DatovaSchrankaUdaj != null && (!datovaSchrankaUdaj.DatovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.DatovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();

                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.DatovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.DatovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// RosCtiSeznamIco natural-person variant, with the same nested DatovaSchrankaUdaj access
        /// and the same null and stav checks as the legal-person one.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiSeznamIco.FyzickaOsobaResponseType osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiSeznamIco.DatovaSchrankaResponseType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if ((datovaSchrankaUdaj != null) && datovaSchrankaUdaj.DatovaSchrankaUdaj != null && (!datovaSchrankaUdaj.DatovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.DatovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();
                                        
                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.DatovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.DatovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;     
        }

        /// <summary>
        /// RosCtiSeznamIco2 legal-person variant. It has the nested layout and the status rules of
        /// the RosCtiSeznamIco overloads, but uses the RosCtiSeznamIco2 stav enum.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiSeznamIco2.PravnickaOsobaResponse2Type osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiSeznamIco2.DatovaSchrankaResponseType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if ((datovaSchrankaUdaj != null) && datovaSchrankaUdaj.DatovaSchrankaUdaj != null && (!datovaSchrankaUdaj.DatovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.DatovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();
                                        
                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.DatovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.DatovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// RosCtiSeznamIco2 natural-person variant. It returns only accepted entries and records
        /// "OK" or "Není oprávnění" on rosNETOsoba as described for the other overloads.
        /// </summary>
        private static List<RosNetDatovaSchranka> vytvoreniSeznamuDatovychSchranek(Syvafen.KZR.ISZR.RosCtiSeznamIco2.FyzickaOsobaResponse2Type osobaResponse, RosNetOsoba rosNETOsoba)
        {
            List<RosNetDatovaSchranka> lstDatoveSchrankyOut= new List<RosNetDatovaSchranka>();

            foreach(Syvafen.KZR.ISZR.RosCtiSeznamIco2.DatovaSchrankaResponseType datovaSchrankaUdaj in osobaResponse.DatoveSchranky)
            {
                if ((datovaSchrankaUdaj != null) && datovaSchrankaUdaj.DatovaSchrankaUdaj != null && (!datovaSchrankaUdaj.DatovaSchrankaUdaj.stavSpecified || datovaSchrankaUdaj.DatovaSchrankaUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.DatovaSchrankaStavTypeStav.OPRAVNĚN))
                {
                    rosNETOsoba.DatovaSchrankaStav = "OK";
                    RosNetDatovaSchranka rosNetDatovaSchranka= new RosNetDatovaSchranka();
                                        
                    rosNetDatovaSchranka.Idds=datovaSchrankaUdaj.DatovaSchrankaUdaj.Value;
                    rosNetDatovaSchranka.TypNazevDs=datovaSchrankaUdaj.DatovaSchrankaUdaj.typ.ToString();

                    lstDatoveSchrankyOut.Add(rosNetDatovaSchranka);
                }
                else
                {
                    if (rosNETOsoba.DatovaSchrankaStav != "OK")
                    {
                        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
                    }
                }
            }

            return lstDatoveSchrankyOut;
        }

        /// <summary>
        /// Builds one RosNetOsobaAgendy for each record in rosOsoba.RosOsobaAgendySeznam, in source
        /// order. Each of the four fields gets its Stav from autorizacniToken.DejStavPolozky
        /// whether or not it is permitted, and its value only when JeOpravneniPolozky allows it.
        /// Czech field names go to vycetUdaju only while the first record is processed, so each
        /// name appears at most once. Example: three records with ObchodniNazev and AdresaSidla
        /// permitted append those two names once, each followed by ", ". The trailing separator is
        /// left for the caller to deal with.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.Business.RosOsoba rosOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetOsobaAgendy> lstOsobaAgendyOut= new List<RosNetOsobaAgendy>();

            // True only during the first pass of the loop. Permissions come from the same token
            // for every record, so the names collected on the first record already cover all
            // records.
            bool prvniCyklus_kvuliVycetuUdaju=true;

            foreach(Syvafen.KZR.Business.RosOsobaAgendy osobaAgendy in rosOsoba.RosOsobaAgendySeznam)
            {
                RosNetOsobaAgendy rosNetOsobaAgendy= new RosNetOsobaAgendy();

                // The status is set before the permission check, so a denied field still reports
                // its state while its value stays at the default.
                rosNetOsobaAgendy.ObchodniNazevStav = autorizacniToken.DejStavPolozky(enOpravneniROS.ObchodniNazev);

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                {
                    rosNetOsobaAgendy.ObchodniNazev = osobaAgendy.ObchodniNazev;

                    if (prvniCyklus_kvuliVycetuUdaju==true)
                        vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                }

                rosNetOsobaAgendy.AdresaSidlaStav = autorizacniToken.DejStavPolozky(enOpravneniROS.AdresaSidla);

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                {
                    // Text addresses from the source are used as they are. Otherwise the numeric
                    // AdresaSidlaKod is resolved through RuianCtiPrvekAdresniMisto, and a null
                    // code is passed as -1, so how a missing code is handled is decided by that
                    // method.
                    if (osobaAgendy.AdresaSidlaText != null)
                        rosNetOsobaAgendy.AdresaSidlaText = osobaAgendy.AdresaSidlaText;
                    else
                        rosNetOsobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto(osobaAgendy.AdresaSidlaKod ?? -1, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    
                    // The address name is appended whether the address came as text or as an
                    // object, because permission, not data shape, decides the listing.
                    if (prvniCyklus_kvuliVycetuUdaju==true)
                        vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla)+", ");
                }

                rosNetOsobaAgendy.DatumVznikuOpravneniStav = autorizacniToken.DejStavPolozky(enOpravneniROS.DatumVznikuOpravneni);

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                {
                    // Copied only when permitted. DatumZanikuOpravneni below follows the same
                    // pattern with its own permission.
                    rosNetOsobaAgendy.DatumVznikuOpravneni = osobaAgendy.DatumVznikuOpravneni;

                    if (prvniCyklus_kvuliVycetuUdaju==true)
                        vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni)+", ");
                }

                rosNetOsobaAgendy.DatumZanikuOpravneniStav = autorizacniToken.DejStavPolozky(enOpravneniROS.DatumZanikuOpravneni);

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                {
                    rosNetOsobaAgendy.DatumZanikuOpravneni = osobaAgendy.DatumZanikuOpravneni;  
                      
                    if (prvniCyklus_kvuliVycetuUdaju==true)
                        vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni)+", ");
                }

                // Every source record produces an output element, even if all four fields were
                // denied. The output list therefore always has the same length as
                // RosOsobaAgendySeznam.
                lstOsobaAgendyOut.Add(rosNetOsobaAgendy);
                // Cleared after the first record, so later iterations skip every vycetUdaju
                // append.
                prvniCyklus_kvuliVycetuUdaju=false;
            }
            

            return lstOsobaAgendyOut;
        }

        /// <summary>
        /// RosCtiIco2 overload. It returns a list with at most one element, built from the single
        /// OsobaAgendy object, or an empty list when that object is null. Unlike the business
        /// overload, each Stav is worked out here from three outcomes. "Není oprávnění" means the
        /// token denies the field or the response stav is set and not OPRAVNĚN. "Nejsou data" means
        /// the token allows the field but the element is missing. "OK" means the value was copied.
        /// Czech names are appended only for fields actually copied.
        /// </summary>
        internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiIco2.PravnickaOsobaStavResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
        {
            List<RosNetOsobaAgendy> lstOsobaAgendyOut= new List<RosNetOsobaAgendy>();
            if (osobaResponse.OsobaAgendy != null)
            {
                RosNetOsobaAgendy rosNetOsobaAgendy= new RosNetOsobaAgendy();

                // The token permission is checked first. A denied field gets "Není oprávnění" even
                // when the response holds data for it, and the response element is not read.
                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
                {
                    if (osobaResponse.OsobaAgendy.NazevOsoby != null)
                    {
                        // A NazevOsoby without stav counts as permitted, matching the rule used
                        // for data-box entries.
                        if (!osobaResponse.OsobaAgendy.NazevOsoby.stavSpecified || osobaResponse.OsobaAgendy.NazevOsoby.stav == Syvafen.KZR.ISZR.RosCtiIco2.NazevOsobyStavTypeStav.OPRAVNĚN)
                        {
                            rosNetOsobaAgendy.ObchodniNazevStav = "OK";
                            rosNetOsobaAgendy.ObchodniNazev = osobaResponse.OsobaAgendy.NazevOsoby.Value;
                            // Appended only after the value is copied, so vycetUdaju lists exactly
                            // the fields that reach the output.
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                        }
                        else
                        {
                            rosNetOsobaAgendy.ObchodniNazevStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        // "Nejsou data" separates a permitted field that the response did not
                        // contain from one the response refused.
                        rosNetOsobaAgendy.ObchodniNazevStav = "Nejsou data";
                    }
                }
                else
                {
                    rosNetOsobaAgendy.ObchodniNazevStav = "Není oprávnění";
                }

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
                {
                    if (osobaResponse.OsobaAgendy.AdresaSidla != null)
                    {
                        // The address uses StavRosType instead of a per-element enum. The rule is
                        // the same: absent stav or OPRAVNĚN releases the data.
                        if (!osobaResponse.OsobaAgendy.AdresaSidla.stavSpecified || osobaResponse.OsobaAgendy.AdresaSidla.stav == Syvafen.KZR.ISZR.RosCtiIco2.StavRosType.OPRAVNĚN)
                        {
                            rosNetOsobaAgendy.AdresaSidlaStav = "OK";
                            // Item holds either a textual address or a value that is unboxed as
                            // int and then resolved through RuianCtiPrvekAdresniMisto. Only one of
                            // AdresaSidlaText and AdresaSidlaObj is filled.
                            if (osobaResponse.OsobaAgendy.AdresaSidla.Item.GetType() == typeof(string))
                                rosNetOsobaAgendy.AdresaSidlaText = (string)(osobaResponse.OsobaAgendy.AdresaSidla.Item);
                            else
                                rosNetOsobaAgendy.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osobaResponse.OsobaAgendy.AdresaSidla.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                            // The name is appended once for either address form, after the
                            // resolution call has returned.
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                        }
                        else
                        {
                            rosNetOsobaAgendy.AdresaSidlaStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        rosNetOsobaAgendy.AdresaSidlaStav = "Nejsou data";
                    }
                }
                else
                {
                    rosNetOsobaAgendy.AdresaSidlaStav = "Není oprávnění";
                }

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
                {
                    if (osobaResponse.OsobaAgendy.DatumVznikuOpravneni != null)
                    {
                        // Same three-way status logic as the name and the address. Only a released
                        // DatumVznikuOpravneni has its Value copied.
                        if (!osobaResponse.OsobaAgendy.DatumVznikuOpravneni.stavSpecified || osobaResponse.OsobaAgendy.DatumVznikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiIco2.StavRosType.OPRAVNĚN)
                        {
                            rosNetOsobaAgendy.DatumVznikuOpravneniStav = "OK";
                            rosNetOsobaAgendy.DatumVznikuOpravneni = osobaResponse.OsobaAgendy.DatumVznikuOpravneni.Value;
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                        }
                        else
                        {
                            rosNetOsobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        rosNetOsobaAgendy.DatumVznikuOpravneniStav = "Nejsou data";
                    }
                }
                else
                {
                    rosNetOsobaAgendy.DatumVznikuOpravneniStav = "Není oprávnění";
                }

                if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
                {
                    if (osobaResponse.OsobaAgendy.DatumZanikuOpravneni != null)
                    {
                        // DatumZanikuOpravneni uses the same stav rule as DatumVznikuOpravneni, so
                        // the two dates can carry different statuses in one output element.
                        if (!osobaResponse.OsobaAgendy.DatumZanikuOpravneni.stavSpecified || osobaResponse.OsobaAgendy.DatumZanikuOpravneni.stav == Syvafen.KZR.ISZR.RosCtiIco2.StavRosType.OPRAVNĚN)
                        {
                            rosNetOsobaAgendy.DatumZanikuOpravneniStav = "OK";
                            rosNetOsobaAgendy.DatumZanikuOpravneni = osobaResponse.OsobaAgendy.DatumZanikuOpravneni.Value;                       
                            vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                        }
                        else
                        {
                            rosNetOsobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                        }
                    }
                    else
                    {
                        rosNetOsobaAgendy.DatumZanikuOpravneniStav = "Nejsou data";
                    }
                }
                else
                {
                    rosNetOsobaAgendy.DatumZanikuOpravneniStav = "Není oprávnění";
                }

                // The single element is added even if all four fields ended up denied or without
                // data, so a non-null OsobaAgendy always yields a one-item list.
                lstOsobaAgendyOut.Add(rosNetOsobaAgendy);
            }

            return lstOsobaAgendyOut;
        }
    }
}
