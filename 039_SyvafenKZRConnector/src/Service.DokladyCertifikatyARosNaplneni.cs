/*
 * Copies a person's data from ISZR register responses, or from the local business objects, into
 * the output objects RobNetOsoba and RosNetOsoba. The document and certificate overloads differ
 * only in the generated response type they accept. Each one asks Common.VypocteniStavuISZRRob for
 * the state of every element and copies only elements whose state is "OK". Along the way it raises
 * the caller's ref maxdatumAktualizace to the newest change time seen. The two ROS fillers set a
 * state text for each item and build a comma-separated list of the Czech names of released items,
 * which they return to the caller.
 */
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR.RosCtiIco;
using System;
using System.Collections.Generic;
using System.Text;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Converts the document array of the base ISZR response type. The DokladyCislaStav field
        /// doubles as the loop's per-element state, so after the loop it holds the state of the
        /// last element. An empty array leaves that field untouched and stores an empty list. A
        /// null array throws in the foreach.
        /// </summary>
        private static void vytvoreniSeznamuDokladu(AutorizacniToken autorizacniToken, global::Syvafen.KZR.ISZR.DokladStavType[] doklady, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro doklady
            // A fresh list is built on every call and assigned at the end, so any earlier
            // DokladColObj on the person is replaced rather than extended.
            List<RobNetDoklad> dokladColObj = new List<RobNetDoklad>();
            foreach (global::Syvafen.KZR.ISZR.DokladStavType doklad in doklady)
            {
                // The state is written straight into the person object before the check, so each
                // element overwrites the previous element's state.
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, doklad.stavSpecified, doklad.stav, enOpravneniROB.Doklad, true);
                // Elements whose state is anything other than the exact string "OK" are skipped
                // entirely: they are not listed and their change time is not considered.
                if (robNETOsoba.DokladyCislaStav == "OK")
                {
                    // CompareTo below zero means the current maximum is earlier than this
                    // element's time. For example, a maximum of 10:00 and an element changed at
                    // 12:00 lifts the maximum to 12:00, while an element at 09:00 leaves it
                    // unchanged. A time whose Specified flag is false is ignored.
                    if (doklad.zmenaCasSpecified && maxdatumAktualizace.CompareTo(doklad.zmenaCas) < 0)
                        maxdatumAktualizace = doklad.zmenaCas;
                    // Only the number and kind of the document are carried over from this response
                    // type; PlatnostDo stays unset.
                    dokladColObj.Add(new RobNetDoklad() { CisloDokladu = doklad.Cislo, DruhDokladu = doklad.Druh });
                }
            }
            // Assigned even when nothing passed the state check, so the caller always gets a
            // non-null list.
            robNETOsoba.DokladColObj = dokladColObj;
            #endregion
        }

        /// <summary>
        /// Same logic as the base overload, applied to the document type generated for the
        /// RobCtiPodleUdaju response.
        /// </summary>
        private static void vytvoreniSeznamuDokladu(AutorizacniToken autorizacniToken, global::Syvafen.KZR.ISZR.RobCtiPodleUdaju.DokladStavType[] doklady, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro doklady
            List<RobNetDoklad> dokladColObj = new List<RobNetDoklad>();
            foreach (global::Syvafen.KZR.ISZR.RobCtiPodleUdaju.DokladStavType doklad in doklady)
            {
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, doklad.stavSpecified, doklad.stav, enOpravneniROB.Doklad, true);
                if (robNETOsoba.DokladyCislaStav == "OK")
                {
                    if (doklad.zmenaCasSpecified && maxdatumAktualizace.CompareTo(doklad.zmenaCas) < 0)
                        maxdatumAktualizace = doklad.zmenaCas;
                    dokladColObj.Add(new RobNetDoklad() { CisloDokladu = doklad.Cislo, DruhDokladu = doklad.Druh });
                }
            }
            robNETOsoba.DokladColObj = dokladColObj;
            #endregion
        }

        /// <summary>
        /// Variant for the RobCtiPodleUdaju2 response. Unlike the base and RobCtiPodleUdaju
        /// overloads, this one also copies the document's expiry.
        /// </summary>
        private static void vytvoreniSeznamuDokladu(AutorizacniToken autorizacniToken, Syvafen.KZR.ISZR.RobCtiPodleUdaju2.DokladStavType[] doklady, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro doklady
            List<RobNetDoklad> dokladColObj = new List<RobNetDoklad>();
            foreach (Syvafen.KZR.ISZR.RobCtiPodleUdaju2.DokladStavType doklad in doklady)
            {
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, doklad.stavSpecified, doklad.stav, enOpravneniROB.Doklad, true);
                if (robNETOsoba.DokladyCislaStav == "OK")
                {
                    if (doklad.zmenaCasSpecified && maxdatumAktualizace.CompareTo(doklad.zmenaCas) < 0)
                        maxdatumAktualizace = doklad.zmenaCas;
                    // PlatnostDo is copied as-is, with no Specified check.
                    dokladColObj.Add(new RobNetDoklad() { CisloDokladu = doklad.Cislo, DruhDokladu = doklad.Druh, PlatnostDo = doklad.PlatnostDo });
                }
            }
            robNETOsoba.DokladColObj = dokladColObj;
            #endregion
        }

        /// <summary>
        /// Variant for the RobCtiAifo response; like the base type, it copies only number and kind.
        /// </summary>
        private static void vytvoreniSeznamuDokladu(AutorizacniToken autorizacniToken, global::Syvafen.KZR.ISZR.RobCtiAifo.DokladStavType[] doklady, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro doklady
            List<RobNetDoklad> dokladColObj = new List<RobNetDoklad>();
            foreach (global::Syvafen.KZR.ISZR.RobCtiAifo.DokladStavType doklad in doklady)
            {
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, doklad.stavSpecified, doklad.stav, enOpravneniROB.Doklad, true);
                if (robNETOsoba.DokladyCislaStav == "OK")
                {
                    if (doklad.zmenaCasSpecified && maxdatumAktualizace.CompareTo(doklad.zmenaCas) < 0)
                        maxdatumAktualizace = doklad.zmenaCas;
                    dokladColObj.Add(new RobNetDoklad() { CisloDokladu = doklad.Cislo, DruhDokladu = doklad.Druh });
                }
            }
            robNETOsoba.DokladColObj = dokladColObj;
            #endregion
        }

        /// <summary>
        /// Variant for the RobCtiAifo2 response, which also carries PlatnostDo into the output.
        /// </summary>
        private static void vytvoreniSeznamuDokladu(AutorizacniToken autorizacniToken, Syvafen.KZR.ISZR.RobCtiAifo2.DokladStavType[] doklady, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro doklady
            List<RobNetDoklad> dokladColObj = new List<RobNetDoklad>();
            foreach (Syvafen.KZR.ISZR.RobCtiAifo2.DokladStavType doklad in doklady)
            {
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, doklad.stavSpecified, doklad.stav, enOpravneniROB.Doklad, true);
                if (robNETOsoba.DokladyCislaStav == "OK")
                {
                    if (doklad.zmenaCasSpecified && maxdatumAktualizace.CompareTo(doklad.zmenaCas) < 0)
                        maxdatumAktualizace = doklad.zmenaCas;
                    dokladColObj.Add(new RobNetDoklad() { CisloDokladu = doklad.Cislo, DruhDokladu = doklad.Druh, PlatnostDo = doklad.PlatnostDo });
                }
            }
            robNETOsoba.DokladColObj = dokladColObj;
            #endregion
        }

        /// <summary>
        /// Builds the document list from the locally stored RobOsoba instead of an ISZR response.
        /// There is no state evaluation and no change-time tracking, so every stored document is
        /// copied along with its expiry.
        /// </summary>
        private static void vytvoreniSeznamuDokladu(Syvafen.KZR.Business.RobOsoba RobOsoba, RobNetOsoba robNETOsoba)
        {
            #region Plneni dat pro doklady
            List<RobNetDoklad> dokladColObj = new List<RobNetDoklad>();
            // RobDokladSeznam must not be null; an empty list produces an empty DokladColObj.
            foreach (RobDoklad doklad in RobOsoba.RobDokladSeznam)
            {
                RobNetDoklad dok = new RobNetDoklad();
                dok.CisloDokladu = doklad.CisloDokladu;
                dok.DruhDokladu = doklad.DruhDokladu;
                dok.PlatnostDo = doklad.PlatnostDo;
                dokladColObj.Add(dok);
            }
            robNETOsoba.DokladColObj = dokladColObj;
            #endregion
        }

        /// <summary>
        /// Builds the certificate list from a RobCtiAifo2 response using the same pattern as the
        /// documents. CertifikatyStav is overwritten per element and ends up holding the last
        /// element's state. Only "OK" certificates are listed and counted toward
        /// maxdatumAktualizace.
        /// </summary>
        private static void vytvoreniSeznamuCertifikatu(AutorizacniToken autorizacniToken, global::Syvafen.KZR.ISZR.RobCtiAifo2.CertifikatStavType[] certifikaty, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro certifikaty
            List<RobNetCertifikat> certifikatyObj = new List<RobNetCertifikat>();
            foreach (global::Syvafen.KZR.ISZR.RobCtiAifo2.CertifikatStavType certifikat in certifikaty)
            {
                // Uses the certificate permission item rather than the document one, so documents
                // and certificates can come out with different states.
                robNETOsoba.CertifikatyStav = Common.VypocteniStavuISZRRob(autorizacniToken, certifikat.stavSpecified, certifikat.stav, enOpravneniROB.Certifikat, true);
                if (robNETOsoba.CertifikatyStav == "OK")
                {
                    if (certifikat.zmenaCasSpecified && maxdatumAktualizace.CompareTo(certifikat.zmenaCas) < 0)
                        maxdatumAktualizace = certifikat.zmenaCas;
                    RobNetCertifikat certifikatObj = new RobNetCertifikat();
                    // Item is assigned without a conversion here, whereas the RobCtiPodleUdaju2
                    // overload casts it to long.
                    certifikatObj.SerioveCislo = certifikat.Item;
                    certifikatObj.Vydavatel = certifikat.Vydavatel;
                    certifikatObj.PlatnostDo = certifikat.PlatnostDo;
                    // When the revocation time is not specified, OdvolanoOd keeps whatever value a
                    // new RobNetCertifikat starts with.
                    if (certifikat.OdvolanoOdSpecified)
                        certifikatObj.OdvolanoOd = certifikat.OdvolanoOd;
                    certifikatyObj.Add(certifikatObj);
                }
            }
            // Replaces any certificate list already present on the person.
            robNETOsoba.CertifikatColObj = certifikatyObj;
            #endregion
        }

        /// <summary>
        /// Certificate conversion for the RobCtiPodleUdaju2 response. Apart from the cast of the
        /// serial number, it is identical to the RobCtiAifo2 overload.
        /// </summary>
        private static void vytvoreniSeznamuCertifikatu(AutorizacniToken autorizacniToken, Syvafen.KZR.ISZR.RobCtiPodleUdaju2.CertifikatStavType[] certifikaty, RobNetOsoba robNETOsoba, ref DateTime maxdatumAktualizace)
        {
            #region Plneni dat pro certifikaty
            List<RobNetCertifikat> certifikatyObj = new List<RobNetCertifikat>();
            foreach (Syvafen.KZR.ISZR.RobCtiPodleUdaju2.CertifikatStavType certifikat in certifikaty)
            {
                robNETOsoba.CertifikatyStav = Common.VypocteniStavuISZRRob(autorizacniToken, certifikat.stavSpecified, certifikat.stav, enOpravneniROB.Certifikat, true);
                if (robNETOsoba.CertifikatyStav == "OK")
                {
                    if (certifikat.zmenaCasSpecified && maxdatumAktualizace.CompareTo(certifikat.zmenaCas) < 0)
                        maxdatumAktualizace = certifikat.zmenaCas;
                    RobNetCertifikat certifikatObj = new RobNetCertifikat();
                    // The explicit cast to long converts Item before storing it as SerioveCislo.
                    certifikatObj.SerioveCislo = (long)certifikat.Item;
                    certifikatObj.Vydavatel = certifikat.Vydavatel;
                    certifikatObj.PlatnostDo = certifikat.PlatnostDo;
                    if (certifikat.OdvolanoOdSpecified)
                        certifikatObj.OdvolanoOd = certifikat.OdvolanoOd;
                    certifikatyObj.Add(certifikatObj);
                }
            }
            robNETOsoba.CertifikatColObj = certifikatyObj;
            #endregion
        }

        /// <summary>
        /// Copies certificates from the local RobOsoba with no state filtering and no change-time
        /// tracking.
        /// </summary>
        private static void vytvoreniSeznamuCertifikatu(Syvafen.KZR.Business.RobOsoba RobOsoba, RobNetOsoba robNETOsoba)
        {
            #region Plneni dat pro certifikaty
            List<RobNetCertifikat> certifikatyObj = new List<RobNetCertifikat>();
            foreach (RobCertifikat certifikat in RobOsoba.RobCertifikatSeznam)
            {
                RobNetCertifikat cert = new RobNetCertifikat();
                cert.SerioveCislo = certifikat.SerioveCislo;
                cert.Vydavatel = certifikat.Vydavatel;
                cert.PlatnostDo = certifikat.PlatnostDo;
                // OdvolanoOd is copied unconditionally here, because the local object has no
                // Specified flag to consult.
                cert.OdvolanoOd = certifikat.OdvolanoOd;
                certifikatyObj.Add(cert);
            }
            robNETOsoba.CertifikatColObj = certifikatyObj;
            #endregion
        }

        /// <summary>
        /// Fills a RosNetOsoba from a locally held RosOsoba. For each item, the state text comes
        /// from the authorization token, and the value is copied only when the token grants that
        /// item. The returned builder lists the Czech names of granted items, each followed by ",
        /// ", so a non-empty result ends in a trailing separator.
        /// </summary>
        private static StringBuilder naplneniAtributuRosNetOsoba(RosNetOsoba rosNETOsoba, RosOsoba rosOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            // This builder is also handed to vytvoreniSeznamuOsobaAgendy, which receives it as an
            // argument, so names appended there end up in the same text.
            StringBuilder iszrString = new StringBuilder();

            #region ICO
            // The state is set whether or not permission is granted, so callers can tell why a
            // value is missing.
            rosNETOsoba.IcoStav = autorizacniToken.DejStavPolozky(enOpravneniROS.Ico);
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
            {
                rosNETOsoba.Ico = rosOsoba.Ico;
                // Legal form and legal state below are copied without appending their names, so
                // only the ICO, entrepreneur, statutory bodies, data box and premises names are
                // added in this method.
                iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
            }
            #endregion
            #region Prava forma
            // Copied only with permission; without it, PravniFormaKod keeps its existing value.
            rosNETOsoba.PravniFormaStav = autorizacniToken.DejStavPolozky(enOpravneniROS.PravniForma);
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
                rosNETOsoba.PravniFormaKod = rosOsoba.PravniFormaKod;
            #endregion
            #region Pravni stav
            rosNETOsoba.PravniStavStav = autorizacniToken.DejStavPolozky(enOpravneniROS.PravniStav);
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
                rosNETOsoba.PravniStavKod = rosOsoba.PravniStavKod;
            #endregion
            #region Podnikatel
            rosNETOsoba.PodnikatelStav = autorizacniToken.DejStavPolozky(enOpravneniROS.FyzickaOsoba);
            // The entrepreneur is built only when the person actually has a RosPodnikatel. With
            // permission but no entrepreneur, the state is still the token's state, yet neither
            // the object nor the name is added.
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba) && rosOsoba.RosPodnikatel != null)
            {
                rosNETOsoba.PodnikatelObj = vytvoreniPodnikatele(rosOsoba.RosPodnikatel, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba) + ", ");
            }
            #endregion
            #region Statutarni organ
            rosNETOsoba.StatutarniOrganyStav = autorizacniToken.DejStavPolozky(enOpravneniROS.StatutarniOrgany);
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
            {
                rosNETOsoba.StatutarniOrganColObj = vytvoreniSeznamuStatutarnichOrganu(rosOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.StatutarniOrgany) + ", ");
            }
            #endregion
            #region Datova schranka
            rosNETOsoba.DatovaSchrankaStav = autorizacniToken.DejStavPolozky(enOpravneniROS.DatovaSchrankaROS);
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
            {
                rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(rosOsoba);
                iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
            }
            #endregion
            #region Provozovani
            rosNETOsoba.ProvozovnyStav = autorizacniToken.DejStavPolozky(enOpravneniROS.Provozovny);
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
            {
                rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(rosOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) + ", ");
            }
            #endregion
            #region Osoba agendy
            // Called after the other items, so any names it appends follow the ones already in the
            // builder.
            rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(rosOsoba, autorizacniToken, jePozadovanOnlinePristup, iszrString, prihlasovaciToken);
            #endregion
            #region dtPoslednihoAktualizace a dtPosledniVerifikace
            // The local variant sets no update time and uses DateTime.MinValue instead.
            rosNETOsoba.DatumAktualizace = DateTime.MinValue;
            rosNETOsoba.DatumOvereni = rosOsoba.DatumOvereni;
            #endregion
            #region Typ osoby
            rosNETOsoba.TypOsoby = rosOsoba.TypOsoby;
            // Person type is always copied and reported as "OK", regardless of permissions.
            rosNETOsoba.TypOsobyStav = "OK";
            #endregion

            // Returned with its trailing ", " left in place; any trimming is up to the caller.
            return iszrString;
        }

        /// <summary>
        /// Fills a RosNetOsoba from an ISZR RosCtiIco response. Here the state texts are set
        /// literally: "OK", "Nejsou data" when the response lacks the item, and "Není oprávnění"
        /// when the token denies it or the element's state is non-zero. osobaResponse and response
        /// must not be null, since several members are read from them without checks.
        /// </summary>
        private static StringBuilder naplneniAtributuRosNetOsobaCtiIco(int ico, RosNetOsoba rosNETOsoba, FyzickaOsobaStavResponseType osobaResponse, RosCtiIcoResponseType response, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jeFO)
        {
            StringBuilder iszrString = new StringBuilder();
            // Only the statutory bodies state is set here; no statutory body list is built in this
            // method, so even with permission the state reads "Nejsou data".
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
                rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
            else
                rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";

            #region ICO
            // The ICO is taken from osobaResponse, not from the ico argument.
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
            {
                iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
                rosNETOsoba.IcoStav = "OK";
                rosNETOsoba.Ico = osobaResponse.Ico;
            }
            else
                rosNETOsoba.IcoStav = "Není oprávnění";
            #endregion

            // The person type comes solely from the jeFO flag: 1 when true, 2 otherwise.
            rosNETOsoba.TypOsobyStav = "OK";
            if (jeFO)
                rosNETOsoba.TypOsoby = 1;
            else
                rosNETOsoba.TypOsoby = 2;
            #region Osoba agendy
            // Runs before the legal form and other items, so agenda names it appends come right
            // after the ICO name in the returned text.
            rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, iszrString, prihlasovaciToken);
            #endregion
            #region Prava forma
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
            {
                if (osobaResponse.PravniForma != null)
                {
                    // A missing stav flag or a stav of 0 counts as released data. For example,
                    // stavSpecified true with stav 2 gives "Není oprávnění" and leaves
                    // PravniFormaKod unset.
                    if (!osobaResponse.PravniForma.stavSpecified || osobaResponse.PravniForma.stav == 0)
                    {
                        iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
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
            #endregion
            #region Pravni stav
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
            {
                if (osobaResponse.PravniStav != null)
                {
                    if (!osobaResponse.PravniStav.stavSpecified || osobaResponse.PravniStav.stav == 0)
                    {
                        iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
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
            #endregion
            #region Datova schranka
            // The data box state is not set here when data exist; it is read back after
            // vytvoreniSeznamuDatovychSchranek, which receives rosNETOsoba.
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
            {
                if (osobaResponse.DatoveSchranky != null)
                {
                    rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
                    // The name is appended only if DatovaSchrankaStav equals "OK" after the helper
                    // returns.
                    if (rosNETOsoba.DatovaSchrankaStav == "OK")
                        iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
                }
                else
                    rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
            }
            else
                rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
            #endregion
            #region Podnikatel
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
            {
                if (osobaResponse.Fo != null)
                {
                    // Uses the same released-data rule as legal form and legal state: a missing
                    // stav or stav 0. The entrepreneur builder also receives the whole response.
                    if (!osobaResponse.Fo.stavSpecified || osobaResponse.Fo.stav == 0)
                    {
                        rosNETOsoba.PodnikatelStav = "OK";
                        rosNETOsoba.PodnikatelObj = vytvoreniPodnikatele(osobaResponse, response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                        iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba) + ", ");
                    }
                    else
                        rosNETOsoba.PodnikatelStav = "Není oprávnění";
                }
                else
                    rosNETOsoba.PodnikatelStav = "Nejsou data";
            }
            else
                rosNETOsoba.PodnikatelStav = "Není oprávnění";
            #endregion
            #region Provozovani
            if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
            {
                // Premises are reported as "OK" whenever the array is present, with no per-element
                // state check in this method; an empty array still yields "OK" and appends the
                // name.
                if (osobaResponse.Provozovny != null)
                {
                    rosNETOsoba.ProvozovnyStav = "OK";
                    rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    iszrString.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) + ", ");
                }
                else
                    rosNETOsoba.ProvozovnyStav = "Nejsou data";
            }
            else
                rosNETOsoba.ProvozovnyStav = "Není oprávnění";
            #endregion
            #region dtPoslednihoAktualizace a dtPosledniVerifikace
            rosNETOsoba.DatumAktualizace = DateTime.MinValue;
            // The verification time is the response time of the ISZR call, so response.OdpovedInfo
            // must be present; the update time stays at DateTime.MinValue.
            rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;
            #endregion

            // As in the local variant, the text keeps its trailing ", ".
            return iszrString;
        }
    }
}
