using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using System;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Web.Mvc;

namespace Syvafen.Browser.Code
{
    public static partial class InputItems
    {
        private static System.Collections.Generic.Dictionary<int, string> _countryList;
        private static System.Collections.Generic.Dictionary<int, string> _pravniFormaList;
        private static System.Collections.Generic.Dictionary<int, string> _okresList;
        private static System.Collections.Generic.Dictionary<int, string> _obecList;

        public static System.Collections.Generic.List<SelectListItem> GetReasonList(string defaultValue)
        {
            // Each row supplies the value in column 0 and the text in column 1.
            return FillSelectItemList("select id_duvod, duvod from idm_duvod_pristupu", defaultValue);
        }

        public static System.Collections.Generic.List<SelectListItem> GetAgendaList(string defaultValue, IdmService.enRegistr registr, IdmService.PrihlasovaciToken token)
        {
            // The agenda code is padded with spaces to 6 and then to 8 characters before the name,
            // so a 3-character code gets 3 + 5 = 8 spaces. This lines up names in the drop-down
            // when codes are shorter than 6 characters. Keep the padding so existing list text
            // does not change.
            string sql = string.Format(
                    "select distinct agenda.id_agenda, agenda.kod_agenda + replicate(' ',6 - len(agenda.kod_agenda)) + replicate(' ',8 - len(agenda.kod_agenda)) + agenda.nazev as agenda " +
                    "from idm_ais ais " +
                    "inner join idm_aplikace aplikace on aplikace.id_ais = ais.id_ais and getdate() between aplikace.platnost_od and aplikace.platnost_do " +
                    "inner join idm_opravneni opravneni on opravneni.id_ovm = ais.id_ovm and opravneni.id_aplikace = aplikace.id_aplikace and getdate() between opravneni.platnost_od and opravneni.platnost_do and je_povolen_pristup = 1 " +
                    "inner join idm_agendova_role agrole on agrole.id_opravneni = opravneni.id_opravneni " +
                    "inner join idm_agenda agenda on agenda.id_agenda = opravneni.id_agenda " +
                    "inner join idm_cinnost cinnost on cinnost.id_cinnost = agrole.id_cinnost " +
                    "inner join idm_agenda_uzivatel aguziv on aguziv.id_agenda = opravneni.id_agenda " +
                    "inner join idm_uzivatel uziv on uziv.id_uzivatel = aguziv.id_uzivatel and getdate() between uziv.platnost_od and uziv.platnost_do" +
                    " inner join idm_ais aisHV on aisHV.id_ais = uziv.id_ais and upper(aisHV.nazev) = 'HELIOS VIEW' " +
                    "where ais.kod_ais = {0} and getdate() between ais.platnost_od and ais.platnost_do and agrole.registr = {1} and uziv.id_zamestnanec = {2} " +
                    "order by 1",
                    token.KodAis, (short)registr, token.IdZamestnanec);

            return FillSelectItemList(sql, defaultValue);
        }

