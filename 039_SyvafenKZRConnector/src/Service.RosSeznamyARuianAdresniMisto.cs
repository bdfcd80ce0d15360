using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RosCtiPodleUdaju2;
using Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2;
using Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using Syvafen.IDM.ISZR;
using System;
using System.Collections.Generic;
using System.Text;

namespace Syvafen.KZR.Connector {
    
    partial class Service {

        /// <summary>
        /// Provádí vyhledání osob v registru RoS s danou obchodní firmou či názvem a IČO dle stanoveného filtru. Vrací seznam splňujících osob.
        /// </summary>
        /// <param name="agenda">Povinný parametr. Kód agendy žádající informace.</param>
        /// <param name="cinnost">Povinný parametr. Kód činnosti v rámci agendy žádající informace.</param>
        /// <param name="duvodUcel">Povinný parametr. Důvod nebo účel, pro které jsou žádány informace o konkrétní osobě
        /// Pokud se nevyplňuje odkaz na jiný datový sklad, pak hodnota nesmí být prázdná. Pro vyplnění odkazu slouží datový prvek číslo nebo referenční označení záznamu v jiném datovém skladu.</param>
        /// <param name="kodAplikace">Povinný parametr pokud jePozadovanOnlinePristup = true. Kód aplikace z evidence UAIS.</param>
        /// <param name="jePozadovanOnlinePristup">Slouží k volbě zdroje dat. False značí LU.</param>
        /// <param name="adresniMistoKod">Kód adresního místa, podle kterého se osoby vyhledávají.</param>
        /// <param name="rosNETOsobaFiltr">Povinný - alespoň části pole obchodní firma či název nebo IČO</param>
        /// <param name="prihlasovaciToken">Povinný parametr. Pokud se používá přístup k datů bez přihlášení uživatele do frameworku, tak je hodnota skládanou třídou s jejími parametry, které slouží pro autentizaci uživatele</param>
        /// <returns>net přestavba RosNetOsobaSeznam</returns>
        internal static RosNetOsobaSeznam RosCtiPodleUdajuPOsAdresou(
           string agenda
            , string cinnost
            , string duvodUcel
            , string kodAplikace
            , bool jePozadovanOnlinePristup
            , int adresniMistoKod
            , RosNETOsobaFiltr rosNETOsobaFiltr
            , PrihlasovaciToken prihlasovaciToken
        )
        {
            RosNetOsobaSeznam vrat = new RosNetOsobaSeznam();

            #region Filtr
            // At least one of ObchodniNazev (not blank) or Ico must be given. A null filter is
            // rejected with its own message.
            if (rosNETOsobaFiltr != null)
            {
                if (string.IsNullOrWhiteSpace(rosNETOsobaFiltr.ObchodniNazev) && !rosNETOsobaFiltr.Ico.HasValue)
                {
                    vrat.Status.Stav = enStav.ChybaData;
                    vrat.Status.PopisStavu = "Není naplněna ani jedna povinná filtrační položka ObchodniNazev, Ico";
                }
            }
            else
            {
                vrat.Status.Stav = enStav.ChybaData;
                vrat.Status.PopisStavu = "Filtr osoby nesmí být null";
            }
            #endregion

            // Authorisation and the data read run only when the filter is valid. Otherwise the
            // filter error is returned without any registry or log access.
            if (vrat.Status.Stav == enStav.OK)
            {
                AutorizacniToken autorizacniToken = null;
                // The returned status replaces the one created in the constructor. From here on,
                // only this authorisation result decides whether data is read.
                vrat.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, Syvafen.IDM.Business.enRegistr.ROS, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
                if (vrat.Status.Stav == enStav.OK)
                {
                    StringBuilder uzivatelInfoLzXrOsoby = null;
                    if (jePozadovanOnlinePristup)
                    {
                        RosCtiPodleUdaju2ResponseType httpResponse = ZpracovaniRosCtiPodleUdaju2.PosliZadost(prihlasovaciToken, autorizacniToken, rosNETOsobaFiltr.Ico, rosNETOsobaFiltr.ObchodniNazev, adresniMistoKod);
                        //kontrola, jestli je všechno OK a máme nějaká data 
                        if (httpResponse.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.VysledekKodType.BEZ_CHYB && httpResponse.RosOdpoved != null && httpResponse.RosOdpoved.RosCtiPodleUdaju2DataResponse.Items != null && httpResponse.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod == Syvafen.KZR.ISZR.RosCtiPodleUdaju2.VysledekKodType.BEZ_CHYB)
                        {
                            #region Naplnění RosNetOsoby
                            foreach (OsobaHrStavResponseAbstractType item in httpResponse.RosOdpoved.RosCtiPodleUdaju2DataResponse.Items)
                            {
                                RosNetOsoba rNetOsoba = new RosNetOsoba();

                                //pokud máme získat log seznam, vyplníme naplníme jen na prvním výskytu
                                //táže se nemusíme ptát u těch ostatních, protože u prvního výskytu byl dotaz vyhodnocen
                                if (uzivatelInfoLzXrOsoby == null)
                                {
                                    // The check is an exact type match, not an "is" test. An item
                                    // of any other runtime type, including a derived one, fills
                                    // nothing and is still added to the list as an empty
                                    // RosNetOsoba.
                                    if (item.GetType() == typeof(FyzickaOsobaStavResponse2Type))
                                    {
                                        // The last argument is true for the natural-person branch
                                        // and false for the legal-person branch. It must stay
                                        // paired with the cast type.
                                        uzivatelInfoLzXrOsoby = naplneniAtributuRosNetOsobaPodleUdaju(rNetOsoba, (FyzickaOsobaStavResponse2Type)item, httpResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, true);
                                    }

                                    // This is a separate "if", not an "else if". The two exact
                                    // type matches cannot both be true for the same item.
                                    if (item.GetType() == typeof(PravnickaOsobaStavResponse2Type))
                                    {
                                        uzivatelInfoLzXrOsoby = naplneniAtributuRosNetOsobaPodleUdaju(rNetOsoba, (PravnickaOsobaStavResponse2Type)item, httpResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                    }
                                }
                                else
                                {
                                    if (item.GetType() == typeof(FyzickaOsobaStavResponse2Type))
                                    {
                                        naplneniAtributuRosNetOsobaPodleUdaju(rNetOsoba, (FyzickaOsobaStavResponse2Type)item, httpResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, true);
                                    }

                                    if (item.GetType() == typeof(PravnickaOsobaStavResponse2Type))
                                    {
                                        naplneniAtributuRosNetOsobaPodleUdaju(rNetOsoba, (PravnickaOsobaStavResponse2Type)item, httpResponse, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                    }
                                }

                                vrat.SeznamOsob.Add(rNetOsoba);
                            }
                            #endregion
                        }
                        else
                        {
                            vrat.Status.Stav = enStav.ChybaData;
                            vrat.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                            //načtení a okomentování výsledků z generických chyb z Agendového systému                            
                            StringBuilder vysledekPopis = new StringBuilder();

                            //pokusíme se načíst odpověd popisující chyby v kodu vysledkuDetail         
                            Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] vysledekDetail = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[]{ 
                                                            new Syvafen.IDM.ISZR.StatusTypeVysledekDetail(){ 
                                                                // The whole VysledekDetail of the gateway status is
                                                                // turned into one text with ToString and wrapped as
                                                                // a single detail with subcode Item16. This lets the
                                                                // shared IDM status formatter describe it. If the
                                                                // detail is null, the description is empty.
                                                                Prijemce = null
                                                                , Puvodce = null 
                                                                , VysledekSubKod = Syvafen.IDM.ISZR.VysledekSubKodType.Item16
                                                                , VysledekPopis = httpResponse.OdpovedInfo.Status.VysledekDetail != null ? httpResponse.OdpovedInfo.Status.VysledekDetail.ToString() : ""}                                                                                                                
                                                            };

                            //naplněnní objekty OdpovedInfo.Status obsahujícího detail chyby
                            Syvafen.IDM.ISZR.StatusType vysledkyWS = new Syvafen.IDM.ISZR.StatusType
                            {
                                VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)httpResponse.OdpovedInfo.Status.VysledekKod
                                ,
                                VysledekDetail = vysledekDetail
                            };

                            Syvafen.IDM.ISZR.OdpovedInfoType OdpovedInfoWS = new Syvafen.IDM.ISZR.OdpovedInfoType
                            {
                                AgendaZadostId = httpResponse.OdpovedInfo.AgendaZadostId
                                ,
                                CasOdpovedi = httpResponse.OdpovedInfo.CasOdpovedi
                                ,
                                IszrZadostId = httpResponse.OdpovedInfo.IszrZadostId
                                ,
                                RegOdpovedId = httpResponse.OdpovedInfo.RegOdpovedId
                                ,
                                Status = vysledkyWS
                            };

                            //naplnění StringBuilderu popisem chyby
                            Syvafen.IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(OdpovedInfoWS, ref vysledekPopis);

                            //načtení výsledků s detailnim popisem chyb z ROS
                            if (httpResponse.RosOdpoved != null && httpResponse.RosOdpoved.RosCtiPodleUdaju2DataResponse != null && httpResponse.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod != Syvafen.KZR.ISZR.RosCtiPodleUdaju2.VysledekKodType.BEZ_CHYB)
                            {
                                Syvafen.KZR.ISZR.RosCtiPodleUdaju2.VysledekDetailType[] vysledkyDetailWS = httpResponse.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekDetail;
                                foreach (Syvafen.KZR.ISZR.RosCtiPodleUdaju2.VysledekDetailType vysledkyDetailWSItem in vysledkyDetailWS)
                                {
                                    vysledekPopis.Append(
                                        string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine,
                                        vysledkyDetailWSItem.VysledekSubKod,
                                        vysledkyDetailWSItem.VysledekPopis)
                                        );
                                }
                            }

                            //dotažení výsledků do Statusu Popis stavu
                            if (vysledekPopis.Length > 0)
                            {
                                vrat.Status.PopisStavu = vysledekPopis.ToString();
                            }
                        }
                    }
                    else
                    {
                        //vytváření seznamu kodů adresních míst
                        List<int> seznamKodu = new List<int>();
                        // The local search takes a list of address point codes. Here it always
                        // holds exactly the one requested code.
                        seznamKodu.Add(adresniMistoKod);

                        //zpracování seznamu osob
                        List<RosOsoba> seznamOsob = KZR.Business.Common.VytvorSeznamOsobRos(rosNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, seznamKodu);
                        if (seznamOsob.Count > 0)
                        {
                            foreach (RosOsoba rosNETOsobaItem in seznamOsob)
                            {
                                RosNetOsoba rNetOsoba = new RosNetOsoba();

                                //pokud máme získat log seznam, vyplníme naplníme jen na prvním výskytu
                                if (uzivatelInfoLzXrOsoby == null)
                                {
                                    uzivatelInfoLzXrOsoby = naplneniAtributuRosNetOsoba(rNetOsoba, rosNETOsobaItem, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }
                                else
                                {
                                    naplneniAtributuRosNetOsoba(rNetOsoba, rosNETOsobaItem, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                }

                                vrat.SeznamOsob.Add(rNetOsoba);
                            }
                        }
                        else
                        {
                            vrat.Status.Stav = enStav.ChybaData;
                            vrat.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                        }
                    }

                    // The statutory log is written only when the collected text is longer than two
                    // characters. The last two characters are cut off before the text is passed
                    // on, so at least one character of real content remains. For example, a
                    // 12-character text is logged as its first 10 characters.
                    if (uzivatelInfoLzXrOsoby != null && uzivatelInfoLzXrOsoby.Length > 2)
                    {
                        bool ok;
                        string zprava;
                        Syvafen.IDM.Business.LogZakonny.VytvoritNovyLogZakonny(out ok, out zprava, autorizacniToken, prihlasovaciToken, uzivatelInfoLzXrOsoby.ToString(0, uzivatelInfoLzXrOsoby.Length - 2));
                        if (!ok)
                        {
                            // If the access log cannot be written, no person data may leave the
                            // method. The list is emptied and the logging error replaces the
                            // status, even though the lookup itself succeeded.
                            vrat.SeznamOsob.Clear();
                            vrat.Status.Stav = enStav.ChybaLogovani;
                            vrat.Status.PopisStavu = zprava;
                        }
                    }
                }
            }

            return vrat;
        }

        /// <summary>
        /// Poskytuje informace o osobách z registru osob, u kterých byla v zadaném období zaznamenána změna údajů
        /// </summary>
        /// <param name="agenda">Povinný parametr. Kód agendy žádající informace.</param>
        /// <param name="cinnost">Povinný parametr. Kód činnosti v rámci agendy žádající informace.</param>
        /// <param name="duvodUcel">Povinný parametr. Důvod nebo účel, pro které jsou žádány informace o konkrétní osobě
        /// Pokud se nevyplňuje odkaz na jiný datový sklad, pak hodnota nesmí být prázdná. Pro vyplnění odkazu slouží datový prvek číslo nebo referenční označení záznamu v jiném datovém skladu.</param>
        /// <param name="kodAplikace">Povinný parametr pokud jePozadovanOnlinePristup = true. Kód aplikace z evidence UAIS.</param>
        /// <param name="datumNotifikaceOd">Datum od kdy chceme získat informace</param>
        /// <param name="datumNotifikaceDo">Nepovinný datum do kdy chceme získat informace</param>
        /// <param name="prihlasovaciToken">Povinný parametr. Pokud se používá přístup k datů bez přihlášení uživatele do frameworku, tak je hodnota skládanou třídou s jejími parametry, které slouží pro autentizaci uživatele</param>
        /// <returns>net přestavba RosNetOsobaSeznam</returns>
        internal static RosNetOsobaSeznam RosCtiSeznamZmen(
           string agenda
            , string cinnost
            , string duvodUcel
            , string kodAplikace
            , DateTime datumNotifikaceOd
            , DateTime? datumNotifikaceDo
            , PrihlasovaciToken prihlasovaciToken
        )
        {
            RosNetOsobaSeznam vrat = new RosNetOsobaSeznam();
            //kontrola data
            if (datumNotifikaceOd < new DateTime(2012, 7, 1))
            {
                vrat.Status.Stav = enStav.ChybaData;
                vrat.Status.PopisStavu = "datumOd musí být větší než 30.6.2012";
            }

            if (vrat.Status.Stav == enStav.OK)
            {
                AutorizacniToken autorizacniToken = null;
                // Authorisation is always requested for local access (false). Change lists are
                // read only from the local copy, never from the gateway.
                vrat.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, Syvafen.IDM.Business.enRegistr.ROS, false, out autorizacniToken, prihlasovaciToken);
                if (vrat.Status.Stav == enStav.OK)
                {
                    // The change list is scoped to the AIS of the calling token and to the agenda.
                    // The AIS code is resolved to its internal id first.
                    int aisId = new AisData().GetIdAisByCode(prihlasovaciToken.KodAis);

                    var vysledkySQL = RosOsoba.DejSeznamOsobaProNotifikace(aisId, agenda, datumNotifikaceOd, datumNotifikaceDo);
                    foreach (var vysledekSQL in vysledkySQL)
                    {

                        RosNetOsoba rNetOsoba = new RosNetOsoba();

                        //naplnění RosNetOsoby
                        naplneniAtributuRosNetOsoba(rNetOsoba, vysledekSQL, autorizacniToken, false, prihlasovaciToken);
                        vrat.SeznamOsob.Add(rNetOsoba);
                    }

                    // An empty change list is reported as a data error, not as OK with no items.
                    // Callers must treat ChybaData here as "nothing changed" as well as a failure.
                    if (vrat.SeznamOsob.Count == 0)
                    {
                        vrat.Status.Stav = enStav.ChybaData;
                        vrat.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                    }
                }
            }
            return vrat;
        }


