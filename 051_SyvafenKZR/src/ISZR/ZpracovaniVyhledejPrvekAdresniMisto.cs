/*
 * Searches RÚIAN address points by municipality name and optional address parts, and returns the
 * service's answer with all available details. Poslizadost validates the tokens and parameters,
 * then fills a search condition in which only supplied values appear. It asks for every
 * information block at each nested level, copies the header from Spol.VytvorZadostInfoWS into the
 * proxy's header type, and calls the service. Failures are logged and rethrown wrapped with code
 * E34a. On success the request and response are logged and the response's OdpovedInfo is added to
 * the operational log directly.
 */
using System;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto;
using Common = Syvafen.IDM.ISZR.Common;


namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniVyhledejPrvekAdresniMisto
    {
        /// <summary>
        /// Zjištění adresních míst.
        /// </summary>
        public static RuianVyhledejPrvekAdresniMistoResponseType Poslizadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, string obec, string castObce, string ulice, int? cisloDomovni, EnTypCislaDomovniho? typCisloDomovni, short? cisloOrientacni, string cisloOrientacniPismeno, string MOMCNazev, int? PSC, int? KodStavebniObjekt)
        {
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            // zkontroluj, že autorizační token je přiřazen k přihlašovacímu tokenu
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // The municipality name is the only required search value; an obec that is null, empty
            // or only whitespace is rejected.
            if (String.IsNullOrWhiteSpace(obec)) { throw new ArgumentNullException("obec"); }
            // The enum is checked by its integer value, so a cast value outside 1 to 3, such as
            // (EnTypCislaDomovniho)4, is caught here; this same integer is later sent as
            // TypStavebnihoObjektuKod.
            if (typCisloDomovni.HasValue && ((int)typCisloDomovni.Value < 1 || (int)typCisloDomovni.Value > 3)) throw new ArgumentOutOfRangeException("typCisloDomovni", "Hodnota typCisloDomovni musí být v intervalu <1,3>");
            // These comparisons use nullable values, and a lifted comparison with null is false,
            // so null passes: cisloDomovni 10000 throws, while 9999 or null pass, and PSC 100000
            // throws.
            if (cisloDomovni > 9999) throw new ArgumentOutOfRangeException("cisloDomovni", "Hodnota cisloDomovni může být max. 9999");
            if (cisloOrientacni > 999) throw new ArgumentOutOfRangeException("cisloOrientacni", "Hodnota cisloOrientacni může být max. 999");
            if (PSC > 99999) throw new ArgumentOutOfRangeException("PSC", "Hodnota PSC může být max. 99999");

            IszrRuianVyhledejPrvekAdresniMistoService vyhledejService = new IszrRuianVyhledejPrvekAdresniMistoService();
            RuianVyhledejPrvekAdresniMistoResponseType response = null;

            var request = new RuianVyhledejPrvekAdresniMistoType();
            request.Zadost = new RuianVyhledejPrvekAdresniMistoTypeZadost();
            request.Zadost.RuianVyhledejPrvekAdresniMistoData = new VyhledejAdresniMistoDotazType();

            // StavebniObjekt, CastObce and Obec are always created, because the municipality name,
            // which is always set, sits at the end of that chain.
            request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka = new AdresniMistoPodminkaType();
            request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt = new StavebniObjektType();
            request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.CastObce = new CastObceType();
            request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.CastObce.Obec = new ObecType();

            // Blank optional strings are skipped, so the condition never carries empty names.
            if (!String.IsNullOrWhiteSpace(castObce))
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.CastObce.Nazev = castObce;
            }
            request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.CastObce.Obec.Nazev = obec;

            // Each value-type field has a matching Specified flag that the serializer checks, so
            // the value and its flag must be set together or the value is not sent.
            if (typCisloDomovni.HasValue)
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.TypStavebnihoObjektuKod = (int)typCisloDomovni.Value;
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.TypStavebnihoObjektuKodSpecified = true;
            }

            if (cisloDomovni.HasValue)
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.CisloDomovni = cisloDomovni.Value;
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.CisloDomovniSpecified = true;
            }

            if (cisloOrientacni.HasValue)
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.CisloOrientacni = cisloOrientacni.Value;
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.CisloOrientacniSpecified = true;
            }
            if (!String.IsNullOrWhiteSpace(cisloOrientacniPismeno))
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.CisloOrientacniPismeno = cisloOrientacniPismeno;
            }

            // Ulice and Momc objects are created only when a name is given, so no empty Ulice or
            // Momc element is sent.
            if (!String.IsNullOrWhiteSpace(ulice))
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.Ulice = new UliceType();
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.Ulice.Nazev = ulice;
            }

            if (PSC.HasValue)
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.Psc = PSC.Value;
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.PscSpecified = true;
            }

            if (KodStavebniObjekt.HasValue)
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.Kod = KodStavebniObjekt.Value;
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.KodSpecified = true;
            }
            //Nazev MOMC - MOMC.nazev
            if (!String.IsNullOrWhiteSpace(MOMCNazev))
            {
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.Momc = new MomcType();
                request.Zadost.RuianVyhledejPrvekAdresniMistoData.Podminka.StavebniObjekt.Momc.Nazev = MOMCNazev;
            }


            // Asks for all information on the address point and on every nested block listed, down
            // to Okres under Obec; each VsechnyInformace has its Specified flag set so that it is
            // serialized.
            request.Zadost.RuianVyhledejPrvekAdresniMistoData.PozadovaneUdaje = new AdresniMistoPolozkyBaseType()
            {
                VsechnyInformace = true,
                VsechnyInformaceSpecified = true,
                StavebniObjekt = new StavebniObjektPolozkyBaseType()
                {
                     VsechnyInformace = true,
                     VsechnyInformaceSpecified = true,
                     CastObce = new CastObcePolozkyBaseType()
                     {
                        VsechnyInformace = true,
                        VsechnyInformaceSpecified = true,
                        Obec = new ObecPolozkyBaseType()
                        {
                            VsechnyInformace = true,
                            VsechnyInformaceSpecified = true,
                            Okres = new OkresPolozkyBaseType()
                            {
                                VsechnyInformace = true,
                                VsechnyInformaceSpecified = true,
                            }
                        }
                    },
                     Momc = new MomcPolozkyBaseType()
                     {
                        VsechnyInformace = true,
                        VsechnyInformaceSpecified = true,
                    }
                },
                Ulice = new UlicePolozkyBaseType()
                {
                     VsechnyInformace = true,
                    VsechnyInformaceSpecified = true,
                }
            };

            // E34a identifies this operation both in the header request and in the EGONException
            // thrown on failure.
            var zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E34a", false, vyhledejService);

            // The proxy's header type differs from the IDM one, so every field is copied by hand;
            // a header field missing from this list is not sent.
            request.ZadostInfo = new RuianVyhledejPrvekAdresniMisto.ZadostInfoIszrType()
            {
                Agenda = zadostInfo.Agenda,
                AgendaZadostId = zadostInfo.AgendaZadostId,
                AgendovaRole = zadostInfo.AgendovaRole,
                AisSpecified = zadostInfo.AisSpecified,
                Ais = zadostInfo.Ais,
                CasZadosti = zadostInfo.CasZadosti,
                DuvodUcel = zadostInfo.DuvodUcel,
                IszrZadostId = zadostInfo.IszrZadostId,
                Ovm = zadostInfo.Ovm,
                PredchoziZadostId = zadostInfo.PredchoziZadostId,
                PrioritaAis = zadostInfo.PrioritaAis,
                PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified,
                Subjekt = zadostInfo.Subjekt,
                Uzivatel = zadostInfo.Uzivatel,
            };

            try
            {
                response = vyhledejService.IszrRuianVyhledejPrvekAdresniMisto(request);
            }
            catch (Exception ex)
            {
                // No response exists in this path, so the request is logged with the service
                // object, and the error is attached to the log entry addressed by AgendaZadostId
                // parsed as a Guid.
                Common.UlozLog(request, vyhledejService);
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new EGONException("E34a", ex, vyhledejService);
            }
            Common.UlozLog(request, response);
            // There is no ZpracujOdpoved in this class; OdpovedInfo is added to the operational
            // log here, after the request and response have been logged.
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
            return response;
        }
    }
}