        public static System.Collections.Generic.List<SelectListItem> GetCinnostList(string defaultValue, string idAgenda, IdmService.enRegistr registr, IdmService.PrihlasovaciToken token)
        {
            // Activity codes are padded with spaces to 10 characters before the name. A
            // 4-character code is followed by 6 spaces.
            string sql = string.Format(
                    "select distinct cinnost.id_cinnost, cinnost.kod + replicate(' ', 10 - len(cinnost.kod)) + cinnost.nazev " +
                    "from idm_ais ais " +
                    "inner join idm_aplikace aplikace on aplikace.id_ais = ais.id_ais and getdate() between aplikace.platnost_od and aplikace.platnost_do " +
                    "inner join idm_opravneni opravneni on opravneni.id_ovm = ais.id_ovm and opravneni.id_aplikace = aplikace.id_aplikace and getdate() between opravneni.platnost_od and opravneni.platnost_do and je_povolen_pristup = 1 " +
                    "inner join idm_agendova_role agrole on agrole.id_opravneni = opravneni.id_opravneni " +
                    "inner join idm_agenda agenda on agenda.id_agenda = opravneni.id_agenda " +
                    "inner join idm_cinnost cinnost on cinnost.id_cinnost = agrole.id_cinnost " +
                    "inner join idm_agenda_uzivatel aguziv on aguziv.id_agenda = opravneni.id_agenda " +
                    "inner join idm_uzivatel uziv on uziv.id_uzivatel = aguziv.id_uzivatel and getdate() between uziv.platnost_od and uziv.platnost_do " +
                    "inner join idm_uzivatel_cinnostni_role cinrole on cinrole.id_agenda_uzivatel = aguziv.id_agenda_uzivatel and cinnost.id_cinnost = cinrole.id_cinnost" +
                    " inner join idm_ais aisHV on aisHV.id_ais = uziv.id_ais and upper(aisHV.nazev) = 'HELIOS VIEW' " +
                    "where ais.kod_ais = {0} and getdate() between ais.platnost_od and ais.platnost_do and agrole.registr = {1} and uziv.id_zamestnanec = {2} and cinnost.id_agenda = {3} and cinrole.je_povolen_pristup = 1 " +
                    "order by 1",
                    token.KodAis, (short)registr, token.IdZamestnanec, ToSqlLiteral(idAgenda));

            return FillSelectItemList(sql, defaultValue);
        }
        public static DataTable GetKodAplikace(int kodAis, IdmService.enRegistr registr, string kodCinnosti)
        {
            string sql = string.Format(
                    "select aplikace.id_aplikace, aplikace.kod_aplikace, agenda.kod_agenda, cinnost.kod, ais.pouzivat_interni_role " +
                    "from idm_cinnost cinnost " +
                    "inner join idm_agenda agenda on agenda.id_agenda = cinnost.id_agenda " +
                    "inner join idm_opravneni opravneni on opravneni.id_agenda = agenda.id_agenda  " +
                    "and getdate() between opravneni.platnost_od and opravneni.platnost_do and je_povolen_pristup = 1 " +
                    "inner join idm_ais ais on ais.id_ovm = opravneni.id_ovm and ais.kod_ais = {0}  " +
                    "and getdate() between ais.platnost_od and ais.platnost_do " +
                    "inner join idm_aplikace aplikace on aplikace.id_aplikace = opravneni.id_aplikace and aplikace.id_ais = ais.id_ais  " +
                    "and getdate() between aplikace.platnost_od and aplikace.platnost_do " +
                    "inner join idm_agendova_role agrole on agrole.id_opravneni = opravneni.id_opravneni  " +
                    "and agrole.id_cinnost = cinnost.id_cinnost where cinnost.id_cinnost = {1}  " +
                    "and agrole.registr = {2}  " +
                    "order by aplikace.kod_aplikace",
                    kodAis, ToSqlLiteral(kodCinnosti) ,(short)registr);

            return GetData(sql);
        }

        /// <summary>
        /// Only the first matching row is used. An unknown AIS code gives an empty string.
        /// </summary>
        public static string GetOvmName(int kodAis)
        {
            DataTable dt = GetData("select ovm.nazev from idm_ais ais inner join idm_ovm ovm on ais.id_ovm = ovm.id_ovm where ais.kod_ais = " + kodAis.ToString());
            if (dt != null && dt.Rows.Count > 0)
                return (string)dt.Rows[0]["nazev"];
            else
                return string.Empty;
        }

        public static string GetDuvodText(string kodDuvod)
        {
            // The reason id is quoted as a string literal. A missing id gives an empty string.
            DataTable dt = GetData("select duvod from idm_duvod_pristupu where id_duvod = " + ToSqlLiteral(kodDuvod));
            if (dt != null && dt.Rows.Count > 0)
                return (string)dt.Rows[0]["duvod"];
            else
                return string.Empty;
        }

