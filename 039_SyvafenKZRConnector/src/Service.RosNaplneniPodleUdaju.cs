/*
 * Copies one person record from a register read response into a Business.RosNetOsoba, with one
 * overload per response shape: two physical-person shapes and a legal-person shape from
 * RosCtiPodleUdaju2, and a legal-person shape from RosCtiSeznamIco. Each overload walks its
 * sections in a fixed sequence. For each section it checks the matching AutorizacniToken
 * permission and writes a status literal of "OK", "Nejsou data" or "Není oprávnění" beside the
 * copied data. Lists and nested objects are built by the vytvoreni… helpers of the partial Service
 * class. Each overload returns a StringBuilder naming the sections it filled, using the token's
 * CeskyNazevPolozky text followed by ", ", which the caller can log.
 */
using Syvafen.IDM.Business;
using System;
using Syvafen.KZR.Connector.Logger;
using System.Text;
using Syvafen.KZR.AplikacniRozhrani.Business;

namespace Syvafen.KZR.Connector
{
    partial class Service
    {
        /// <summary>
        /// Fills rosNETOsoba from a FyzickaOsobaStavResponse2Type. Statutory bodies are not read
        /// from this shape: with permission their status is set to "Nejsou data", so that status is
        /// assigned on both branches. The builder starts empty. Suppose a token grants only Ico and
        /// PravniForma, and PravniForma has an unspecified stav. The result is then "&lt;Ico
        /// name&gt;, &lt;PravniForma name&gt;, " plus whatever vytvoreniSeznamuOsobaAgendy writes
        /// between those two entries, and the trailing separator stays in place.
        /// </summary>
        private static StringBuilder naplneniAtributuRosNetOsobaPodleUdaju(Business.RosNetOsoba rosNETOsoba, ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type osobaResponse, ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType response, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jeFO)
        {
            // Names are appended in the order the blocks below run, so moving a block changes the
            // order of the returned log text.
            StringBuilder sbLog = new StringBuilder();
            //statutarni organ
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
                rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
            else
                rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";

            //ico
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
            {
                // With the permission held, Ico is copied and logged without looking at the
                // response contents, so its "OK" status does not depend on the data.
                sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
                rosNETOsoba.IcoStav = "OK";
                rosNETOsoba.Ico = osobaResponse.Ico;
            }
            else
                rosNETOsoba.IcoStav = "Není oprávnění";

            //typ osoby
            rosNETOsoba.TypOsobyStav = "OK";
            // TypOsoby comes only from the caller's jeFO flag, not from the response type: true
            // gives 1, false gives 2. Its status is "OK" with no permission check.
            if (jeFO)
                rosNETOsoba.TypOsoby = 1;
            else
                rosNETOsoba.TypOsoby = 2;

            //OsobaAgendyCol
            rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, sbLog, prihlasovaciToken);