        /// <summary>
        /// Vrací z lokálního úložiště RUIAN seznam adresních míst v zadaném okrese, případně obci, aktualizovaných od zadaného data.
        /// </summary>
        /// <param name="datumAktualizaceOd">Povinný parametr. Datum, od kterého se hledají aktualizovaná adresní místa. Minimálně 1. září 2013.</param>
        /// <param name="okresNazev">Název okresu. Musí být zadán buď název nebo kód okresu.</param>
        /// <param name="okresKod">Kód okresu. Musí být zadán buď název nebo kód okresu.</param>
        /// <param name="obecNazev">Nepovinný název obce. Nesmí být zadán současně s kódem obce.</param>
        /// <param name="obecKod">Nepovinný kód obce. Nesmí být zadán současně s názvem obce.</param>
        /// <param name="prihlasovaciToken">Povinný parametr. Pokud se používá přístup k datů bez přihlášení uživatele do frameworku, tak je hodnota skládanou třídou s jejími parametry, které slouží pro autentizaci uživatele</param>
        /// <returns>net adresy odpovídájící filtru</returns>
        internal static RuianNetAdresaSeznamAktual RuianDejSeznamAdresnichMistAktualOdData(
            DateTime datumAktualizaceOd
            , string okresNazev
            , int? okresKod
            , string obecNazev
            , int? obecKod
            , PrihlasovaciToken prihlasovaciToken
        )
        {
            // Status is set to OK explicitly, because all later steps are gated on it.
            RuianNetAdresaSeznamAktual vrat = new RuianNetAdresaSeznamAktual() { Status = { Stav = enStav.OK } };

            #region Validace zadaných vstupních paramteru
            System.Text.StringBuilder popisChyby = new System.Text.StringBuilder();

            //Kontrola data
            if (datumAktualizaceOd < new DateTime(2013, 9, 1))
            {
                popisChyby.AppendLine("Vstupní parametr datumAktualizaceOd musí být minimálně 1. září 2013.");
            }

            //Kontrola, že je zadán právě jeden z parametrů okresu
            if ((string.IsNullOrWhiteSpace(okresNazev) && !okresKod.HasValue) || (!string.IsNullOrWhiteSpace(okresNazev) && okresKod.HasValue))
            {
                popisChyby.AppendLine("Musí být zadán buď název nebo kód okresu.");
            }

            // The municipality is optional, but name and code must not both be given.
            if (!string.IsNullOrWhiteSpace(obecNazev) && obecKod.HasValue)
            {
                popisChyby.AppendLine("Může být zadán buď název nebo kód obce.");
            }

            // All validation messages are collected first, so the caller sees every input error at
            // once rather than only the first.
            if (popisChyby.Length > 0)
            {
                vrat.Status.Stav = enStav.ChybaVstupnichParametru;
                vrat.Status.PopisStavu = popisChyby.ToString();
            }
            #endregion

            #region Spuštění služby dle validace dat
            if (vrat.Status.Stav == enStav.OK)
            {
                //když aplikace nemá dovolené používat LU, tak nemůže získat adresu žádným jiným nelegitimním"kouzlem"
                if (_authService.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken))
                {
                    RnAdresniMistoFiltrExtenedForInternalUse filtr = new RnAdresniMistoFiltrExtenedForInternalUse()
                    {
                        DatumAktualizaceOd = datumAktualizaceOd,
                        OkresNazevStrict = okresNazev,
                        OkresKod = okresKod,
                        ObecNazevStrict = obecNazev,
                        ObecKod = obecKod
                    };

                    List<RnAdresniMisto> adresaDBs = KZR.Business.Common.VytvorSeznamAdresnichMist(filtr);

                    foreach (RnAdresniMisto adresaDB in adresaDBs)
                    {
                        vrat.SeznamAdres.Add(naplneniAtributuRuianNetAdresaVyhledejPrvek(adresaDB));
                    }
                    // The update date reported is that of the last loaded data file, not of the
                    // newest address found.
                    vrat.DatumAktual = RnSoubor.GetLastDatumSouboru();
                    vrat.Status.Stav = enStav.OK;
                }
                else
                {
                    // On refusal the list and the date are reset explicitly, so no partial data
                    // reaches the caller.
                    vrat.SeznamAdres.Clear();
                    vrat.DatumAktual = null;
                    vrat.Status.Stav = enStav.ChybaData;
                    vrat.Status.PopisStavu = string.Format("Lokální úložiště RUIAN je v konfiguraci AISu kod={0} zakázáno. Data nelze načíst.", prihlasovaciToken.KodAis);
                }
            }
            #endregion

