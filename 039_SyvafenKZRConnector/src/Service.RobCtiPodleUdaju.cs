/*
 * Three lookup entry points take a person filter, validate it and authorize the caller through
 * AutorizaceOpravneniVytvoreniStatusu. They then search for matching records either online through
 * the ISZR PosliZadost calls or locally through KZR.Business.Common.VytvorSeznamOsobRob, depending
 * on jePozadovanOnlinePristup. Address criteria are either resolved to address-place IDs by
 * RuianVyhledejPrvekAdresniMisto or passed in as a single code. Each found record is filled by a
 * naplneniAtributu helper, and the StringBuilder returned for the first record is written through
 * LogZakonny.VytvoritNovyLogZakonny; if that write fails, the results are cleared. All stages
 * report through the shared seznamOsob.Status, and later stages are guarded by checks that Stav is
 * still enStav.OK.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR.RobCtiPodleUdaju;
using Syvafen.KZR.ISZR.RobCtiPodleUdaju2;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Validates the filter, authorizes, optionally resolves the address filter, then searches
        /// online or locally; the returned list's Status describes either success or the first
        /// stage that failed.
        /// </summary>
        internal static RobNETOsobaSeznam RobCtiPodleUdaju(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup
            , RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr, PrihlasovaciToken prihlasovaciToken)
        {
            // The checks below compare against enStav.OK on this object; each rule that fails
            // writes its own Stav and PopisStavu, which stops the later stages.
            RobNETOsobaSeznam seznamOsob = new RobNETOsobaSeznam();

            // Computed once and passed unchanged to every naplneniAtributu call below, in both the
            // online and the local branch.
            bool jsouAdresySverejneZBaliku = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

            if (robNETOsobaFiltr != null)
            {
                // The filter passes directly if it has Idds, or CisloDokladu together with a
                // non-blank DruhDokladu string; otherwise the name-and-date rule below must hold.
                if (string.IsNullOrWhiteSpace(robNETOsobaFiltr.Idds) && (string.IsNullOrWhiteSpace(robNETOsobaFiltr.CisloDokladu) || string.IsNullOrWhiteSpace(robNETOsobaFiltr.DruhDokladu.ToString())))
                {
                    // Without Idds or a document, both Prijmeni and Jmeno are required plus at
                    // least one of DatumNarozeni or DatumUmrti. Example: Jmeno and Prijmeni with
                    // only DatumUmrti set pass; Jmeno and Prijmeni with no date fail with
                    // ChybaVstupnichParametru.
                    if (string.IsNullOrWhiteSpace(robNETOsobaFiltr.Prijmeni) || string.IsNullOrWhiteSpace(robNETOsobaFiltr.Jmeno) || (!robNETOsobaFiltr.DatumNarozeni.HasValue && !robNETOsobaFiltr.DatumUmrti.HasValue))
                    {
                        seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                        seznamOsob.Status.PopisStavu = "Nepovolená kombinace filtračních údajů osoby.";
                    }
                }
            }
            else
            {
                seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                seznamOsob.Status.PopisStavu = "Filtr osoby nesmí být null.";
            }


            if (seznamOsob.Status.Stav == enStav.OK)
            {
                AutorizacniToken token;
                // Replaces the whole Status with the authorization result and yields the token
                // that the ISZR call, the fill helpers and the log entry all use; nothing past
                // this point runs unless it returns OK.
                seznamOsob.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, jePozadovanOnlinePristup, out token, prihlasovaciToken);

                if (seznamOsob.Status.Stav == enStav.OK)
                {
                    List<int> adresy = new List<int>();

                    // Only a non-empty Obec triggers address resolution; otherwise adresy stays
                    // empty and neither search is restricted by address.
                    if (ruianNetAdresaFiltr != null && ruianNetAdresaFiltr.Obec != null && ruianNetAdresaFiltr.Obec != string.Empty)
                    {
                        RuianNetAdresaSeznam seznam = RuianVyhledejPrvekAdresniMisto(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, prihlasovaciToken);

                        // The address search status replaces the current one, so a non-OK address
                        // lookup stops the person search even when addresses were returned.
                        seznamOsob.Status = seznam.Status;

                        // Finding no address is reported as an input error, not as an empty person
                        // list.
                        if (seznam.SeznamAdres.Count == 0)
                        {
                            seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                            seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná adresa trvalého pobytu a nelze tak najít žádnou osobu.";
                        }
                        else { adresy = seznam.SeznamIdAdresniMista; }
                    }

                    if (seznamOsob.Status.Stav == enStav.OK)
                    {
                        StringBuilder detail = null;

                        if (jePozadovanOnlinePristup)
                        {
                            int? adresniMisto;

                            // FirstOrDefault on an empty List<int> returns 0, not null, so without
                            // an address filter adresniMisto is 0. With several IDs only the first
                            // is sent; the others are applied by the loop below.
                            try { adresniMisto = adresy.FirstOrDefault(); }
                            catch (Exception) { adresniMisto = null; }

                            RobCtiPodleUdajuResponseType odpoved = ISZR.ZpracovaniRobCtiPodleUdaju.PosliZadost(prihlasovaciToken, token, robNETOsobaFiltr.Jmeno, robNETOsobaFiltr.Prijmeni, robNETOsobaFiltr.Idds
                            , robNETOsobaFiltr.DatumNarozeni, robNETOsobaFiltr.DatumUmrti, adresniMisto, robNETOsobaFiltr.CisloDokladu, Convert.ToString(robNETOsobaFiltr.DruhDokladu));

                            // Success needs all of these: a top-level VysledekKod of OK, a
                            // non-null RobOdpoved with a non-null Osoba collection, and an ROB
                            // application status of OK. Any other combination goes to the error
                            // branch.
                            if (odpoved.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RobCtiPodleUdaju.VysledekKodType.AISOVS_ISZRP_OK && odpoved.RobOdpoved != null && odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba != null
                                && odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekRobKodType == Syvafen.KZR.ISZR.RobCtiPodleUdaju.VysledekKodType.AISOVS_ISZRP_OK)
                            {

                                foreach (Syvafen.KZR.ISZR.RobCtiPodleUdaju.RobCtiPodleUdajuDataResponseTypeOsoba osoba in odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba)
                                {                                   

                                    bool pridat = true;
                                    // With two or more address IDs a person is kept only if
                                    // AdresaPobytu matches one of them; with zero or one ID every
                                    // returned person is kept. Example: with adresy {101, 205}, a
                                    // person at 205 is added and one at 300 is skipped.
                                    if (adresy.Count > 1)
                                    {
                                        pridat = false;
                                        foreach (int id in adresy)
                                        {
                                            if (osoba.AdresaPobytu.Value == id)
                                            {
                                                pridat = true;
                                                break;
                                            }
                                        }
                                    }

                                    if (pridat)
                                    {
                                        RobNetOsoba robNetOsoba = new RobNetOsoba();
                                        // Only the StringBuilder returned for the first added
                                        // person is stored in detail; the return values of later
                                        // calls are discarded.
                                        if (detail == null) { detail = naplneniAtributuRobNetOsobaPodleUdaju(odpoved, robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                        else { naplneniAtributuRobNetOsobaPodleUdaju(odpoved, robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                        seznamOsob.SeznamOsob.Add(robNetOsoba);
                                    }
                                }
                            }
                            else
                            {
                                // The generic message is set first; it is replaced below only if
                                // the status details produce text.
                                seznamOsob.Status.Stav = enStav.ChybaData;
                                seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                                StringBuilder detalstavuStatusu = new StringBuilder();
                                // ZpracujOdpovedInfo appends the top-level response status details
                                // to the builder passed by ref.
                                ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(odpoved.OdpovedInfo, ref detalstavuStatusu);

                                if (odpoved.RobOdpoved != null && odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekRobKodType != Syvafen.KZR.ISZR.RobCtiPodleUdaju.VysledekKodType.AISOVS_ISZRP_OK)
                                {
                                    // Each ROB detail becomes an indented "subcode - description"
                                    // line followed by a blank line.
                                    foreach (var rob in odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekDetail)
                                    {
                                        detalstavuStatusu.Append(string.Format("    {0} - {1}\r\n\r\n", rob.VysledekSubKod, rob.VysledekPopis));
                                    }
                                }
                                // When neither source added text, the generic message stays.
                                if (detalstavuStatusu.Length > 0) { seznamOsob.Status.PopisStavu = detalstavuStatusu.ToString(); }
                            }
                        }
                        else
                        {
                            // The local search receives the whole adresy list rather than only its
                            // first element.
                            List<RobOsoba> osoby = KZR.Business.Common.VytvorSeznamOsobRob(robNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, adresy);

                            if (osoby.Count > 0)
                            {
                                foreach (RobOsoba osoba in osoby)
                                {
                                    RobNetOsoba robNetOsoba = new RobNetOsoba();
                                    if (detail == null) { detail = naplneniAtributuRobNetOsoba(robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                    else { naplneniAtributuRobNetOsoba(robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                    seznamOsob.SeznamOsob.Add(robNetOsoba);
                                }
                            }
                            else
                            {
                                seznamOsob.Status.Stav = enStav.ChybaData;
                                seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                            }
                        }

                        // The log is written only when detail holds more than two characters, and
                        // ToString(0, Length - 2) drops the last two. Example: a 12-character
                        // detail is logged as its first 10 characters.
                        if (detail != null && detail.Length > 2)
                        {
                            bool zapsanOvereniOperaci;
                            string popisStavu;

                            LogZakonny.VytvoritNovyLogZakonny(out zapsanOvereniOperaci, out popisStavu, token, prihlasovaciToken, detail.ToString(0, detail.Length - 2));

                            if (!zapsanOvereniOperaci)
                            {
                                // A failed log write discards every found person and reports
                                // ChybaLogovani with the logger's message, so results that reached
                                // this step are returned only if the write succeeded.
                                seznamOsob.SeznamOsob.Clear();
                                seznamOsob.Status.Stav = enStav.ChybaLogovani;
                                seznamOsob.Status.PopisStavu = popisStavu;
                            }
                        }
                    }
                }
            }

            return seznamOsob;
        }


        /// <summary>
        /// This variant also accepts RodnePrijmeni and certificate criteria. It authorizes before
        /// validating so that filter fields the token does not grant are removed before the
        /// combination rules are applied.
        /// </summary>
        internal static RobNETOsobaSeznam RobCtiPodleUdaju2(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup
            , RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr, PrihlasovaciToken prihlasovaciToken)
        {
            RobNETOsobaSeznam seznamOsob = new RobNETOsobaSeznam();

            bool jsouAdresySverejneZBaliku = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

            AutorizacniToken token;
            // The attribute checks below read token.VycetAtributu, so authorization comes first
            // here. Its Status stands unless a validation rule overwrites it.
            seznamOsob.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, jePozadovanOnlinePristup, out token, prihlasovaciToken);

            string parametry = string.Empty;

            if (robNETOsobaFiltr != null)
            {
                // Each supplied field that token.VycetAtributu does not grant is set to null on
                // the filter object and its label is appended to parametry. Example: unpermitted
                // DatumNarozeni and Doklad give parametry "Datum narození, Doklad, ".
                if (!string.IsNullOrEmpty(robNETOsobaFiltr.RodnePrijmeni) && !token.VycetAtributu.HasFlag(enOpravneniROB.RodnePrijmeni)) { parametry = "Rodné příjmení, "; robNETOsobaFiltr.RodnePrijmeni = null; }
                if (robNETOsobaFiltr.DatumNarozeni != null && !token.VycetAtributu.HasFlag(enOpravneniROB.DatumNarozeni)) { parametry += "Datum narození, "; robNETOsobaFiltr.DatumNarozeni = null; }
                if (robNETOsobaFiltr.DatumUmrti != null && !token.VycetAtributu.HasFlag(enOpravneniROB.DatumUmrti)) { parametry += "Datum úmrtí, "; robNETOsobaFiltr.DatumUmrti = null; }
                if (!string.IsNullOrEmpty(robNETOsobaFiltr.CisloDokladu) && !token.VycetAtributu.HasFlag(enOpravneniROB.Doklad)) { parametry += "Doklad, "; robNETOsobaFiltr.CisloDokladu = null; }            
                if (robNETOsobaFiltr.CertifikatCislo != null && robNETOsobaFiltr.CertifikatCislo > 0 && !token.VycetAtributu.HasFlag(enOpravneniROB.Certifikat)) { parametry += "Certifikát, "; robNETOsobaFiltr.CertifikatCislo = null;  }
            }


            if (robNETOsobaFiltr != null)
            {
                // Validation runs on the stripped filter, so a criterion removed above no longer
                // counts. Idds, or CisloDokladu with DruhDokladu, still passes directly.
                if (string.IsNullOrWhiteSpace(robNETOsobaFiltr.Idds) && (string.IsNullOrWhiteSpace(robNETOsobaFiltr.CisloDokladu) || string.IsNullOrWhiteSpace(robNETOsobaFiltr.DruhDokladu.ToString())))
                {
                    // The filter is rejected if any of these holds: no Prijmeni and no
                    // RodnePrijmeni; no Jmeno and no address filter; or no date, no address filter
                    // and no positive CertifikatCislo.
                    if ((string.IsNullOrWhiteSpace(robNETOsobaFiltr.Prijmeni) && string.IsNullOrWhiteSpace(robNETOsobaFiltr.RodnePrijmeni)) ||
                        (string.IsNullOrWhiteSpace(robNETOsobaFiltr.Jmeno) && ruianNetAdresaFiltr == null) ||
                        (robNETOsobaFiltr.DatumNarozeni == null && robNETOsobaFiltr.DatumUmrti == null && ruianNetAdresaFiltr == null && (robNETOsobaFiltr.CertifikatCislo == null || robNETOsobaFiltr.CertifikatCislo <= 0)))
                    {
                        bool povolen = false;

                        // A positive CertifikatCislo rescues a filter that lacks Prijmeni or
                        // Jmeno. Example: Prijmeni only plus CertifikatCislo 7 passes; Jmeno and
                        // Prijmeni with no date, address or certificate fail.
                        if ((string.IsNullOrWhiteSpace(robNETOsobaFiltr.Prijmeni) || string.IsNullOrWhiteSpace(robNETOsobaFiltr.Jmeno)) && robNETOsobaFiltr.CertifikatCislo != null && robNETOsobaFiltr.CertifikatCislo > 0) { povolen = true; }

                        if (!povolen)
                        {
                            seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                            seznamOsob.Status.PopisStavu = "Nepovolená kombinace filtračních údajů osoby.";

                            // Substring(0, Length - 2) removes the trailing ", " so the message
                            // ends with the last label, for example "Datum narození, Doklad".
                            if (!string.IsNullOrEmpty(parametry)) { seznamOsob.Status.PopisStavu += " Nelze ověřovat podle údajů, na které není pro danou agendu oprávnění: " + parametry.Substring(0, parametry.Length - 2); }
                        }
                    }
                }
            }
            else
            {
                seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                seznamOsob.Status.PopisStavu = "Filtr osoby nesmí být null.";
            }

            if (seznamOsob.Status.Stav == enStav.OK)
            {
                if (seznamOsob.Status.Stav == enStav.OK)
                {
                    List<int> adresy = new List<int>();

                    // A non-null ruianNetAdresaFiltr already satisfied the Jmeno and date rules
                    // above, even when it does not lead to the lookup here; in that case adresy
                    // stays empty.
                    if (ruianNetAdresaFiltr != null && !string.IsNullOrEmpty(ruianNetAdresaFiltr.Obec))
                    {
                        // The address lookup runs only when Obec is set, CisloDomovni or
                        // CisloOrientacni is set, and at least one of PSC, CastObce or Ulice is
                        // also set.
                        if ((ruianNetAdresaFiltr.CisloDomovni != null || ruianNetAdresaFiltr.CisloOrientacni != null) && (ruianNetAdresaFiltr.PSC != null || !string.IsNullOrEmpty(ruianNetAdresaFiltr.CastObce) || !string.IsNullOrEmpty(ruianNetAdresaFiltr.Ulice)))
                        {
                            RuianNetAdresaSeznam seznam = RuianVyhledejPrvekAdresniMisto(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, prihlasovaciToken);

                            seznamOsob.Status = seznam.Status;

                            if (seznam.SeznamAdres.Count == 0)
                            {
                                seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                                seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná adresa trvalého pobytu a nelze tak najít žádnou osobu.";
                            }
                            else { adresy = seznam.SeznamIdAdresniMista; }
                        }
                    }

                    if (seznamOsob.Status.Stav == enStav.OK)
                    {
                        StringBuilder detail = null;

                        if (jePozadovanOnlinePristup)
                        {
                            int? adresniMisto;

                            // As in RobCtiPodleUdaju, an empty adresy gives 0 here and only the
                            // first ID is sent.
                            try { adresniMisto = adresy.FirstOrDefault(); }
                            catch (Exception) { adresniMisto = null; }

                            // Compared with the first variant, this request also carries
                            // RodnePrijmeni, CertifikatCislo and CertifikatVydavatel; fields
                            // nulled above are sent as null.
                            RobCtiPodleUdaju2ResponseType odpoved = ISZR.ZpracovaniRobCtiPodleUdaju2.PosliZadost(prihlasovaciToken, token, robNETOsobaFiltr.Jmeno, robNETOsobaFiltr.Prijmeni, robNETOsobaFiltr.RodnePrijmeni, robNETOsobaFiltr.Idds
                            , robNETOsobaFiltr.DatumNarozeni, robNETOsobaFiltr.DatumUmrti, adresniMisto, robNETOsobaFiltr.CisloDokladu, Convert.ToString(robNETOsobaFiltr.DruhDokladu), robNETOsobaFiltr.CertifikatCislo, robNETOsobaFiltr.CertifikatVydavatel);

                            // The success rule is the same as in RobCtiPodleUdaju, checked against
                            // the RobCtiPodleUdaju2 result types.
                            if (odpoved.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RobCtiPodleUdaju2.VysledekKodType.AISOVS_ISZRP_OK && odpoved.RobOdpoved != null && odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba != null
                                && odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekRobKodType == Syvafen.KZR.ISZR.RobCtiPodleUdaju2.VysledekKodType.AISOVS_ISZRP_OK)
                            {

                                foreach (Syvafen.KZR.ISZR.RobCtiPodleUdaju2.RobCtiPodleUdajuDataResponseTypeOsoba osoba in odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba)
                                {

                                    bool pridat = true;
                                    // The same AdresaPobytu post-filter as in RobCtiPodleUdaju
                                    // applies only when more than one address ID was resolved.
                                    if (adresy.Count > 1)
                                    {
                                        pridat = false;
                                        foreach (int id in adresy)
                                        {
                                            if (osoba.AdresaPobytu.Value == id)
                                            {
                                                pridat = true;
                                                break;
                                            }
                                        }
                                    }

                                    if (pridat)
                                    {
                                        RobNetOsoba robNetOsoba = new RobNetOsoba();
                                        // As above, only the builder from the first added person
                                        // is kept for the log entry.
                                        if (detail == null) { detail = naplneniAtributuRobNetOsobaPodleUdaju2(odpoved, robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                        else { naplneniAtributuRobNetOsobaPodleUdaju2(odpoved, robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                        seznamOsob.SeznamOsob.Add(robNetOsoba);
                                    }
                                }
                            }
                            else
                            {
                                seznamOsob.Status.Stav = enStav.ChybaData;
                                seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                                StringBuilder detalstavuStatusu = new StringBuilder();
                                // The error text is built the same way as in RobCtiPodleUdaju:
                                // response info first, then the ROB details.
                                ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(odpoved.OdpovedInfo, ref detalstavuStatusu);

                                if (odpoved.RobOdpoved != null && odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekRobKodType != Syvafen.KZR.ISZR.RobCtiPodleUdaju2.VysledekKodType.AISOVS_ISZRP_OK)
                                {
                                    foreach (var rob in odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekDetail)
                                    {
                                        detalstavuStatusu.Append(string.Format("    {0} - {1}\r\n\r\n", rob.VysledekSubKod, rob.VysledekPopis));
                                    }
                                }

                                if (detalstavuStatusu.Length > 0) { seznamOsob.Status.PopisStavu = detalstavuStatusu.ToString(); }
                            }
                        }
                        else
                        {
                            // The stripped filter is passed, so fields the token does not grant do
                            // not restrict the local search either.
                            List<RobOsoba> osoby = KZR.Business.Common.VytvorSeznamOsobRob(robNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, adresy);

                            if (osoby.Count > 0)
                            {
                                foreach (RobOsoba osoba in osoby)
                                {
                                    RobNetOsoba robNetOsoba = new RobNetOsoba();
                                    if (detail == null) { detail = naplneniAtributuRobNetOsoba(robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                    else { naplneniAtributuRobNetOsoba(robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                    seznamOsob.SeznamOsob.Add(robNetOsoba);
                                }
                            }
                            else
                            {
                                seznamOsob.Status.Stav = enStav.ChybaData;
                                seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                            }
                        }

                        // The log step is identical to the first variant: the last two characters
                        // are dropped, and a failed write clears the results.
                        if (detail != null && detail.Length > 2)
                        {
                            bool zapsanOvereniOperaci;
                            string popisStavu;

                            LogZakonny.VytvoritNovyLogZakonny(out zapsanOvereniOperaci, out popisStavu, token, prihlasovaciToken, detail.ToString(0, detail.Length - 2));

                            if (!zapsanOvereniOperaci)
                            {
                                seznamOsob.SeznamOsob.Clear();
                                seznamOsob.Status.Stav = enStav.ChybaLogovani;
                                seznamOsob.Status.PopisStavu = popisStavu;
                            }
                        }
                    }
                }
            }

            return seznamOsob;
        }


        /// <summary>
        /// This variant is for a caller that already has an address-place code. It uses
        /// adresniMistoKod directly instead of resolving an address filter, and does not
        /// post-filter results by address.
        /// </summary>
        internal static RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod
            , RobNETOsobaFiltr robNETOsobaFiltr, PrihlasovaciToken prihlasovaciToken)
        {
            bool jsouAdresySverejneZBaliku = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

            RobNETOsobaSeznam seznamOsob = new RobNETOsobaSeznam();

            if (robNETOsobaFiltr != null)
            {
                // The filter needs Idds, or CisloDokladu with DruhDokladu, or both Prijmeni and
                // Jmeno; unlike RobCtiPodleUdaju, no date is required.
                if ((string.IsNullOrWhiteSpace(robNETOsobaFiltr.Idds) && (string.IsNullOrWhiteSpace(robNETOsobaFiltr.CisloDokladu) || string.IsNullOrWhiteSpace(robNETOsobaFiltr.DruhDokladu.ToString()))) && (string.IsNullOrWhiteSpace(robNETOsobaFiltr.Prijmeni) || string.IsNullOrWhiteSpace(robNETOsobaFiltr.Jmeno)))
                {
                    seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                    seznamOsob.Status.PopisStavu = " Nepovolená kombinace filtračních údajů osoby.";
                }
            }
            else
            {
                seznamOsob.Status.Stav = enStav.ChybaVstupnichParametru;
                seznamOsob.Status.PopisStavu = "Filtr osoby nesmí být null.";
            }

            if (seznamOsob.Status.Stav == enStav.OK)
            {

                AutorizacniToken token;
                // Authorization runs only after validation succeeded, and its token feeds the ISZR
                // call, the fill helpers and the log.
                seznamOsob.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, jePozadovanOnlinePristup, out token, prihlasovaciToken);

                if (seznamOsob.Status.Stav == enStav.OK)
                {
                    StringBuilder detail = null;

                    if (jePozadovanOnlinePristup)
                    {
                        // adresniMistoKod is sent as the address criterion exactly as the caller
                        // passed it.
                        RobCtiPodleUdajuResponseType odpoved = ISZR.ZpracovaniRobCtiPodleUdaju.PosliZadost(prihlasovaciToken, token, robNETOsobaFiltr.Jmeno, robNETOsobaFiltr.Prijmeni, robNETOsobaFiltr.Idds
                            , robNETOsobaFiltr.DatumNarozeni, robNETOsobaFiltr.DatumUmrti, adresniMistoKod, robNETOsobaFiltr.CisloDokladu, Convert.ToString(robNETOsobaFiltr.DruhDokladu));

                        if (odpoved.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RobCtiPodleUdaju.VysledekKodType.AISOVS_ISZRP_OK && odpoved.RobOdpoved != null && odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba != null
                           && odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekRobKodType == Syvafen.KZR.ISZR.RobCtiPodleUdaju.VysledekKodType.AISOVS_ISZRP_OK)
                        {
                            // Every returned person is added, because this method has no
                            // AdresaPobytu check.
                            foreach (Syvafen.KZR.ISZR.RobCtiPodleUdaju.RobCtiPodleUdajuDataResponseTypeOsoba osoba in odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba)
                            {
                                RobNetOsoba robNetOsoba = new RobNetOsoba();
                                if (detail == null) { detail = naplneniAtributuRobNetOsobaPodleUdaju(odpoved, robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                else { naplneniAtributuRobNetOsobaPodleUdaju(odpoved, robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                seznamOsob.SeznamOsob.Add(robNetOsoba);
                            }
                        }
                        else
                        {
                            seznamOsob.Status.Stav = enStav.ChybaData;
                            seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                            StringBuilder detalstavuStatusu = new StringBuilder();
                            ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(odpoved.OdpovedInfo, ref detalstavuStatusu);

                            if (odpoved.RobOdpoved != null && odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekRobKodType != Syvafen.KZR.ISZR.RobCtiPodleUdaju.VysledekKodType.AISOVS_ISZRP_OK)
                            {
                                foreach (var rob in odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekDetail)
                                {
                                    detalstavuStatusu.Append(string.Format("    {0} - {1}\r\n\r\n", rob.VysledekSubKod, rob.VysledekPopis));
                                }
                            }
                            if (detalstavuStatusu.Length > 0) { seznamOsob.Status.PopisStavu = detalstavuStatusu.ToString(); }
                        }
                    }
                    else
                    {
                        // The single code is wrapped in a list because VytvorSeznamOsobRob takes a
                        // list of address IDs.
                        List<int> kody = new List<int>();
                        kody.Add(adresniMistoKod);

                        // An empty local result sets no status here; the missing detail below
                        // reports it.
                        List<RobOsoba> osoby = KZR.Business.Common.VytvorSeznamOsobRob(robNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, kody);

                        if (osoby.Count > 0)
                        {
                            foreach (RobOsoba osoba in osoby)
                            {
                                RobNetOsoba robNetOsoba = new RobNetOsoba();
                                if (detail == null) { detail = naplneniAtributuRobNetOsoba(robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                else { naplneniAtributuRobNetOsoba(robNetOsoba, osoba, token, jePozadovanOnlinePristup, prihlasovaciToken, jsouAdresySverejneZBaliku); }
                                seznamOsob.SeznamOsob.Add(robNetOsoba);
                            }
                        }
                    }

                    // The else branch of this check is the only "no person found" path for the
                    // local search.
                    if (detail != null && detail.Length > 2)
                    {
                        bool zapsanOvereniOperaci;
                        string popisStavu;

                        LogZakonny.VytvoritNovyLogZakonny(out zapsanOvereniOperaci, out popisStavu, token, prihlasovaciToken, detail.ToString(0, detail.Length - 2));

                        if (!zapsanOvereniOperaci)
                        {
                            seznamOsob.SeznamOsob.Clear();
                            seznamOsob.Status.Stav = enStav.ChybaLogovani;
                            seznamOsob.Status.PopisStavu = popisStavu;
                        }
                    }
                    else
                    {
                        // This branch is reached whenever detail is null or at most two characters
                        // long, including after the online error branch; the detailed PopisStavu
                        // built there is then replaced by this generic message.
                        seznamOsob.Status.Stav = enStav.ChybaData;
                        seznamOsob.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                    }

                }
            }

            return seznamOsob;
        }
    }
}