            //pravni forma
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
            {
                // With the permission held, a null PravniForma element yields "Nejsou data" and
                // leaves PravniFormaKod unassigned.
                if (osobaResponse.PravniForma != null)
                {
                    // The form is accepted when the response gives no stav at all or gives VR. Any
                    // other specified stav reports the same "Není oprávnění" literal used for a
                    // missing permission, and the code is neither copied nor logged.
                    if (!osobaResponse.PravniForma.stavSpecified || osobaResponse.PravniForma.stav == ISZR.RosCtiPodleUdaju2.PravniFormaStavResponseTypeStav.VR)
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
                        rosNETOsoba.PravniFormaStav = "OK";
                        rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
                    }
                    else
                        rosNETOsoba.PravniFormaStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniFormaStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniFormaStav = "Není oprávnění";

            //pravni stav
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
            {
                if (osobaResponse.PravniStav != null)
                {
                    // Same rule as for the legal form: an unspecified stav or VR copies
                    // KodPravnihoStavu, and any other stav falls through to "Není oprávnění".
                    if ((!osobaResponse.PravniStav.stavSpecified || osobaResponse.PravniStav.stav == ISZR.RosCtiPodleUdaju2.PravniStavStavResponseTypeStav.VR))
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
                        rosNETOsoba.PravniStavStav = "OK";
                        rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
                    }
                    else
                        rosNETOsoba.PravniStavStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniStavStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniStavStav = "Není oprávnění";

            //data schranka
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
            {
                if (osobaResponse.DatoveSchranky != null)
                {
                    // DatovaSchrankaStav is not assigned in this branch.
                    // vytvoreniSeznamuDatovychSchranek receives rosNETOsoba, and the log entry
                    // below is added only if the status reads "OK" after the helper returns.
                    rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
                    if (rosNETOsoba.DatovaSchrankaStav == "OK")
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
                }
                else
                    rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
            }
            else
                rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";

            //podnikatel
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
            {
                // Without an Fo element, the entrepreneur status is "Nejsou data" and
                // PodnikatelObj is not assigned.
                if (osobaResponse.Fo != null)
                {
                    // An Fo whose stav is specified and is not VR gets "Není oprávnění", and
                    // vytvoreniPodnikatele is not called.
                    if (!osobaResponse.Fo.stavSpecified || osobaResponse.Fo.stav == ISZR.RosCtiPodleUdaju2.FoStavTypeStav.VR)
                    {
                        rosNETOsoba.PodnikatelStav = "OK";
                        // Unlike the list helpers here, which receive only osobaResponse,
                        // vytvoreniPodnikatele also gets the whole RosCtiPodleUdaju2 response. Its
                        // log entry is appended only after it returns.
                        rosNETOsoba.PodnikatelObj = vytvoreniPodnikatele(osobaResponse, response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba) + ", ");
                    }
                    else
                        rosNETOsoba.PodnikatelStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PodnikatelStav = "Nejsou data";
            }
            else
                rosNETOsoba.PodnikatelStav = "Není oprávnění";

            //provozovny
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
            {
                if (osobaResponse.Provozovny != null)
                {
                    // Premises have no stav check: any non-null Provozovny element sets "OK"
                    // before the list is built, and the section is always logged in that case.
                    rosNETOsoba.ProvozovnyStav = "OK";
                    rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) + ", ");
                }
                else
                    rosNETOsoba.ProvozovnyStav = "Nejsou data";
            }
            else
                rosNETOsoba.ProvozovnyStav = "Není oprávnění";

            //datum aktualizace
            rosNETOsoba.DatumAktualizace = DateTime.MinValue;

            //datum overeni
            rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

            // DatumAktualizace is set to DateTime.MinValue just above, and DatumOvereni is taken
            // from response.OdpovedInfo.CasOdpovedi. Both are written on every path, without a
            // permission check.
            return sbLog;
        }

        /// <summary>
        /// Runs the same sequence and rules as the FyzickaOsobaStavResponse2Type overload, applied
        /// to a FyzickaOsobaHrStavResponseType. The stav comparisons still use the
        /// RosCtiPodleUdaju2 enum types, and statutory bodies again report "Nejsou data" when
        /// permitted. The agenda, data-box, entrepreneur and premises helpers are called with this
        /// response type.
        /// </summary>
        private static StringBuilder naplneniAtributuRosNetOsobaPodleUdaju(Business.RosNetOsoba rosNETOsoba, ISZR.RosCtiPodleUdaju2.FyzickaOsobaHrStavResponseType osobaResponse, ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType response, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jeFO)
        {
            // Log order for this shape: Ico, agenda helper output, PravniForma, PravniStav,
            // DatovaSchrankaROS, FyzickaOsoba, Provozovny. StatutarniOrgany never appears.
            StringBuilder sbLog = new StringBuilder();
            //statutarni organ
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
                rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
            else
                rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";

            //ico
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
            {
                // Appended before IcoStav is set. The agenda helper later receives this same
                // builder, so any text it writes follows this entry.
                sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
                rosNETOsoba.IcoStav = "OK";
                rosNETOsoba.Ico = osobaResponse.Ico;
            }
            else
                rosNETOsoba.IcoStav = "Není oprávnění";

            //typ osoby
            rosNETOsoba.TypOsobyStav = "OK";
            // jeFO is taken as passed. A false value records TypOsoby 2 even though this is a
            // physical-person response.
            if (jeFO)
                rosNETOsoba.TypOsoby = 1;
            else
                rosNETOsoba.TypOsoby = 2;

            //OsobaAgendyCol
            rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, sbLog, prihlasovaciToken);