        /// <summary>
        /// This is the only escaping applied to string input. It doubles each single quote, so
        /// O'Neil becomes 'O''Neil'. Null maps to the unquoted keyword null.
        /// </summary>
        private static string ToSqlLiteral(string value)
        {
            if (value == null)
                return "null";
            return "'" + value.Replace("'", "''") + "'";
        }

        public static System.Collections.Generic.List<SelectListItem> GetRecordCountList(string defaultValue)
        {
            System.Collections.Generic.List<SelectListItem> items = new System.Collections.Generic.List<SelectListItem>();

            // A default of 11 gives a list with only the value 1, preselected. Any other default
            // gives the full list of 1 to 200. A value not in that list leaves nothing selected.
            if (defaultValue == "11")
            {
                items.Add(new SelectListItem { Text = "1", Value = "1", Selected = true });
            }
            else
            {
                items.Add(new SelectListItem { Text = "1", Value = "1", Selected = defaultValue == "1" });
                items.Add(new SelectListItem { Text = "5", Value = "5", Selected = defaultValue == "5" });
                items.Add(new SelectListItem { Text = "10", Value = "10", Selected = defaultValue == "10" });
                items.Add(new SelectListItem { Text = "20", Value = "20", Selected = defaultValue == "20" });
                items.Add(new SelectListItem { Text = "50", Value = "50", Selected = defaultValue == "50" });
                items.Add(new SelectListItem { Text = "100", Value = "100", Selected = defaultValue == "100" });
                items.Add(new SelectListItem { Text = "200", Value = "200", Selected = defaultValue == "200" });
            }
            return items;
        }

        public static System.Collections.Generic.List<SelectListItem> GetDokladList(string defaultValue)
        {
            // The blank first entry is selected only for the default 0, not for an empty string.
            // The other values are enum names, such as ID or OP, and are matched against those
            // names.
            return new System.Collections.Generic.List<SelectListItem>
            {
                new SelectListItem { Text = "", Value = "", Selected = (defaultValue == "0")  },
                new SelectListItem { Text = "Občanský průkaz", Value = enDruhDokladu.ID.ToString(), Selected = (defaultValue == enDruhDokladu.ID.ToString()) },
                new SelectListItem { Text = "Občanský průkaz bez strojově čitelných údajů", Value = enDruhDokladu.OP.ToString(), Selected = (defaultValue == enDruhDokladu.OP.ToString()) },
                new SelectListItem { Text = "Cestovní pas", Value = enDruhDokladu.P.ToString(), Selected = (defaultValue == enDruhDokladu.P.ToString()) },
                new SelectListItem { Text = "Cestovní průkaz", Value = enDruhDokladu.CA.ToString() , Selected = (defaultValue == enDruhDokladu.CA.ToString())},
                new SelectListItem { Text = "Pobytový štítek", Value = enDruhDokladu.PS.ToString(), Selected = (defaultValue == enDruhDokladu.PS.ToString()) },
                new SelectListItem { Text = "Povolení k pobytu", Value = enDruhDokladu.IR.ToString() , Selected = (defaultValue == enDruhDokladu.IR.ToString())},
                new SelectListItem { Text = "Vízový štítek", Value = enDruhDokladu.VS.ToString() , Selected = (defaultValue == enDruhDokladu.VS.ToString())},
                new SelectListItem { Text = "Povolení k pobytu (knížka)", Value = enDruhDokladu.IX.ToString() , Selected = (defaultValue == enDruhDokladu.IX.ToString())},
                new SelectListItem { Text = "Potvrzení o přechodném pobytu/osvědčení o registraci", Value = enDruhDokladu.IE.ToString() , Selected = (defaultValue == enDruhDokladu.IE.ToString())},
            };
        }

        public static string GetDoklad(RobNetDoklad[] dokladList, string dokladTyp)
        {
            if (dokladList != null)
                foreach (RobNetDoklad doklad in dokladList)
                {
                    // Only the first document of the requested kind is used. A null array or no
                    // match gives an empty string.
                    if (doklad.DruhDokladu == dokladTyp)
                        return doklad.CisloDokladu;
                }
            return string.Empty;
        }

