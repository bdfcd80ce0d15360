/*
 * Reads a person by AIFO, either through a remote request or from local storage, and converts
 * address-place data from several source shapes into RuianNetAdresa. Both RobCtiAIFO and
 * RobCtiAIFO2 take the same path. They keep the caller's status, work only when it is OK, and
 * fetch and map the person. When mapping succeeds they get back a StringBuilder of statutory log
 * text and write it through LogZakonny. The four naplneniAtributuRuianNetAdresa overloads fill an
 * existing address object and reset its voting-district dates to DateTime.MinValue.
 * naplneniAtributuRuianNetAdresaVyhledejPrvek builds a new address object and replaces any empty
 * date with DateTime.MinValue, so callers never see null dates.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RobCtiAifo;
using System;
using System.Linq;
using System.ServiceModel;
using System.Text;
using RobCtiAifo2 = Syvafen.KZR.ISZR.RobCtiAifo2;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// Implementace servisy určené pro registr obyvatel
    /// </summary>
    internal partial class Service
    {
        /// <summary>
        /// Builds a new address object from a locally stored address-place record. The result
        /// always has status OK, and VOKod is copied whether or not a voting district is linked.
        /// </summary>
        private static RuianNetAdresa naplneniAtributuRuianNetAdresaVyhledejPrvek(RnAdresniMisto rnAdresniMisto)
        {
            // Status = { Stav = ... } is a nested object initializer. It sets Stav on the Status
            // object the RuianNetAdresa constructor already created, so that object must exist.
            // Convert.ToInt16 throws OverflowException for a house number outside -32768..32767,
            // for example 40000. TypCislaDomovniho.Value throws InvalidOperationException when the
            // record's nullable type is empty.
            RuianNetAdresa ruianNetAdresa = new RuianNetAdresa
            {
                AdresniMistoKod = rnAdresniMisto.Kod,
                UliceNazev = rnAdresniMisto.NazevUlice,
                OkresNazev = rnAdresniMisto.NazevOkresu,

                ObecNazev = rnAdresniMisto.NazevObce,
                CastObceNazev = rnAdresniMisto.NazevCastiObce,
                CisloDomovni = Convert.ToInt16(rnAdresniMisto.CisloDomovni),
                TypCislaDomovniho = (EnTypCislaDomovniho)rnAdresniMisto.TypCislaDomovniho.Value,
                CisloOrientacniHodnota = rnAdresniMisto.CisloOrientacniHodnota,
                CisloOrientacniPismeno = rnAdresniMisto.CisloOrientacniPismeno,
                DatumAktualizace = rnAdresniMisto.DatumAktualizace,
                DatumOvereni = rnAdresniMisto.DatumOvereni,
                PostaNazev = rnAdresniMisto.NazevPosty,
                PSC = rnAdresniMisto.AdrpPSC,
                BudovaId = rnAdresniMisto.BudovaId,
                MOMCNazev = rnAdresniMisto.NazevMomc,
                Status = { Stav = enStav.OK },
                VOKod = rnAdresniMisto.VoKod,
            };

            // The three voting-district values are copied only when the record links a district.
            // Without one, VOCislo keeps its default and the dates fall through to the MinValue
            // fill below.
            if (rnAdresniMisto.RnVolebniOkrsek != null)
            {
                ruianNetAdresa.VOCislo = rnAdresniMisto.RnVolebniOkrsek.Cislo;
                ruianNetAdresa.VoDatumPlatnostOd = rnAdresniMisto.RnVolebniOkrsek.PlatiOd;
                ruianNetAdresa.VoDatumPlatnostDo = rnAdresniMisto.RnVolebniOkrsek.PlatiDo;

                // This update date does not come from the record. It is the value
                // RnSoubor.GetLastDatumSouboruVO returns, and the HasValue check below still
                // covers a null result.
                ruianNetAdresa.VoDatumAktualizace = RnSoubor.GetLastDatumSouboruVO();
            }

            // Each empty nullable date becomes DateTime.MinValue, so after these five checks none
            // of them is null. For example, a record with no verification date returns
            // DatumOvereni equal to DateTime.MinValue.
            if (!ruianNetAdresa.DatumOvereni.HasValue)
            {
                ruianNetAdresa.DatumOvereni = DateTime.MinValue;
            }

            if (!ruianNetAdresa.DatumAktualizace.HasValue)
            {
                ruianNetAdresa.DatumAktualizace = DateTime.MinValue;
            }

            if (!ruianNetAdresa.VoDatumPlatnostOd.HasValue)
            {
                ruianNetAdresa.VoDatumPlatnostOd = DateTime.MinValue;
            }

            if (!ruianNetAdresa.VoDatumPlatnostDo.HasValue)
            {
                ruianNetAdresa.VoDatumPlatnostDo = DateTime.MinValue;
            }

            if (!ruianNetAdresa.VoDatumAktualizace.HasValue)
            {
                ruianNetAdresa.VoDatumAktualizace = DateTime.MinValue;
            }

            // The caller receives a fully built object and nothing else is modified.
            return ruianNetAdresa;
        }

        /// <summary>
        /// Naplni atributy ruianNetAdresa
        /// </summary>
        /// <param name="response"></param>
        /// <param name="ruianNetAdresa"></param>
        /// <param name="jePouzitiLokalnihoUloziste"></param>
        private static void naplneniAtributuRuianNetAdresa(Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2.RuianCtiPrvekAdresniMisto2ResponseType response, Syvafen.KZR.Connector.Business.RuianNetAdresa ruianNetAdresa, bool jePouzitiLokalnihoUloziste)
        {
            // Fills the caller's existing object from a version-2 read response instead of
            // creating one. Status, VOKod, VOCislo and BudovaId are not touched, and UliceNazev
            // and MOMCNazev keep their previous values when the response has no street or city
            // district. StavebniObjekt, CastObce, Obec and Okres are dereferenced without checks,
            // so the response must carry them.
            ruianNetAdresa.AdresniMistoKod = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.Kod;
            if (response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.Ulice != null)
            {
                ruianNetAdresa.UliceNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.Ulice.Nazev;
            }
            ruianNetAdresa.CastObceNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.StavebniObjekt.CastObce.Nazev;
            ruianNetAdresa.OkresNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.StavebniObjekt.CastObce.Obec.Okres.Nazev;
            ruianNetAdresa.ObecNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.StavebniObjekt.CastObce.Obec.Nazev;
            // Convert.ToInt16 throws OverflowException for a house number outside the Int16 range.
            ruianNetAdresa.CisloDomovni = Convert.ToInt16(response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.CisloDomovni);
            // The type comes from the building's type code and is cast straight to the enum. A
            // cast does not check that the number is a defined member.
            ruianNetAdresa.TypCislaDomovniho = (EnTypCislaDomovniho)response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.StavebniObjekt.TypStavebnihoObjektuKod;
            // An explicit cast, unlike Convert.ToInt16 above, does not throw on overflow in an
            // unchecked context.
            ruianNetAdresa.CisloOrientacniHodnota = (short?)response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.CisloOrientacni;
            ruianNetAdresa.CisloOrientacniPismeno = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.CisloOrientacniPismeno;
            // The read response supplies the address place's valid-from date. The two search
            // overloads use DateTime.MinValue here instead.
            ruianNetAdresa.DatumAktualizace = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.PlatiOd;
            // The verification date is the time the remote service answered, taken from
            // OdpovedInfo rather than from the address data.
            ruianNetAdresa.DatumOvereni = response.OdpovedInfo.CasOdpovedi;
            ruianNetAdresa.PSC = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.Psc;
            // The post-office name is looked up only when local RUIAN storage is in use, through
            // RnAdresniPosta built from the PSC assigned just above. That order matters. Otherwise
            // PostaNazev keeps whatever value it already had.
            if (jePouzitiLokalnihoUloziste)
            {
                ruianNetAdresa.PostaNazev = new RnAdresniPosta(ruianNetAdresa.PSC).Nazev;
            }
            if (response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.StavebniObjekt.Momc != null)
            {
                ruianNetAdresa.MOMCNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMisto2DataResponse.AdresniMisto.StavebniObjekt.Momc.Nazev;
            }

            // The response carries no voting-district data, so the three district dates get the
            // same DateTime.MinValue placeholder the record-based mapping uses for missing dates.
            ruianNetAdresa.VoDatumPlatnostOd = DateTime.MinValue;
            ruianNetAdresa.VoDatumPlatnostDo = DateTime.MinValue;
            ruianNetAdresa.VoDatumAktualizace = DateTime.MinValue;
        }

        /// <summary>
        /// Naplni atributy ruianNetAdresa
        /// </summary>
        /// <param name="response"></param>
        /// <param name="ruianNetAdresa"></param>
        /// <param name="jePouzitiLokalnihoUloziste"></param>
        private static void naplneniAtributuRuianNetAdresa(Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto.RuianCtiPrvekAdresniMistoResponseType response, Syvafen.KZR.Connector.Business.RuianNetAdresa ruianNetAdresa, bool jePouzitiLokalnihoUloziste)
        {
            // Same mapping as the version-2 overload, applied to the first-version read response.
            // The same unchecked StavebniObjekt chain must be present.
            ruianNetAdresa.AdresniMistoKod = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.Kod;
            if (response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.Ulice != null)
            {
                ruianNetAdresa.UliceNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.Ulice.Nazev;
            }
            ruianNetAdresa.CastObceNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.StavebniObjekt.CastObce.Nazev;
            ruianNetAdresa.OkresNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.StavebniObjekt.CastObce.Obec.Okres.Nazev;
            ruianNetAdresa.ObecNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.StavebniObjekt.CastObce.Obec.Nazev;
            // An Int16 overflow on the house number throws here just as in the other overloads.
            ruianNetAdresa.CisloDomovni = Convert.ToInt16(response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.CisloDomovni);
            ruianNetAdresa.TypCislaDomovniho = (EnTypCislaDomovniho)response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.StavebniObjekt.TypStavebnihoObjektuKod;
            ruianNetAdresa.CisloOrientacniHodnota = (short?)response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.CisloOrientacni;
            ruianNetAdresa.CisloOrientacniPismeno = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.CisloOrientacniPismeno;
            // The valid-from date becomes the update date. DatumOvereni below again comes from the
            // response time.
            ruianNetAdresa.DatumAktualizace = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.PlatiOd;
            ruianNetAdresa.DatumOvereni = response.OdpovedInfo.CasOdpovedi;
            ruianNetAdresa.PSC = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.Psc;
            // The post-office name depends on the local-storage flag and on the PSC set on the
            // previous line.
            if (jePouzitiLokalnihoUloziste)
            {
                ruianNetAdresa.PostaNazev = new RnAdresniPosta(ruianNetAdresa.PSC).Nazev;
            }
            if (response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.StavebniObjekt.Momc != null)
            {
                ruianNetAdresa.MOMCNazev = response.RuianOdpoved.RuianCtiPrvekAdresniMistoDataResponse.AdresniMisto.StavebniObjekt.Momc.Nazev;
            }

            // There is no voting-district data in this response, so the district dates are reset
            // to DateTime.MinValue.
            ruianNetAdresa.VoDatumPlatnostOd = DateTime.MinValue;
            ruianNetAdresa.VoDatumPlatnostDo = DateTime.MinValue;
            ruianNetAdresa.VoDatumAktualizace = DateTime.MinValue;
        }

        /// <summary>
        /// Naplni atributy ruianNetAdresa
        /// </summary>
        /// <param name="response"></param>
        /// <param name="ruianNetAdresa"></param>
        /// <param name="casOdpovedi"></param>
        /// <param name="jePouzitiLokalnihoUloziste"></param>
        private static void naplneniAtributuRuianNetAdresa(Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto.AdresniMistoType response, Syvafen.KZR.Connector.Business.RuianNetAdresa ruianNetAdresa, DateTime casOdpovedi, bool jePouzitiLokalnihoUloziste)
        {
            // Maps a single address place taken from a search result. A search element has no
            // OdpovedInfo of its own, so the caller passes the response time in casOdpovedi.
            // StavebniObjekt, CastObce, Obec and Okres are required, while Ulice and Momc are
            // optional.
            ruianNetAdresa.AdresniMistoKod = response.Kod;
            if (response.Ulice != null)
            {
                ruianNetAdresa.UliceNazev = response.Ulice.Nazev;
            }
            ruianNetAdresa.CastObceNazev = response.StavebniObjekt.CastObce.Nazev;
            ruianNetAdresa.OkresNazev = response.StavebniObjekt.CastObce.Obec.Okres.Nazev;
            ruianNetAdresa.ObecNazev = response.StavebniObjekt.CastObce.Obec.Nazev;
            ruianNetAdresa.CisloDomovni = Convert.ToInt16(response.CisloDomovni);
            ruianNetAdresa.TypCislaDomovniho = (EnTypCislaDomovniho)response.StavebniObjekt.TypStavebnihoObjektuKod;
            ruianNetAdresa.CisloOrientacniHodnota = (short?)response.CisloOrientacni;
            ruianNetAdresa.CisloOrientacniPismeno = response.CisloOrientacniPismeno;
            // The search element is not used for the update date, so it is set to
            // DateTime.MinValue instead of a valid-from date.
            ruianNetAdresa.DatumAktualizace = DateTime.MinValue;
            ruianNetAdresa.DatumOvereni = casOdpovedi;
            ruianNetAdresa.PSC = response.Psc;
            // As in the read overloads, the post-office lookup needs both local storage and the
            // PSC set just above.
            if (jePouzitiLokalnihoUloziste)
            {
                ruianNetAdresa.PostaNazev = new RnAdresniPosta(ruianNetAdresa.PSC).Nazev;
            }
            if (response.StavebniObjekt.Momc != null)
            {
                ruianNetAdresa.MOMCNazev = response.StavebniObjekt.Momc.Nazev;
            }

            // The district dates are reset because search results carry no voting-district data
            // here.
            ruianNetAdresa.VoDatumPlatnostOd = DateTime.MinValue;
            ruianNetAdresa.VoDatumPlatnostDo = DateTime.MinValue;
            ruianNetAdresa.VoDatumAktualizace = DateTime.MinValue;
        }

        /// <summary>
        /// Naplni atributy ruianNetAdresa
        /// </summary>
        /// <param name="response"></param>
        /// <param name="ruianNetAdresa"></param>
        /// <param name="casOdpovedi"></param>
        /// <param name="jePouzitiLokalnihoUloziste"></param>
        private static void naplneniAtributuRuianNetAdresa(Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2.AdresniMistoType response, Syvafen.KZR.Connector.Business.RuianNetAdresa ruianNetAdresa, DateTime casOdpovedi, bool jePouzitiLokalnihoUloziste)
        {
            // Version-2 counterpart of the search overload above, with the same field rules.
            // DatumAktualizace is DateTime.MinValue and DatumOvereni comes from casOdpovedi.
            ruianNetAdresa.AdresniMistoKod = response.Kod;
            if (response.Ulice != null)
            {
                ruianNetAdresa.UliceNazev = response.Ulice.Nazev;
            }
            ruianNetAdresa.CastObceNazev = response.StavebniObjekt.CastObce.Nazev;
            ruianNetAdresa.OkresNazev = response.StavebniObjekt.CastObce.Obec.Okres.Nazev;
            ruianNetAdresa.ObecNazev = response.StavebniObjekt.CastObce.Obec.Nazev;
            ruianNetAdresa.CisloDomovni = Convert.ToInt16(response.CisloDomovni);
            ruianNetAdresa.TypCislaDomovniho = (EnTypCislaDomovniho)response.StavebniObjekt.TypStavebnihoObjektuKod;
            ruianNetAdresa.CisloOrientacniHodnota = (short?)response.CisloOrientacni;
            ruianNetAdresa.CisloOrientacniPismeno = response.CisloOrientacniPismeno;
            ruianNetAdresa.DatumAktualizace = DateTime.MinValue;
            ruianNetAdresa.DatumOvereni = casOdpovedi;
            ruianNetAdresa.PSC = response.Psc;

            // The post-office name is filled only when local RUIAN storage is used. Otherwise the
            // previous value stays.
            if (jePouzitiLokalnihoUloziste)
            {
                ruianNetAdresa.PostaNazev = new RnAdresniPosta(ruianNetAdresa.PSC).Nazev;
            }

            if (response.StavebniObjekt.Momc != null)
            {
                ruianNetAdresa.MOMCNazev = response.StavebniObjekt.Momc.Nazev;
            }

            // The district dates get the same DateTime.MinValue placeholder as in every other
            // overload.
            ruianNetAdresa.VoDatumPlatnostOd = DateTime.MinValue;
            ruianNetAdresa.VoDatumPlatnostDo = DateTime.MinValue;
            ruianNetAdresa.VoDatumAktualizace = DateTime.MinValue;
        }

        /// <summary>
        /// Implementace metody volané servisní třídou
        /// </summary>
        /// <param name="aifo"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="status"></param>
        /// <param name="jePozadovanOnlinePristup"></param>
        /// <param name="prihlasovaciToken"></param>
        /// <returns></returns>
        internal static RobNetOsoba RobCtiAIFO(Guid aifo, AutorizacniToken autorizacniToken, Status status, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            // The caller's status decides everything: when it is not OK, the method returns it
            // unchanged without fetching anything.
            RobNetOsoba robNetOsoba = new RobNetOsoba();
            robNetOsoba.Status = status;
            // The local-storage flag is computed before the status check, so AuthService is called
            // even when nothing else runs. The flag is passed on to the person-mapping helpers.
            bool jePouzitiLokalnihoUloziste = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);
            if (robNetOsoba.Status.Stav == enStav.OK)
            {
                // retezecZakonnyLog stays null on every failure branch, so the statutory log step
                // below runs only after a successful mapping.
                StringBuilder retezecZakonnyLog = null;
                if (jePozadovanOnlinePristup)
                {
                    // Online path. Mapping needs all of these: an overall result of Success, a
                    // response body, a data response, and an application status of Success.
                    // OdpovedInfo and its Status are read without null checks, so PosliZadost must
                    // always return them.
                    RobCtiAifoResponseType response = ZpracovaniRobCtiAifo.PosliZadost(prihlasovaciToken, autorizacniToken, aifo);
                    if (response.OdpovedInfo.Status.VysledekKod == VysledekKodType.Success && response.RobOdpoved != null && response.RobOdpoved.RobCtiAifoDataResponse != null &&
                        response.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekRobKodType == VysledekKodType.Success)
                    {
                        retezecZakonnyLog = naplneniAtributuRobNetOsobaCtiAifo(aifo, robNetOsoba, response.RobOdpoved.RobCtiAifoDataResponse, response.OdpovedInfo.CasOdpovedi, autorizacniToken, true, prihlasovaciToken, jePouzitiLokalnihoUloziste);
                    }
                    else
                    {
                        // This generic not-found message stays only if no more specific text is
                        // gathered below.
                        robNetOsoba.Status.Stav = enStav.ChybaData;
                        robNetOsoba.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                        StringBuilder sbPopisVysledku = new StringBuilder();
                        // The builder is passed by ref, so ZpracujOdpovedInfo may append to it or
                        // replace it with the technical result information.
                        ZpracovaniStatus.ZpracujOdpovedInfo(response.OdpovedInfo, ref sbPopisVysledku);

                        // Detail lines are added only when a data response exists and its
                        // application status is not Success. Each detail becomes an indented line
                        // "    subcode - description" followed by two line breaks.
                        if (response.RobOdpoved != null && response.RobOdpoved.RobCtiAifoDataResponse != null && response.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekRobKodType != VysledekKodType.Success)
                        {
                            foreach (RobAplikacniStatusTypeVysledekDetail vysledekDetail in response.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekDetail)
                            {
                                sbPopisVysledku.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine,
                                                                     vysledekDetail.VysledekSubKod,
                                                                     vysledekDetail.VysledekPopis));
                            }
                        }
                        // An empty builder means nothing specific was reported, and the generic
                        // message set above is kept.
                        if (sbPopisVysledku.Length > 0)
                        {
                            robNetOsoba.Status.PopisStavu = sbPopisVysledku.ToString();
                        }
                    }
                }
                else
                {
                    // Local path. The person is loaded by AIFO, AIS code and agenda code, and an
                    // IdRobOsoba above zero means a match was found.
                    RobOsoba robOsoba = new RobOsoba(aifo, prihlasovaciToken.KodAis, autorizacniToken.KodAgenda);
                    if (robOsoba.IdRobOsoba > 0)
                    {
                        retezecZakonnyLog = naplneniAtributuRobNetOsoba(robNetOsoba, robOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, jePouzitiLokalnihoUloziste);
                    }
                    else
                    {
                        // When there is no current person, the historical AIFO table separates two
                        // errors. A hit gives ChybaAifo with the invalid-AIFO message, and a miss
                        // gives ChybaData because the person is not in local storage.
                        RobHistorickeAifo pomRobHistorickeAifo = new RobHistorickeAifo(aifo);
                        if (pomRobHistorickeAifo.IdHistorickeAifo > 0)
                        {
                            robNetOsoba.Status.Stav = enStav.ChybaAifo;
                            robNetOsoba.Status.PopisStavu = String.Format("Dotazujete se na neplatné AIFO  = {0}.", aifo.ToString());
                        }
                        else
                        {
                            robNetOsoba.Status.Stav = enStav.ChybaData;
                            robNetOsoba.Status.PopisStavu = "Osoba AIFO = " + aifo.ToString() + " nebyla v LU nalezena";
                        }
                    }

                }
                // The last two characters of the log text are cut off before writing. For example,
                // a builder of length 10 yields ToString(0, 8), and a builder of length 2 or less
                // is treated as empty and not logged.
                if (retezecZakonnyLog != null && retezecZakonnyLog.Length > 2)
                {
                    bool vysledek;
                    string errorMessage;

                    LogZakonny.VytvoritNovyLogZakonny(out vysledek, out errorMessage, autorizacniToken, prihlasovaciToken, retezecZakonnyLog.ToString(0, retezecZakonnyLog.Length - 2));

                    // When the statutory log cannot be written, the mapped person is discarded.
                    // The method returns a new RobNetOsoba carrying only ChybaLogovani and the
                    // error text, no longer tied to the caller's status object.
                    if (!vysledek)
                    {
                        robNetOsoba = new RobNetOsoba();
                        robNetOsoba.Status.Stav = enStav.ChybaLogovani;
                        robNetOsoba.Status.PopisStavu = errorMessage;
                    }
                }
            }

            return robNetOsoba;
        }

        internal static RobNetOsoba RobCtiAIFO2(Guid aifo, AutorizacniToken autorizacniToken, Status status, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            // Same flow as RobCtiAIFO, but the online branch uses the version-2 remote read
            // through the RobCtiAifo2 alias types and naplneniAtributuRobNetOsobaCtiAifo2. The
            // local-storage branch is identical.
            RobNetOsoba robNetOsoba = new RobNetOsoba();
            robNetOsoba.Status = status;
            bool jePouzitiLokalnihoUloziste = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);
            if (robNetOsoba.Status.Stav == enStav.OK)
            {
                StringBuilder retezecZakonnyLog = null;
                if (jePozadovanOnlinePristup)
                {
                    RobCtiAifo2.RobCtiAifo2ResponseType response = ZpracovaniRobCtiAifo2.PosliZadost(prihlasovaciToken, autorizacniToken, aifo);
                    // The same four conditions must hold, checked against the version-2
                    // VysledekKodType. The response time is passed on for the mapping.
                    if (response.OdpovedInfo.Status.VysledekKod == RobCtiAifo2.VysledekKodType.Success && response.RobOdpoved != null && response.RobOdpoved.RobCtiAifo2DataResponse != null &&
                        response.RobOdpoved.RobCtiAifo2DataResponse.RobAplikacniStatus.VysledekRobKodType == RobCtiAifo2.VysledekKodType.Success)
                    {
                        retezecZakonnyLog = naplneniAtributuRobNetOsobaCtiAifo2(aifo, robNetOsoba, response.RobOdpoved.RobCtiAifo2DataResponse, response.OdpovedInfo.CasOdpovedi, autorizacniToken, true, prihlasovaciToken, jePouzitiLokalnihoUloziste);
                    }
                    else
                    {
                        robNetOsoba.Status.Stav = enStav.ChybaData;
                        robNetOsoba.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                        StringBuilder sbPopisVysledku = new StringBuilder();
                        // Error text is gathered the same way: first the technical result
                        // information, then one indented line per application detail.
                        ZpracovaniStatus.ZpracujOdpovedInfo(response.OdpovedInfo, ref sbPopisVysledku);

                        // Details are added only when the version-2 data response exists and its
                        // application status is not Success.
                        if (response.RobOdpoved != null && response.RobOdpoved.RobCtiAifo2DataResponse != null && response.RobOdpoved.RobCtiAifo2DataResponse.RobAplikacniStatus.VysledekRobKodType != RobCtiAifo2.VysledekKodType.Success)
                        {
                            foreach (RobCtiAifo2.RobAplikacniStatusTypeVysledekDetail vysledekDetail in response.RobOdpoved.RobCtiAifo2DataResponse.RobAplikacniStatus.VysledekDetail)
                            {
                                sbPopisVysledku.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine,
                                                                     vysledekDetail.VysledekSubKod,
                                                                     vysledekDetail.VysledekPopis));
                            }
                        }
                        if (sbPopisVysledku.Length > 0)
                        {
                            robNetOsoba.Status.PopisStavu = sbPopisVysledku.ToString();
                        }
                    }
                }
                else
                {
                    // The local lookup does not depend on the response version, so it matches
                    // RobCtiAIFO exactly.
                    RobOsoba robOsoba = new RobOsoba(aifo, prihlasovaciToken.KodAis, autorizacniToken.KodAgenda);
                    if (robOsoba.IdRobOsoba > 0)
                    {
                        retezecZakonnyLog = naplneniAtributuRobNetOsoba(robNetOsoba, robOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, jePouzitiLokalnihoUloziste);
                    }
                    else
                    {
                        // The historical AIFO check again decides between ChybaAifo and ChybaData.
                        RobHistorickeAifo pomRobHistorickeAifo = new RobHistorickeAifo(aifo);
                        if (pomRobHistorickeAifo.IdHistorickeAifo > 0)
                        {
                            robNetOsoba.Status.Stav = enStav.ChybaAifo;
                            robNetOsoba.Status.PopisStavu = String.Format("Dotazujete se na neplatné AIFO  = {0}.", aifo.ToString());
                        }
                        else
                        {
                            robNetOsoba.Status.Stav = enStav.ChybaData;
                            robNetOsoba.Status.PopisStavu = "Osoba AIFO = " + aifo.ToString() + " nebyla v LU nalezena";
                        }
                    }

                }
                // As above, only text longer than two characters is logged, with its final two
                // characters removed.
                if (retezecZakonnyLog != null && retezecZakonnyLog.Length > 2)
                {
                    bool vysledek;
                    string errorMessage;

                    LogZakonny.VytvoritNovyLogZakonny(out vysledek, out errorMessage, autorizacniToken, prihlasovaciToken, retezecZakonnyLog.ToString(0, retezecZakonnyLog.Length - 2));

                    // A failed log write replaces the result with a fresh object carrying only the
                    // logging error, so no person data is returned.
                    if (!vysledek)
                    {
                        robNetOsoba = new RobNetOsoba();
                        robNetOsoba.Status.Stav = enStav.ChybaLogovani;
                        robNetOsoba.Status.PopisStavu = errorMessage;
                    }
                }
            }

            return robNetOsoba;
        }
    }
}