            //pravni forma
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
            {
                if (osobaResponse.PravniForma != null)
                {
                    // An unspecified stav or VR copies KodPravniFormy and logs the section. Any
                    // other stav writes "Není oprávnění" without logging.
                    if (!osobaResponse.PravniForma.stavSpecified || osobaResponse.PravniForma.stav == ISZR.RosCtiPodleUdaju2.PravniFormaStavResponseTypeStav.VR)
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
                        rosNETOsoba.PravniFormaStav = "OK";
                        rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
                    }
                    else
                        rosNETOsoba.PravniFormaStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniFormaStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniFormaStav = "Není oprávnění";

            //pravni stav
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
            {
                if (osobaResponse.PravniStav != null)
                {
                    // Same acceptance rule as above. PravniStavKod is only assigned on the
                    // accepted path.
                    if ((!osobaResponse.PravniStav.stavSpecified || osobaResponse.PravniStav.stav == ISZR.RosCtiPodleUdaju2.PravniStavStavResponseTypeStav.VR))
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
                        rosNETOsoba.PravniStavStav = "OK";
                        rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
                    }
                    else
                        rosNETOsoba.PravniStavStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniStavStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniStavStav = "Není oprávnění";

            //data schranka
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
            {
                if (osobaResponse.DatoveSchranky != null)
                {
                    // The helper is given rosNETOsoba so the data-box status can be read straight
                    // after it. Any value other than "OK" leaves the section out of the log.
                    rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
                    if (rosNETOsoba.DatovaSchrankaStav == "OK")
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
                }
                else
                    rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
            }
            else
                rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";

            //podnikatel
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
            {
                if (osobaResponse.Fo != null)
                {
                    // An unspecified stav or VR counts as valid data. Otherwise the entrepreneur
                    // status becomes "Není oprávnění" and PodnikatelObj is left as it was.
                    if (!osobaResponse.Fo.stavSpecified || osobaResponse.Fo.stav == ISZR.RosCtiPodleUdaju2.FoStavTypeStav.VR)
                    {
                        rosNETOsoba.PodnikatelStav = "OK";
                        rosNETOsoba.PodnikatelObj = vytvoreniPodnikatele(osobaResponse, response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba) + ", ");
                    }
                    else
                        rosNETOsoba.PodnikatelStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PodnikatelStav = "Nejsou data";
            }
            else
                rosNETOsoba.PodnikatelStav = "Není oprávnění";

            //provozovny
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
            {
                if (osobaResponse.Provozovny != null)
                {
                    // "OK" here follows from the null check alone, before
                    // vytvoreniSeznamuProvozoven builds the collection.
                    rosNETOsoba.ProvozovnyStav = "OK";
                    rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) + ", ");
                }
                else
                    rosNETOsoba.ProvozovnyStav = "Nejsou data";
            }
            else
                rosNETOsoba.ProvozovnyStav = "Není oprávnění";

            //datum aktualizace
            rosNETOsoba.DatumAktualizace = DateTime.MinValue;

            //datum overeni
            rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