        public static string GetPlatnost(RobNetDoklad[] dokladList, string dokladTyp)
        {
            if (dokladList != null)
                foreach (RobNetDoklad doklad in dokladList)
                {
                    // The first document of the kind that has an expiry date wins. The date is
                    // formatted without leading zeros, for example 5.3.2024.
                    if (doklad.DruhDokladu == dokladTyp)
                        if (doklad.PlatnostDo != null)
                            return doklad.PlatnostDo.Value.ToString("d.M.yyyy");
                }
            return string.Empty;
        }

        /// <summary>
        /// Only five document kinds are mapped. OP, CA, IX and IE, which the drop-down also offers,
        /// give null.
        /// </summary>
        public static enDruhDokladu? ConvertStrToDoklad(string dokladTyp)
        {
            switch (dokladTyp)
            {
                case "ID":
                    return enDruhDokladu.ID;
                case "IR":
                    return enDruhDokladu.IR;
                case "P":
                    return enDruhDokladu.P;
                case "PS":
                    return enDruhDokladu.PS;
                case "VS":
                    return enDruhDokladu.VS;
                default:
                    return null;
            }
        }

        public static string GetTypCislaDomovniho(RuianNetAdresa adresa)
        {
            if (adresa != null)
            {
                int typCislaDomovniho;
                // Underscores are removed from the enum name before parsing, so a member written
                // as _1 parses as 1. A name that is still not numeric gives an empty string.
                if (Int32.TryParse(adresa.TypCislaDomovniho.ToString().Replace("_", ""), out typCislaDomovniho))
                    return ((EnTypCislaDomovniho)typCislaDomovniho).ToString();
            }
            return string.Empty;
        }

        public static string AiseoGetTypCislaDomovniho(string adresa)
        {
            int typCislaDomovniho;
            // This is the string variant of GetTypCislaDomovniho. It takes the type name directly
            // and follows the same parsing rules.
            if (adresa != null && Int32.TryParse(adresa.ToString().Replace("_", ""), out typCislaDomovniho))
                return ((EnTypCislaDomovniho)typCislaDomovniho).ToString();
            return string.Empty;
        }

        public static string ConvertEmptyNo(Nullable<int> number)
        {
            // Both null and zero are shown as empty. This suits house numbers, where 0 means none.
            if (number != null && number != 0)
                return number.ToString();
            else
                return string.Empty;
        }

        public static string GetDateStr(Nullable<DateTime> date)
        {
            // DateTime.MinValue (1.1.0001) is treated like null and shown as empty.
            if (date == null || DateTime.Compare(date.Value, new DateTime(1, 1, 1)) == 0)
                return string.Empty;
            // The format is fixed as dd.MM.yyyy with leading zeros, for example 05.03.2024. The
            // date separator may still follow the current culture.
            return Convert.ToDateTime(date).ToString("dd.MM.yyyy");
        }

        public static string GetCountryName(string kodZeme)
        {
            if (!string.IsNullOrWhiteSpace(kodZeme))
            {
                CountryListInit();
                // The input may hold several codes separated by commas, for example "203, 703".
                // Blank items and unknown or non-numeric codes are skipped, and the remaining
                // names are joined with ", ".
                var odkazNaKodZeme = kodZeme.Split(',').Select(k => k.Trim()).Where(k => !string.IsNullOrWhiteSpace(k)).ToList();
                var result = new System.Collections.Generic.List<string>();
                foreach (var item in odkazNaKodZeme)
                {
                    int ciselnyKod;
                    if (int.TryParse(item, out ciselnyKod) && _countryList.ContainsKey(ciselnyKod))
                        result.Add(_countryList[ciselnyKod]);
                }
                return String.Join(", ", result);
            }
            return string.Empty;
        }

