using Syvafen.KZR.Business;
using Syvafen.KZR.Connector;
using Syvafen.KZR.Connector.Business;
using Syvafen.Browser.Models;
using Syvafen.IDM.Business;
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;

namespace Syvafen.Browser.Code
{
    public class ZRData
    {
        private const bool OnlinePristup = true;
        private string _cinnost;
        private string _agenda;
        private string _kodAplikace;
        private string _duvod;

        /// <summary>
        /// objekt s napojeni na webove sluzby ZR
        /// </summary>
        public WSConnector Connector { get; set; }

        public ZRData()
        {

        }
        /// <summary>
        /// konstruktor, konfigurace, napojeni na webove sluzby Registru
        /// </summary>
        /// <param name="wsConnector">WSConnector</param>
        public ZRData(object wsConnector)
        {
            if (wsConnector.GetType() == typeof(WSConnector))
            {
                Connector = (WSConnector)wsConnector;
            }
            else
            {
                throw new ArgumentException("Připojení k webové službě není správně nakonfigurované, nebo není dostupné.");
            }
        }

        private void CheckConnection()
        {
            if (Connector.ConnectionState != WsConnectionState.Connected)
            {
                Connector.ConnectToWebServices();
                if (Connector.ConnectionState != WsConnectionState.Connected)
                {
                    throw new ArgumentException("Nelze vytvořit připojení k webové službě. Zkontrolujte, zda-li je služba správně nakonfigurovaná.");
                }
            }
        }

        #region Fyzicke Osoby - ROB

        /// <summary>
        /// vyhledani FO v registru (ROB)
        /// </summary>
        /// <param name="model">FiltrRob</param>
        public RobNETOsobaSeznam GetRobList(FiltrRob model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.ROB, model);

            RobNETOsobaSeznam seznam = new RobNETOsobaSeznam();
            // The service's list starts empty rather than null and reads as OK: this marks that no answer was taken yet.
            RobNETOsobaSeznam bezOdpovedi = seznam;

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            // vytvoreni objektu pro filtrovani
            RobNETOsobaFiltr filtr = new RobNETOsobaFiltr()
            {
                Jmeno = model.flt_Jmeno == null ? null : model.flt_Jmeno.Trim(),
                Prijmeni = model.flt_Prijmeni == null ? null : model.flt_Prijmeni.Trim(),
                RodnePrijmeni = model.flt_RodnePrijmeni == null ? null : model.flt_RodnePrijmeni.Trim(),
                DatumNarozeni = model.flt_NarozeniDatum,
                DatumUmrti = model.flt_UmrtiDatum,
                DruhDokladu = InputItems.ConvertStrToDoklad(model.flt_DruhDokladu),
                CisloDokladu = model.flt_CisloDokladu,
                Idds = model.flt_Idds == null ? null : model.flt_Idds.Trim()
            };

            Nullable<short> cislo_orientacni = null;
            if (model.flt_CisloOrientacni != null)
                cislo_orientacni = Convert.ToInt16(model.flt_CisloOrientacni);

            var filtrAdresaRuian = new RuianNetAdresaFiltr()
            {
                Obec = model.flt_Obec == null ? null : model.flt_Obec.Trim(),
                CastObce = model.flt_CastObce == null ? null : model.flt_CastObce.Trim(),
                Ulice = model.flt_Ulice == null ? null : model.flt_Ulice.Trim(),
                CisloDomovni = model.flt_CisloDomovni,
                CisloOrientacni = cislo_orientacni,
                CisloOrientacniPismeno = model.flt_CisloOrientacniPismeno == null ? null : model.flt_CisloOrientacniPismeno.Trim(),
                PSC = model.flt_PSC,
                // TypCislaDomovniho je vzdy: 1 = Budova s číslem popisným
                TypCislaDomovniho = EnTypCislaDomovniho.BudovaCP
            };