            // Returns the builder with its trailing ", ". It is empty only when no section was
            // permitted and filled and the agenda helper appended nothing.
            return sbLog;
        }

        /// <summary>
        /// Fills rosNETOsoba from a PravnickaOsobaStavResponse2Type. The entrepreneur section is
        /// not read from this shape: a permitted token yields "Nejsou data". Statutory bodies are
        /// processed last, from osobaResponse.StatutarniOrgany. Log order: Ico, agenda helper
        /// output, PravniForma, PravniStav, DatovaSchrankaROS, Provozovny, StatutarniOrgany.
        /// </summary>
        private static StringBuilder naplneniAtributuRosNetOsobaPodleUdaju(Business.RosNetOsoba rosNETOsoba, ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type osobaResponse, ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType response, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jeFO)
        {
            // Unlike the physical-person overloads, StatutarniOrganyStav is not set at the start.
            // It is decided by the last block, after the premises.
            StringBuilder sbLog = new StringBuilder();
            //ico
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
            {
                sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
                rosNETOsoba.IcoStav = "OK";
                rosNETOsoba.Ico = osobaResponse.Ico;
            }
            else
                rosNETOsoba.IcoStav = "Není oprávnění";

            //typ osoby
            rosNETOsoba.TypOsobyStav = "OK";
            // TypOsoby still follows the flag even though this response describes a legal person,
            // so true records 1.
            if (jeFO)
                rosNETOsoba.TypOsoby = 1;
            else
                rosNETOsoba.TypOsoby = 2;

            //OsobaAgendyCol
            rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, sbLog, prihlasovaciToken);

            //pravni forma
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
            {
                if (osobaResponse.PravniForma != null)
                {
                    // Accepted only for an unspecified stav or VR, compared against the
                    // RosCtiPodleUdaju2 PravniFormaStavResponseTypeStav enum.
                    if (!osobaResponse.PravniForma.stavSpecified || osobaResponse.PravniForma.stav == ISZR.RosCtiPodleUdaju2.PravniFormaStavResponseTypeStav.VR)
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
                        rosNETOsoba.PravniFormaStav = "OK";
                        rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
                    }
                    else
                        rosNETOsoba.PravniFormaStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniFormaStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniFormaStav = "Není oprávnění";

            //pravni stav
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
            {
                if (osobaResponse.PravniStav != null)
                {
                    // Same VR-or-unspecified rule as the legal form. Other values report "Není
                    // oprávnění".
                    if ((!osobaResponse.PravniStav.stavSpecified || osobaResponse.PravniStav.stav == ISZR.RosCtiPodleUdaju2.PravniStavStavResponseTypeStav.VR))
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
                        rosNETOsoba.PravniStavStav = "OK";
                        rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
                    }
                    else
                        rosNETOsoba.PravniStavStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniStavStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniStavStav = "Není oprávnění";

            //data schranka
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
            {
                if (osobaResponse.DatoveSchranky != null)
                {
                    // As in the other overloads, the data-box status is left to the helper, and
                    // only "OK" adds the section to the log.
                    rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
                    if (rosNETOsoba.DatovaSchrankaStav == "OK")
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
                }
                else
                    rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
            }
            else
                rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";

            //podnikatel
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
                rosNETOsoba.PodnikatelStav = "Nejsou data";
            else
                rosNETOsoba.PodnikatelStav = "Není oprávnění";

            //provozovny
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
            {
                // A non-null Provozovny element is enough for "OK", with no stav test.
                if (osobaResponse.Provozovny != null)
                {
                    rosNETOsoba.ProvozovnyStav = "OK";
                    rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) + ", ");
                }
                else
                    rosNETOsoba.ProvozovnyStav = "Nejsou data";
            }
            else
                rosNETOsoba.ProvozovnyStav = "Není oprávnění";

            //statutarni organ
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
            {
                // A null StatutarniOrgany gives "Nejsou data". Otherwise the status is not
                // assigned in this branch.
                if (osobaResponse.StatutarniOrgany != null)
                {
                    // vytvoreniSeznamuStatutarnichOrganu receives rosNETOsoba and the whole
                    // response. The log entry depends on StatutarniOrganyStav reading "OK" once it
                    // returns.
                    rosNETOsoba.StatutarniOrganColObj = vytvoreniSeznamuStatutarnichOrganu(osobaResponse, response, rosNETOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    if (rosNETOsoba.StatutarniOrganyStav == "OK")
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.StatutarniOrgany) + ", ");
                }
                else
                    rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
            }
            else
                rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";

            //datum aktualizace
            rosNETOsoba.DatumAktualizace = DateTime.MinValue;

            //datum overeni
            rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

            // Returns the accumulated section names. DatumAktualizace and DatumOvereni were
            // written just above, regardless of permissions.
            return sbLog;
        }

        /// <summary>
        /// Fills rosNETOsoba from a RosCtiSeznamIco PravnickaOsobaResponseType, one legal person
        /// from an ICO-list reply. Ico is copied from osobaResponse. Sections match the
        /// PravnickaOsobaStavResponse2Type overload, except that premises are handled before the
        /// entrepreneur status. Since the entrepreneur status never adds to the log, the log order
        /// is the same.
        /// </summary>
        private static StringBuilder naplneniAtributuRosNetOsobaCtiIco(int ico, Business.RosNetOsoba rosNETOsoba, ISZR.RosCtiSeznamIco.PravnickaOsobaResponseType osobaResponse, ISZR.RosCtiSeznamIco.RosCtiSeznamIcoResponseType response, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jeFO)
        {
            // Receives the agenda helper's output after the Ico entry, as in the other overloads.
            StringBuilder sbLog = new StringBuilder();
            //ico
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
            {
                sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
                rosNETOsoba.IcoStav = "OK";
                rosNETOsoba.Ico = osobaResponse.Ico;
            }
            else
                rosNETOsoba.IcoStav = "Není oprávnění";

            //typ osoby
            rosNETOsoba.TypOsobyStav = "OK";
            // Same flag mapping: true gives 1, false gives 2, whatever the response describes.
            if (jeFO)
                rosNETOsoba.TypOsoby = 1;
            else
                rosNETOsoba.TypOsoby = 2;

            //OsobaAgendyCol
            rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, sbLog, prihlasovaciToken);

            //pravni forma
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
            {
                if (osobaResponse.PravniForma != null)
                {
                    // Compared with RosCtiSeznamIco.PravniFormaStavResponseTypeStav.VR, because
                    // this response belongs to the RosCtiSeznamIco namespace rather than
                    // RosCtiPodleUdaju2.
                    if (!osobaResponse.PravniForma.stavSpecified || osobaResponse.PravniForma.stav == ISZR.RosCtiSeznamIco.PravniFormaStavResponseTypeStav.VR)
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
                        rosNETOsoba.PravniFormaStav = "OK";
                        rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
                    }
                    else
                        rosNETOsoba.PravniFormaStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniFormaStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniFormaStav = "Není oprávnění";

            //pravni stav
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
            {
                if (osobaResponse.PravniStav != null)
                {
                    // Uses the RosCtiSeznamIco PravniStavStavResponseTypeStav enum. An unspecified
                    // stav is accepted the same way as VR.
                    if ((!osobaResponse.PravniStav.stavSpecified || osobaResponse.PravniStav.stav == ISZR.RosCtiSeznamIco.PravniStavStavResponseTypeStav.VR))
                    {
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
                        rosNETOsoba.PravniStavStav = "OK";
                        rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
                    }
                    else
                        rosNETOsoba.PravniStavStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PravniStavStav = "Nejsou data";
            }
            else
                rosNETOsoba.PravniStavStav = "Není oprávnění";

            //data schranka
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
            {
                if (osobaResponse.DatoveSchranky != null)
                {
                    // The data-box helper is given this response type. As elsewhere, only a
                    // resulting "OK" adds the section to the log.
                    rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
                    if (rosNETOsoba.DatovaSchrankaStav == "OK")
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
                }
                else
                    rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
            }
            else
                rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";

            //provozovny
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
            {
                if (osobaResponse.Provozovny != null)
                {
                    // Here the log entry is appended before the status and list are set. The
                    // resulting log text is the same as in the other overloads.
                    sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) + ", ");
                    rosNETOsoba.ProvozovnyStav = "OK";
                    rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                else
                    rosNETOsoba.ProvozovnyStav = "Nejsou data";
            }
            else
                rosNETOsoba.ProvozovnyStav = "Není oprávnění";

            //podnikatel
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
                rosNETOsoba.PodnikatelStav = "Nejsou data";
            else
                rosNETOsoba.PodnikatelStav = "Není oprávnění";

            //statutarni organ
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
            {
                // A null StatutarniOrgany yields "Nejsou data". Otherwise the helper's effect on
                // StatutarniOrganyStav decides the log entry.
                if (osobaResponse.StatutarniOrgany != null)
                {
                    // Passes the RosCtiSeznamIco response rather than a RosCtiPodleUdaju2 one, so
                    // the helper is called with this namespace's types.
                    rosNETOsoba.StatutarniOrganColObj = vytvoreniSeznamuStatutarnichOrganu(osobaResponse, response, rosNETOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    if (rosNETOsoba.StatutarniOrganyStav == "OK")
                        sbLog.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.StatutarniOrgany) + ", ");
                }
                else
                    rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
            }
            else
                rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";

            //datum aktualizace
            rosNETOsoba.DatumAktualizace = DateTime.MinValue;

            //datum overeni
            rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

            // Returns the builder. DatumOvereni comes from this reply's OdpovedInfo.CasOdpovedi,
            // and DatumAktualizace is DateTime.MinValue.
            return sbLog;
        }
    }
}