        public static string GetTypOsoby(Nullable<int> typOsoby)
        {
            // Null gives null, but a non-null unknown code gives an empty string. Callers can use
            // this to tell the two cases apart.
            if (typOsoby != null)
                switch (typOsoby)
                {
                    case 1:
                        return "Fyzická osoba";
                    case 2:
                        return "Právnická osoba";
                    default:
                        return "";
                }
            return null;
        }
        public static string GetPravniForma(Nullable<int> kodFormy)
        {
            if (kodFormy != null)
            {
                PravniFormaListInit();
                // The code must exist in the table. The dictionary indexer throws
                // KeyNotFoundException for an unknown key.
                return _pravniFormaList[(int)kodFormy];
            }
            return null;
        }

        public static string GetOkres(Nullable<int> kodOkresu)
        {
            if (kodOkresu != null)
            {
                OkresListInit();
                // An unknown district code throws KeyNotFoundException, because this uses the
                // indexer rather than TryGetValue.
                return _okresList[(int)kodOkresu];
            }
            return null;
        }

        public static string GetObec(Nullable<int> kodObce)
        {
            if (kodObce != null)
            {
                ObecListInit();
                // An unknown municipality code throws KeyNotFoundException.
                return _obecList[(int)kodObce];
            }
            return null;
        }

        public static string GetTypStatutare(RosNetStatutarniOrgan statutar)
        {
            if (statutar != null)
                if (statutar.StatutarniOrganAifo != null)
                    return StatutarTyp.Obyvatel.ToString();
                else if (statutar.StatutarniOrganIco != null)
                    return StatutarTyp.Podnikající_osoba.ToString().Replace("_", " ") + "  IČO  " + statutar.StatutarniOrganIco;
                else return StatutarTyp.Ostatní.ToString();

            return null;
        }
        public static string GetEnumDescription(Enum enumValue)
        {
            var enumValueStr = enumValue.ToString();
            // GetField must find a public field with this name. A value with no named member, such
            // as an undefined cast or a flags combination, makes field null and the next line
            // throws.
            var field = enumValue.GetType().GetField(enumValueStr);
            var descriptionAttributes = (DescriptionAttribute[])field.GetCustomAttributes(typeof(DescriptionAttribute), false);
            if ((descriptionAttributes != null) && (descriptionAttributes.Length > 0))
            {
                return descriptionAttributes[0].Description;
            }
            return enumValueStr;
        }