            //Pokud je zadan jeden z parametru datum narozeni, druh dokladu nebo datum umrti, dotazujeme ROB. 
            //V ostatnich pripadech musime RUIAN. Potencialne muze parametr adresy ROB ignorovat a vracet *,
            //takže v případě hledáni pouze adresy se dotazujeme na RUIAN a nasledne ROB pro vsechny adresy
            if (model.flt_NarozeniDatum != null || model.flt_DruhDokladu != null || model.flt_UmrtiDatum != null)
            {
                seznam = Connector.FactoryService.RobCtiPodleUdaju2(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, filtrAdresaRuian, filtr);
                return seznam;
            }
            else
            {
                RuianNetAdresaSeznam seznamAdres = GetRuianList(model);
                PrepareServiceParam(IdmService.enRegistr.ROB, model);
                if (seznamAdres.Status.Stav == enStav.OK)
                {
                    var noveSeznamOsob = new List<RobNetOsoba>();
                    foreach (RuianNetAdresa adresa in seznamAdres.SeznamAdres)
                    {
                        if (seznam != bezOdpovedi && seznam.Status.Stav == enStav.OK)
                        {
                            RobNETOsobaSeznam seznamNaAdrese = Connector.FactoryService.RobCtiPodleUdajuFOsAdresou2(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, adresa.AdresniMistoKod, filtr);
                            noveSeznamOsob.AddRange(seznamNaAdrese.SeznamOsob);
                        }
                        else
                        {
                            seznam = Connector.FactoryService.RobCtiPodleUdajuFOsAdresou2(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, adresa.AdresniMistoKod, filtr);
                            noveSeznamOsob.AddRange(seznam.SeznamOsob);
                        }
                    }
                    seznam.SeznamOsob.Clear();
                    seznam.SeznamOsob.AddRange(noveSeznamOsob);
                }
            }

            if (seznam.Status.Stav == enStav.OK &&
                (seznam.SeznamOsob == null || seznam.SeznamOsob.Count == 0))
            {
                seznam.Status.Stav = enStav.ChybaData;
                seznam.Status.PopisStavu = "Zadaným parametrům neodpovídá žádný záznam";
            }

            return seznam;
        }