            return vrat;
        }


        /// <summary>
        /// Dotaz na datum aktulizace dat RUIAN
        /// </summary>
        /// <param name="prihlasovaciToken">Povinný parametr. Pokud se používá přístup k datů bez přihlášení uživatele do frameworku, tak je hodnota skládanou třídou s jejími parametry, které slouží pro autentizaci uživatele</param>
        /// <returns>datum aktualizace dat RUIAN v LU</returns>
        internal static RuianDatum RuianDejDatumAktualLU(
          PrihlasovaciToken prihlasovaciToken
        )
        {
            RuianDatum vrat = new RuianDatum();
            // The date stays DateTime.MinValue whenever the local copy is not allowed or an
            // exception occurs. Callers must check Status before using it.
            vrat.Datum = DateTime.MinValue;

            try
            {
                //když aplikace nemá dovolené používat LU, tak nemůže získat nic z RUIAN žádným jiným nelegitimním"kouzlem"   
                if (_authService.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken))
                {
                    vrat.Datum = RnSoubor.GetLastDatumSouboru();
                    vrat.Status.Stav = enStav.OK;
                }
                else
                {
                    vrat.Status.Stav = enStav.ChybaData;
                    vrat.Status.PopisStavu = "Lokální úložiště RUIAN je v konfiguraci AISu zakázáno. Datum nelze zjistit.";
                }
            }
            catch (Exception ex)
            {
                vrat.Status.Stav = enStav.ChybaObecna;
                // The full exception text, including the stack trace, is returned to the caller in
                // the status description.
                vrat.Status.PopisStavu = ex.ToString();
            }