        public static string GetTypDS(string typDS)
        {
            int typDSI;
            if (Int32.TryParse(typDS, out typDSI))
                return typDS + " - " + GetEnumDescription((DSTyp)typDSI);
            return typDS;
        }
        private static void CountryListInit()
        {
            // The table is built once on first use and then reused by every request for the
            // lifetime of the application domain.
            if (_countryList == null)
            {
                _countryList = new System.Collections.Generic.Dictionary<int, string>();
                _countryList.Add(4, "Afghánistán");
                _countryList.Add(8, "Albánie");
                _countryList.Add(10, "Antarktida");
                _countryList.Add(12, "Alžírsko");
                _countryList.Add(16, "Americká Samoa");
                _countryList.Add(20, "Andorra");
                _countryList.Add(24, "Angola");
                _countryList.Add(28, "Antigua a Barbuda");
                _countryList.Add(31, "Ázerbájdžán");
                _countryList.Add(32, "Argentina");
                _countryList.Add(36, "Austrálie");
                _countryList.Add(40, "Rakousko");
                _countryList.Add(44, "Bahamy");
                _countryList.Add(48, "Bahrajn");
                _countryList.Add(50, "Bangladéš");
                _countryList.Add(51, "Arménie");
                _countryList.Add(52, "Barbados");
                _countryList.Add(56, "Belgie");
                _countryList.Add(60, "Bermudy");
                _countryList.Add(64, "Bhútán");
                _countryList.Add(68, "Mnohonárodní stát Bolívie");
                _countryList.Add(70, "Bosna a Hercegovina");
                _countryList.Add(72, "Botswana");
                _countryList.Add(74, "Bouvetův ostrov");
                _countryList.Add(76, "Brazílie");
                _countryList.Add(84, "Belize");
                _countryList.Add(86, "Britské indickooceánské území");
                _countryList.Add(90, "Šalomounovy ostrovy");
                _countryList.Add(92, "Britské Panenské ostrovy");
                _countryList.Add(95, "Kosovo");
                _countryList.Add(96, "Brunej Darussalam");
                _countryList.Add(100, "Bulharsko");
                _countryList.Add(104, "Myanma");
                _countryList.Add(108, "Burundi");
                _countryList.Add(112, "Bělorusko");
                _countryList.Add(116, "Kambodža");
                _countryList.Add(120, "Kamerun");
                _countryList.Add(124, "Kanada");
                _countryList.Add(132, "Kapverdy");
                _countryList.Add(136, "Kajmanské ostrovy");
                _countryList.Add(140, "Středoafrická republika");
                _countryList.Add(144, "Srí Lanka");
                _countryList.Add(148, "Čad");
                _countryList.Add(152, "Chile");
                _countryList.Add(156, "Čína");
                _countryList.Add(158, "Tchaj-wan (čínská provincie)");
                _countryList.Add(162, "Vánoční ostrov");
                _countryList.Add(166, "Kokosové (Keelingovy) ostrovy");
                _countryList.Add(170, "Kolumbie");
                _countryList.Add(174, "Komory");
                _countryList.Add(175, "Mayotte");
                _countryList.Add(178, "Kongo, republika");
                _countryList.Add(180, "Kongo, demokratická republika");
                _countryList.Add(184, "Cookovy ostrovy");
                _countryList.Add(188, "Kostarika");
                _countryList.Add(191, "Chorvatsko");
                _countryList.Add(192, "Kuba");
                _countryList.Add(196, "Kypr");
                _countryList.Add(203, "Česká republika");
                _countryList.Add(204, "Benin");
                _countryList.Add(208, "Dánsko");
                _countryList.Add(212, "Dominika");
                _countryList.Add(214, "Dominikánská republika");
                _countryList.Add(218, "Ekvádor");
                _countryList.Add(222, "Salvador");
                _countryList.Add(226, "Rovníková Guinea");
                _countryList.Add(231, "Etiopie");
                _countryList.Add(232, "Eritrea");
                _countryList.Add(233, "Estonsko");
                _countryList.Add(234, "Faerské ostrovy");
                _countryList.Add(238, "Falklandské ostrovy (Malvíny)");
                _countryList.Add(239, "Jižní Georgie a Jižní Sandwichovy ostrovy");
                _countryList.Add(242, "Fidži");
                _countryList.Add(246, "Finsko");
                _countryList.Add(248, "Alandské ostrovy");
                _countryList.Add(250, "Francie");
                _countryList.Add(254, "Francouzská Guyana");
                _countryList.Add(258, "Francouzská Polynésie");
                _countryList.Add(260, "Francouzská jižní území");
                _countryList.Add(262, "Džibutsko");
                _countryList.Add(266, "Gabon");
                _countryList.Add(268, "Gruzie");
                _countryList.Add(270, "Gambie");
                _countryList.Add(275, "Palestinské území (okupované)");
                _countryList.Add(276, "Německo");
                _countryList.Add(288, "Ghana");
                _countryList.Add(292, "Gibraltar");
                _countryList.Add(296, "Kiribati");
                _countryList.Add(300, "Řecko");
                _countryList.Add(304, "Grónsko");
                _countryList.Add(308, "Grenada");
                _countryList.Add(312, "Guadeloupe");
                _countryList.Add(316, "Guam");
                _countryList.Add(320, "Guatemala");
                _countryList.Add(324, "Guinea");
                _countryList.Add(328, "Guyana");
                _countryList.Add(332, "Haiti");
                _countryList.Add(334, "Heardův ostrov a McDonaldovy ostrovy");
                _countryList.Add(336, "Svatý stolec (Vatikánský městský stát)");
                _countryList.Add(340, "Honduras");
                _countryList.Add(344, "Hongkong");
                _countryList.Add(348, "Maďarsko");
                _countryList.Add(352, "Island");
                _countryList.Add(356, "Indie");
                _countryList.Add(360, "Indonésie");
                _countryList.Add(364, "Írán (islámská republika)");
                _countryList.Add(368, "Irák");
                _countryList.Add(372, "Irsko");
                _countryList.Add(376, "Izrael");
                _countryList.Add(380, "Itálie");
                _countryList.Add(384, "Pobřeží Slonoviny");
                _countryList.Add(388, "Jamajka");
                _countryList.Add(392, "Japonsko");
                _countryList.Add(398, "Kazachstán");
                _countryList.Add(400, "Jordánsko");
                _countryList.Add(404, "Keňa");
                _countryList.Add(408, "Korea, lidově demokratická republika");
                _countryList.Add(410, "Korejská republika");
                _countryList.Add(414, "Kuvajt");
                _countryList.Add(417, "Kyrgyzstán");
                _countryList.Add(418, "Laoská lidově demokratická republika");
                _countryList.Add(422, "Libanon");
                _countryList.Add(426, "Lesotho");
                _countryList.Add(428, "Lotyšsko");
                _countryList.Add(430, "Libérie");
                _countryList.Add(434, "Libye");
                _countryList.Add(438, "Lichtenštejnsko");
                _countryList.Add(440, "Litva");
                _countryList.Add(442, "Lucembursko");
                _countryList.Add(446, "Macao");
                _countryList.Add(450, "Madagaskar");
                _countryList.Add(454, "Malawi");
                _countryList.Add(458, "Malajsie");
                _countryList.Add(462, "Maledivy");
                _countryList.Add(466, "Mali");
                _countryList.Add(470, "Malta");
                _countryList.Add(474, "Martinik");
                _countryList.Add(478, "Mauritánie");
                _countryList.Add(480, "Mauricius");
                _countryList.Add(484, "Mexiko");
                _countryList.Add(492, "Monako");
                _countryList.Add(496, "Mongolsko");
                _countryList.Add(498, "Moldavská republika");
                _countryList.Add(499, "Černá Hora");
                _countryList.Add(500, "Montserrat");
                _countryList.Add(504, "Maroko");
                _countryList.Add(508, "Mosambik");
                _countryList.Add(512, "Omán");
                _countryList.Add(516, "Namibie");
                _countryList.Add(520, "Nauru");
                _countryList.Add(524, "Nepál");
                _countryList.Add(528, "Nizozemsko");
                _countryList.Add(531, "Curaçao");
                _countryList.Add(533, "Aruba");
                _countryList.Add(534, "Svatý Martin (nizozemská část)");
                _countryList.Add(535, "Bonaire, Svatý Eustach a Saba");
                _countryList.Add(540, "Nová Kaledonie");
                _countryList.Add(548, "Vanuatu");
                _countryList.Add(554, "Nový Zéland");
                _countryList.Add(558, "Nikaragua");
                _countryList.Add(562, "Niger");
                _countryList.Add(566, "Nigérie");
                _countryList.Add(570, "Niue");
                _countryList.Add(574, "Ostrov Norfolk");
                _countryList.Add(578, "Norsko");
                _countryList.Add(580, "Ostrovy Severní Mariany");
                _countryList.Add(581, "Menší odlehlé ostrovy USA");
                _countryList.Add(583, "Mikronésie, federativní státy");
                _countryList.Add(584, "Marshallovy ostrovy");
                _countryList.Add(585, "Palau");
                _countryList.Add(586, "Pákistán");
                _countryList.Add(591, "Panama");
                _countryList.Add(598, "Papua Nová Guinea");
                _countryList.Add(600, "Paraguay");
                _countryList.Add(604, "Peru");
                _countryList.Add(608, "Filipíny");
                _countryList.Add(612, "Pitcairn");
                _countryList.Add(616, "Polsko");
                _countryList.Add(620, "Portugalsko");
                _countryList.Add(624, "Guinea-Bissau");
                _countryList.Add(626, "Východní Timor");
                _countryList.Add(630, "Portoriko");
                _countryList.Add(634, "Katar");
                _countryList.Add(638, "Réunion");
                _countryList.Add(642, "Rumunsko");
                _countryList.Add(643, "Ruská federace");
                _countryList.Add(646, "Rwanda");
                _countryList.Add(652, "Svatý Bartoloměj");
                _countryList.Add(654, "Svatá Helena, Ascension a Tristan da Cunha");
                _countryList.Add(659, "Svatý Kryštof a Nevis");
                _countryList.Add(660, "Anguilla");
                _countryList.Add(662, "Svatá Lucie");
                _countryList.Add(663, "Svatý Martin (francouzská část)");
                _countryList.Add(666, "Saint Pierre a Miquelon");
                _countryList.Add(670, "Svatý Vincenc a Grenadiny");
                _countryList.Add(674, "San Marino");
                _countryList.Add(678, "Svatý Tomáš a Princův ostrov");
                _countryList.Add(682, "Saúdská Arábie");
                _countryList.Add(686, "Senegal");
                _countryList.Add(688, "Srbsko");
                _countryList.Add(690, "Seychely");
                _countryList.Add(694, "Sierra Leone");
                _countryList.Add(702, "Singapur");
                _countryList.Add(703, "Slovensko");
                _countryList.Add(704, "Vietnam");
                _countryList.Add(705, "Slovinsko");
                _countryList.Add(706, "Somálsko");
                _countryList.Add(710, "Jižní Afrika");
                _countryList.Add(716, "Zimbabwe");
                _countryList.Add(724, "Španělsko");
                _countryList.Add(728, "Jižní Súdán");
                _countryList.Add(729, "Súdán");
                _countryList.Add(732, "Západní Sahara");
                _countryList.Add(740, "Surinam");
                _countryList.Add(744, "Svalbard a Jan Mayen");
                _countryList.Add(748, "Svazijsko");
                _countryList.Add(752, "Švédsko");
                _countryList.Add(756, "Švýcarsko");
                _countryList.Add(760, "Syrská arabská republika");
                _countryList.Add(762, "Tádžikistán");
                _countryList.Add(764, "Thajsko");
                _countryList.Add(768, "Togo");
                _countryList.Add(772, "Tokelau");
                _countryList.Add(776, "Tonga");
                _countryList.Add(780, "Trinidad a Tobago");
                _countryList.Add(784, "Spojené arabské emiráty");
                _countryList.Add(788, "Tunisko");
                _countryList.Add(792, "Turecko");
                _countryList.Add(795, "Turkmenistán");
                _countryList.Add(796, "Ostrovy Turks a Caicos");
                _countryList.Add(798, "Tuvalu");
                _countryList.Add(800, "Uganda");
                _countryList.Add(804, "Ukrajina");
                _countryList.Add(807, "Makedonie, bývalá jugoslávská republika");
                _countryList.Add(818, "Egypt");
                _countryList.Add(826, "Spojené království");
                _countryList.Add(831, "Guernsey");
                _countryList.Add(832, "Jersey");
                _countryList.Add(833, "Ostrov Man");
                _countryList.Add(834, "Tanzanská sjednocená republika");
                _countryList.Add(840, "Spojené státy");
                _countryList.Add(850, "Americké Panenské ostrovy");
                _countryList.Add(854, "Burkina Faso");
                _countryList.Add(858, "Uruguay");
                _countryList.Add(860, "Uzbekistán");
                _countryList.Add(862, "Bolívarovská republika Venezuela");
                _countryList.Add(876, "Wallis a Futuna");
                _countryList.Add(882, "Samoa");
                _countryList.Add(887, "Jemen");
                _countryList.Add(894, "Zambie"); 
            }
        }
    }
}