        /// <summary>
        /// vyhledani detailu FO v registru (ROB)
        /// </summary>
        /// <param name="aifo">Identifikátor ifo na detail</param>
        /// <param name="model">FiltrRob</param>
        public RobNetOsoba GetRobDetail(string aifo, FiltrRob model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.ROB, model);

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            return Connector.FactoryService.RobCtiAIFO2(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, Guid.Parse(aifo), enPriznakVyuziti.Vyuziti);
        }

        /// <summary>
        /// vyhledani detailu FO v registru (ROB)
        /// </summary>
        /// <param name="aifo">Identifikátor ifo na detail</param>
        /// <param name="model">FiltrRos</param>
        public RobNetOsoba GetRobDetailStatutar(string aifo, FiltrRos model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.ROS, model);

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            return Connector.FactoryService.RobCtiAIFO2(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, Guid.Parse(aifo), enPriznakVyuziti.Vyuziti);
        }
        #endregion

        #region Rejstrik osob - ROS
        /// <summary>
        /// vyhledani ROS v registru 
        /// </summary>
        public RosNetOsobaSeznam GetRosList(FiltrRos model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.ROS, model);
            RosNetOsobaSeznam seznamNaAdrese;

            RosNetOsobaSeznam vysledek = new RosNetOsobaSeznam();
            // The service's list starts empty rather than null and reads as OK: this marks that no answer was taken yet.
            RosNetOsobaSeznam bezOdpovedi = vysledek;
            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            // vytvoreni objektu pro filtrovani
            RosNETOsobaFiltr filtr = new RosNETOsobaFiltr()
            {
                ObchodniNazev = model.flt_ObchodNazev == null ? null : model.flt_ObchodNazev.Trim(),
                Ico = model.flt_Ico
            };

            if (string.IsNullOrEmpty(model.flt_Obec))
            {
                return Connector.FactoryService.RosCtiPodleUdaju(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, null, filtr);
            }
            else
            {
                RuianNetAdresaSeznam seznamAdres = GetRuianList(model);
                PrepareServiceParam(IdmService.enRegistr.ROS, model);
                if (seznamAdres.Status.Stav == enStav.OK)
                {
                    var noveSeznamOsob = new List<RosNetOsoba>();
                    foreach (RuianNetAdresa adresa in seznamAdres.SeznamAdres)
                    {
                        if (vysledek != bezOdpovedi && vysledek.Status.Stav == enStav.OK)
                        {
                            seznamNaAdrese = Connector.FactoryService.RosCtiPodleUdajuPOsAdresou(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, adresa.AdresniMistoKod, filtr);
                            noveSeznamOsob.AddRange(seznamNaAdrese.SeznamOsob);
                        }
                        else
                        {
                            vysledek = Connector.FactoryService.RosCtiPodleUdajuPOsAdresou(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, adresa.AdresniMistoKod, filtr);
                            noveSeznamOsob.AddRange(vysledek.SeznamOsob);
                        }
                    }
                    vysledek.SeznamOsob.Clear();
                    vysledek.SeznamOsob.AddRange(noveSeznamOsob);
                }

                if (vysledek?.Status?.Stav == enStav.OK && ((vysledek?.SeznamOsob?.Count ?? 0) == 0))
                {
                    vysledek.Status.Stav = enStav.ChybaData;
                    vysledek.Status.PopisStavu = "Zadaným parametrům neodpovídá žádný záznam";
                }

                return vysledek;
            }
        }

        /// <summary>
        /// vyhledani detailu PO v registru (ROS)
        /// </summary>
        /// <param name="ico">ICO detailu</param>
        /// <param name="model">FiltrRos</param>
        public RosNetOsoba GetRosDetail(int ico, FiltrRos model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.ROS, model);

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            return Connector.FactoryService.RosCtiICO(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, ico, enPriznakVyuziti.Vyuziti);
        }
        #endregion

        #region Registr územní identifikace, adres a nemovitostí - RUIAN
        /// <summary>
        /// vyhledani prvku v registru (ADR)
        /// </summary>
        public RuianNetAdresaSeznam GetRuianList(FiltrAdresa model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.RUIAN, model);
            RuianNetAdresaSeznam seznam = new RuianNetAdresaSeznam();
            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;

            if (model.flt_AdresniMistoKod != null)
            {
                RuianNetAdresa adresa = GetRuianDetail((int)model.flt_AdresniMistoKod, model);
                seznam.SeznamAdres.Add(adresa);
                seznam.Status = adresa.Status;
            }
            else if (!string.IsNullOrWhiteSpace(model.flt_Obec) &&
                    (!string.IsNullOrWhiteSpace(model.flt_Ulice) ||
                    model.flt_CisloDomovni != null))
            {
                // vytvoreni objektu pro filtrovani
                var filtr = new RuianNetAdresaFiltr()
                {
                    Obec = model.flt_Obec == null ? null : model.flt_Obec.Trim(),
                    CastObce = model.flt_CastObce == null ? null : model.flt_CastObce.Trim(),
                    Ulice = model.flt_Ulice == null ? null : model.flt_Ulice.Trim(),
                    CisloDomovni = model.flt_CisloDomovni,
                    CisloOrientacni = model.flt_CisloOrientacni == null ? null : (Nullable<short>)model.flt_CisloOrientacni,
                    CisloOrientacniPismeno = model.flt_CisloOrientacniPismeno == null ? null : model.flt_CisloOrientacniPismeno.Trim(),
                    PSC = model.flt_PSC,
                    // TypCislaDomovniho je vzdy: 1 = Budova s číslem popisným
                    TypCislaDomovniho = EnTypCislaDomovniho.BudovaCP
                };
                seznam = Connector.FactoryService.RuianVyhledejPrvekAdresniMisto(token, _agenda, _cinnost, _duvod, _kodAplikace, OnlinePristup, filtr);
            }

            return seznam;
        }
        /// <summary>
        /// vyhledani detailu prvku v registru (ADR)
        /// </summary>
        /// <param name="kodRuian">RuIAN kod prvku</param>
        /// <param name="model">FiltrAdresa</param>
        public RuianNetAdresa GetRuianDetail(int kodRuian, FiltrAdresa model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.RUIAN, model);

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            return Connector.FactoryService.RuianCtiPrvekAdresniMisto(token, _agenda, _cinnost, _duvod, kodRuian, enFormatAdresy.Polozkovy, _kodAplikace, OnlinePristup);
        }
        #endregion

        /// <summary>
        /// priprava parametru pro vlastni volani webove sluzby
        /// </summary>
        /// <param name="registr">kod registru</param>
        /// <param name="model">model s prametry volani webove sluzby (ParamDotazu)</param>
        private void PrepareServiceParam(IdmService.enRegistr registr, ParamDotazu model)
        {
            // dohledani nastaveni aplikace
            DataTable tabAplikace = InputItems.GetKodAplikace(Connector.LoginToken.KodAis, registr, model.par_Cinnost);
            _duvod = model.pom_duvod != null ? model.pom_duvod : InputItems.GetDuvodText(model.par_Reason);
            if (tabAplikace != null && tabAplikace.Rows.Count > 0)
            {
                // Pokud aplikace používá nastavení v rámci interních rolí, tak se nastaví dle přihlášeného uživatele.
                if ((bool)(Convert.IsDBNull(tabAplikace.Rows[0]["pouzivat_interni_role"]) ? false : tabAplikace.Rows[0]["pouzivat_interni_role"]))
                {
                    _kodAplikace = null;
                    foreach (DataRow row in tabAplikace.Rows)
                    {
                        Aplikace aplikace = new Aplikace();

                        var listPouzivaci = aplikace.DejPristupujiciUzivatelePodleInternichRoli(Convert.ToInt32(row["id_aplikace"]), false, true);
                        if (listPouzivaci.Exists(item => item.IdZamestnanec.CompareTo(Connector.LoginToken.IdZamestnanec) == 0))
                        {
                            _kodAplikace = (string)row["kod_aplikace"];
                            _agenda = (string)row["kod_agenda"];
                            _cinnost = (string)row["kod"];
                            break;
                        }
                    }
                    // v případě , že uživatel nemá daná oprávnění, aplikace nelze zobrazit.
                    if (string.IsNullOrEmpty(_kodAplikace))
                    {
                        throw new Exception("Uživatel nemá nastaveno oprávnění k aplikacím přes interní role");
                    }
                }
                else
                {
                    _kodAplikace = (string)tabAplikace.Rows[0]["kod_aplikace"];
                    _agenda = (string)tabAplikace.Rows[0]["kod_agenda"];
                    _cinnost = (string)tabAplikace.Rows[0]["kod"];
                }
            }
        }

        #region Aplikační informační systém evidence obyvatel - AISEO
        /// <summary>
        /// vyhledani FO v registru (AISEO)
        /// </summary>
        /// <param name="model">FiltrAiseo</param>
        public AiseoNetOsobaSeznam GetAiseoList(FiltrAiseo model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.AISEO, model);

            AiseoNetOsobaSeznam seznam = new AiseoNetOsobaSeznam();

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            // vytvoreni objektu pro filtrovani
            AiseoNetOsobaFiltr filtr = new AiseoNetOsobaFiltr()
            {
                Jmeno = model.flt_Jmeno == null ? null : model.flt_Jmeno.Trim(),
                Prijmeni = model.flt_Prijmeni == null ? null : model.flt_Prijmeni.Trim(),
                RodnePrijmeni = model.flt_RodnePrijmeni == null ? null : model.flt_RodnePrijmeni.Trim(),
                DatumNarozeni = model.flt_NarozeniDatum,
                RodneCislo = model.flt_RodneCislo == null ? null : model.flt_RodneCislo.Trim()
            };

            //Pokud je zadan jeden z parametru datum narozeni, rc
            //V ostatnich pripadech se nedotazuje
            if (model.flt_NarozeniDatum != null || model.flt_RodneCislo != null)
            {
                seznam = Connector.FactoryService.AiseoCtiPodleUdaju(token, _agenda, _cinnost, _duvod, _kodAplikace, filtr);
                return seznam;
            }
            return seznam;
        }

        /// <summary>
        /// vyhledani detailu FO v registru (AISEO)
        /// </summary>
        /// <param name="aifo">Identifikátor ifo na detail</param>
        /// <param name="model">FiltrAiseo</param>
        public AiseoNetOsoba GetAiseoDetail(string aifo, FiltrAiseo model)
        {
            // navazani spojeni na ws
            CheckConnection();
            // prihlaseni do sluzby, priprava parametru do WSDL
            PrepareServiceParam(IdmService.enRegistr.AISEO, model);

            // vytvoreni prihlasovaciho tokenu
            PrihlasovaciToken token = Connector.KzrLoginToken;
            return Connector.FactoryService.AiseoCtiAifo(token, _agenda, _cinnost, _duvod, _kodAplikace, Guid.Parse(aifo));
        }
        #endregion
    }
}