            return vrat;
        }

        /// <summary>
        /// This overload performs no authorisation itself. The caller must already have authorised
        /// and must pass the resulting token. If online access is requested but the token is null,
        /// the local copy is read instead.
        /// </summary>
        internal static RuianNetAdresa RuianCtiPrvekAdresniMisto(
            int adresniMistoKod
            , AutorizacniToken autorizacniToken
            , bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken
        )
        {
            AuthService authService = new AuthService();
            RuianNetAdresa rNetAdresa = new RuianNetAdresa();
            rNetAdresa.AdresniMistoKod = adresniMistoKod;

            //Ověření zda AIS má dané ZSKI na povolené používání lokálního úložiště RUIAN
            bool jePouzitiLokalnihoUloziste = authService.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

            // Local data is refused only when it is both disallowed and actually requested. Online
            // requests pass this check regardless of the local permission.
            if (!jePouzitiLokalnihoUloziste && !jePozadovanOnlinePristup)
            {
                rNetAdresa.Status.Stav = enStav.ChybaData;
                rNetAdresa.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
            }

            if (rNetAdresa.Status.Stav == enStav.OK)
            {
                #region Čtení z ISZR
                if (jePozadovanOnlinePristup && autorizacniToken != null)
                {
                    RuianCtiPrvekAdresniMisto2ResponseType httpResponse = ZpracovaniRuianCtiPrvekAdresniMisto2.PosliZadost(prihlasovaciToken, autorizacniToken, adresniMistoKod);
                    //kontrola, jestli je všechno OK a máme nějaká data 
                    if (httpResponse.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2.VysledekKodType.BEZ_CHYB && httpResponse.RuianOdpoved != null)
                    {
                        naplneniAtributuRuianNetAdresa(httpResponse, rNetAdresa, jePouzitiLokalnihoUloziste);
                    }
                    else
                    {
                        rNetAdresa.Status.Stav = enStav.ChybaData;
                        rNetAdresa.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná adresa.";

                        //načtení a okomentování výsledků z generických chyb
                        StringBuilder vysledekPopis = new StringBuilder();

                        Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] vysledekDetail = null;
                        if (httpResponse.OdpovedInfo.Status.VysledekDetail != null)
                        {
                            vysledekDetail = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[httpResponse.OdpovedInfo.Status.VysledekDetail.Length];

                            // The counter starts at -1 and is incremented before use, so the first
                            // detail lands at index 0 and the last at Length - 1.
                            int pocitadlo = -1;
                            foreach (Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2.StatusTypeVysledekDetail item in httpResponse.OdpovedInfo.Status.VysledekDetail)
                            {
                                Syvafen.IDM.ISZR.StatusTypeVysledekDetail novaPolozka = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail();
                                novaPolozka.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)item.VysledekSubKod;
                                novaPolozka.VysledekPopis = item.VysledekPopis;

                                pocitadlo++;
                                vysledekDetail[pocitadlo] = novaPolozka;
                            }
                        }

                        Syvafen.IDM.ISZR.StatusType vysledkyWS = new Syvafen.IDM.ISZR.StatusType();
                        vysledkyWS.VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)httpResponse.OdpovedInfo.Status.VysledekKod;
                        // Detail is assigned only when the gateway sent some. Otherwise the status
                        // keeps its default value.
                        if (vysledekDetail != null)
                        {
                            vysledkyWS.VysledekDetail = vysledekDetail;
                        }

                        Syvafen.IDM.ISZR.OdpovedInfoType zadostInfoWS = new Syvafen.IDM.ISZR.OdpovedInfoType();
                        zadostInfoWS.AgendaZadostId = httpResponse.OdpovedInfo.AgendaZadostId;
                        zadostInfoWS.CasOdpovedi = httpResponse.OdpovedInfo.CasOdpovedi;
                        zadostInfoWS.IszrZadostId = httpResponse.OdpovedInfo.IszrZadostId;
                        zadostInfoWS.RegOdpovedId = httpResponse.OdpovedInfo.RegOdpovedId;
                        zadostInfoWS.Status = vysledkyWS;

                        Syvafen.IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(zadostInfoWS, ref vysledekPopis);

                        if (vysledekPopis.Length > 0)
                        {
                            rNetAdresa.Status.PopisStavu = vysledekPopis.ToString();
                        }
                    }
                }
                #endregion
                #region Čtení z LU
                else
                {
                    //vytvoření adresy
                    RnAdresniMisto adresaDB = new RnAdresniMisto(adresniMistoKod);
                    // A code of zero or less after loading means the address point is not in the
                    // local copy.
                    if (adresaDB.Kod > 0)
                    {
                        naplneniAtributuRuianNetAdresa(adresaDB, rNetAdresa);
                    }
                    else
                    {
                        rNetAdresa.Status.Stav = enStav.ChybaData;
                        // The code is concatenated directly before "nebyla", with no space between
                        // them.
                        rNetAdresa.Status.PopisStavu = "Adresa " + Convert.ToString(adresniMistoKod) + "nebyla v LU nalezena";
                    }
                }
                #endregion
            }

            return rNetAdresa;
        }

        internal static RuianNetAdresa RuianCtiPrvekAdresniMisto(
	        string agenda
            , string cinnost
            , string duvodUcel
            , int adresniMistoKod
            , enFormatAdresy formatAdresy
            , string kodAplikace
            , bool jePozadovanOnlinePristup
            , PrihlasovaciToken prihlasovaciToken
        )
        {
            AutorizacniToken autorizacniToken;
            RuianNetAdresa rNetAdresa = new RuianNetAdresa();

            //Ověření zda uživatel má oprávnění čtení z IS
            rNetAdresa.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, Syvafen.IDM.Business.enRegistr.RUIAN, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);

            // For local access the input parameters are checked again on the same status object.
            // This check can turn an authorised OK into an error.
            if (!jePozadovanOnlinePristup)
            {
                kontrolaVstupnichParametru(rNetAdresa.Status, agenda, cinnost, duvodUcel, kodAplikace, false);
            }

            //Pouze pokud je víše vše potvrzeno tak spustíme použití služby
            if (rNetAdresa.Status.Stav == enStav.OK)
            {
                // The inner call returns a new object, so the authorisation status is replaced by
                // the result of the read.
                rNetAdresa = RuianCtiPrvekAdresniMisto(adresniMistoKod, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
            }

            return rNetAdresa;
        }


        /// <summary>
        /// Ručí správnost adresy vůči popisnému a referenčnímu registru RUIAN. Pokud adresa není nalezena, je vrácena adresa obsahující příčinu nenalazení nebo chybu
        /// v korektuře adresy. Pokud je možná pouze korektura v několika bodech současně, jsou příčiny nenalezení nebo chyby v korektuře adresy spojen v jeden text. 
        /// </summary>
        /// <param name="agenda">Povinný parametr. Kód agendy žádající informace.</param>
        /// <param name="cinnost">Povinný parametr. Kód činnosti v rámci agendy žádající informace.</param>
        /// <param name="duvodUcel">Povinný parametr. Důvod nebo účel, pro které jsou žádány informace o konkrétní osobě
        /// Pokud se nevyplňuje odkaz na jiný datový sklad, pak hodnota nesmí být prázdná. Pro vyplnění odkazu slouží datový prvek číslo nebo referenční označení záznamu v jiném datovém skladu.</param>
        /// <param name="kodAplikace">Povinný parametr. Kód aplikace z evidence UAIS.</param>
        /// <param name="jePozadovanOnlinePristup">Slouží k volbě zdroje dat. False značí LU.</param>
        /// <param name="ruianNetAdresaFiltr">Povinný - obsahuje Obec</param>
        /// <param name="prihlasovaciToken">Povinný parametr. Pokud se používá přístup k datů bez přihlášení uživatele do frameworku, tak je hodnota skládanou třídou s jejími parametry, které slouží pro autentizaci uživatele</param>
        /// <returns>net adresy odpovídájící filtru</returns>
        internal static RuianNetAdresaSeznam RuianVyhledejPrvekAdresniMisto(
             string agenda
            , string cinnost
            , string duvodUcel
            , string kodAplikace
            , bool jePozadovanOnlinePristup
            , RuianNetAdresaFiltr ruianNetAdresaFiltr
            , PrihlasovaciToken prihlasovaciToken
        )
        {
            AuthService authService = new AuthService();
            RuianNetAdresaSeznam vrat = new RuianNetAdresaSeznam();
            // The input check here is passed a null application code. Authorisation, including the
            // application code, is checked only later and only for online access.
            kontrolaVstupnichParametru(vrat.Status, agenda, cinnost, duvodUcel, null, false);

            //Pouze pokud je víše vše potvrzeno tak spustíme použití služby
            if (vrat.Status.Stav == enStav.OK)
            {
                //Ověření zda AIS má dané ZSKI na povolené používání lokálního úložiště RUIAN
                bool jePouzitiLokalnihoUloziste = authService.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

                #region Validace zadaných vstupních paramteru
                if (ruianNetAdresaFiltr != null)
                {
                    if (string.IsNullOrWhiteSpace(ruianNetAdresaFiltr.Obec))
                    {
                        vrat.Status.Stav = enStav.ChybaVstupnichParametru;
                        vrat.Status.PopisStavu = "Není naplněna povinná filtrační položka Obec";
                    }

                    // This check runs after the Obec check. If both fail, only the local-storage
                    // message remains in the status.
                    if (!jePouzitiLokalnihoUloziste && !jePozadovanOnlinePristup)
                    {
                        vrat.Status.Stav = enStav.ChybaVstupnichParametru;
                        vrat.Status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    vrat.Status.Stav = enStav.ChybaVstupnichParametru;
                    vrat.Status.PopisStavu = "Filtr adresy nesmí být null";
                }
                #endregion

                #region Spuštění služby dle validace dat
                if (vrat.Status.Stav == enStav.OK)
                {
                    #region Čtení z ISZR
                    // Only the online path calls AutorizaceOpravneniVytvoreniStatusu. The local
                    // path relies on the input check and the local-storage permission above.
                    if (jePozadovanOnlinePristup)
                    {
                        AutorizacniToken autorizacniToken;
                        vrat.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, Syvafen.IDM.Business.enRegistr.RUIAN, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
                        //kontrola, jestli se vše povedlo
                        if (vrat.Status.Stav == enStav.OK)
                        {
                            RuianVyhledejPrvekAdresniMisto2ResponseType httpResponse = ZpracovaniVyhledejPrvekAdresniMisto2.Poslizadost(prihlasovaciToken, autorizacniToken, ruianNetAdresaFiltr.Obec, ruianNetAdresaFiltr.CastObce, ruianNetAdresaFiltr.Ulice, ruianNetAdresaFiltr.CisloDomovni, ruianNetAdresaFiltr.TypCislaDomovniho, ruianNetAdresaFiltr.CisloOrientacni, ruianNetAdresaFiltr.CisloOrientacniPismeno, ruianNetAdresaFiltr.MOMCNazev, ruianNetAdresaFiltr.PSC, ruianNetAdresaFiltr.KodStavebniObjekt);

                            //kontrola, jestli je všechno OK a máme nějaká data 
                            if (httpResponse.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2.VysledekKodType.BEZ_CHYB && httpResponse.RuianOdpoved != null)
                            {
                                // Success is judged by the transport status and a non-null
                                // RuianOdpoved only. A missing address list gives an empty
                                // result.
                                if (httpResponse.RuianOdpoved.RuianVyhledejPrvekAdresniMisto2DataResponse.AdresniMista != null)
                                foreach (Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2.AdresniMistoType item in httpResponse.RuianOdpoved.RuianVyhledejPrvekAdresniMisto2DataResponse.AdresniMista)
                                {
                                    RuianNetAdresa rNetAdresa = new RuianNetAdresa();
                                    // The gateway response time is passed on with each address, so
                                    // all addresses from one call carry the same time.
                                    naplneniAtributuRuianNetAdresa(item, rNetAdresa, httpResponse.OdpovedInfo.CasOdpovedi, jePouzitiLokalnihoUloziste);
                                    vrat.SeznamAdres.Add(rNetAdresa);
                                }
                            }
                            else
                            {
                                vrat.Status.Stav = enStav.ChybaData;
                                vrat.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná adresa.";

                                //načtení a okomentování výsledků z generických chyb
                                StringBuilder vysledekPopis = new StringBuilder();

                                Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] vysledekDetail = null;
                                if (httpResponse.OdpovedInfo.Status.VysledekDetail != null)
                                {
                                    vysledekDetail = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[httpResponse.OdpovedInfo.Status.VysledekDetail.Length];

                                    int pocitadlo = -1;
                                    foreach (Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2.StatusTypeVysledekDetail item in httpResponse.OdpovedInfo.Status.VysledekDetail)
                                    {
                                        Syvafen.IDM.ISZR.StatusTypeVysledekDetail novaPolozka = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail();
                                        novaPolozka.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)item.VysledekSubKod;
                                        novaPolozka.VysledekPopis = item.VysledekPopis;

                                        pocitadlo++;
                                        vysledekDetail[pocitadlo] = novaPolozka;

                                    }
                                }

                                Syvafen.IDM.ISZR.StatusType vysledkyWS = new Syvafen.IDM.ISZR.StatusType();
                                vysledkyWS.VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)httpResponse.OdpovedInfo.Status.VysledekKod;
                                // Unlike the single-address read, VysledekDetail is assigned even
                                // when it is null.
                                vysledkyWS.VysledekDetail = vysledekDetail;

                                Syvafen.IDM.ISZR.OdpovedInfoType OdpovedInfo = new Syvafen.IDM.ISZR.OdpovedInfoType();
                                OdpovedInfo.AgendaZadostId = httpResponse.OdpovedInfo.AgendaZadostId;
                                OdpovedInfo.CasOdpovedi = httpResponse.OdpovedInfo.CasOdpovedi;
                                OdpovedInfo.IszrZadostId = httpResponse.OdpovedInfo.IszrZadostId;
                                OdpovedInfo.RegOdpovedId = httpResponse.OdpovedInfo.RegOdpovedId;
                                OdpovedInfo.Status = vysledkyWS;

                                Syvafen.IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(OdpovedInfo, ref vysledekPopis);
                                if (vysledekPopis.Length > 0)
                                {
                                    vrat.Status.PopisStavu = vysledekPopis.ToString();
                                }
                            }
                        }
                    }
                    #endregion
                    #region Čtení z LU
                    else
                    {
                        // The local search uses the caller's filter unchanged. All fields, not
                        // only Obec, may narrow the result, and an empty result still returns OK.
                        List<RnAdresniMisto> adresaDBs = KZR.Business.Common.VytvorSeznamAdresnichMist(ruianNetAdresaFiltr);
                        foreach (RnAdresniMisto adresaDB in adresaDBs)
                        {
                            vrat.SeznamAdres.Add(naplneniAtributuRuianNetAdresaVyhledejPrvek(adresaDB));
                        }
                    }
                    #endregion
                } 
                #endregion
            }

            return vrat;
        }

    }
}
