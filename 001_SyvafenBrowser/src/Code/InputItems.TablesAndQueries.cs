/*
 * Holds lookup and data helpers for InputItems. Two methods fill static code-to-description
 * dictionaries, and a third only creates an empty one. FillSelectItemList turns a two-column query
 * result into drop-down items with a blank first entry. GetData and GetScalar run raw SQL text
 * against the STATISTIKA storage and wrap any failure in a DataException, and getRoman turns a
 * positive integer into Roman numerals by greedy subtraction. Each dictionary stays null until its
 * Init method runs, and each Init method fills only when its field is still null, so repeated
 * calls return at once.
 */
using Syvafen.Core.Data;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using System.Text;
using System.Web;
using System.Web.Mvc;

namespace Syvafen.Browser.Code
{
    public static partial class InputItems
    {
        /// <summary>
        /// Builds the first lookup, keyed by an integer code with a Czech description as the value.
        /// The null check makes this a one-time fill: the first call creates and populates the
        /// dictionary, and later calls do nothing. Dictionary.Add throws ArgumentException on a
        /// repeated key, so a new entry added here must not reuse an existing code.
        /// </summary>
        private static void PravniFormaListInit()
        {
            if (_pravniFormaList == null)
            {
                _pravniFormaList = new Dictionary<int, string>();
                _pravniFormaList.Add(100, "Podnikající fyzická osoba tuzemská");
                _pravniFormaList.Add(111, "Veřejná obchodní společnost");
                _pravniFormaList.Add(112, "Společnost s ručením omezeným");
                _pravniFormaList.Add(113, "Společnost komanditní");
                _pravniFormaList.Add(114, "Společnost komanditní na akcie");
                _pravniFormaList.Add(115, "Společný podnik");
                _pravniFormaList.Add(116, "Zájmové sdružení");
                _pravniFormaList.Add(117, "Nadace");
                _pravniFormaList.Add(118, "Nadační fond");
                _pravniFormaList.Add(121, "Akciová společnost");
                _pravniFormaList.Add(131, "Svépomocné zemědělské družstvo");
                _pravniFormaList.Add(141, "Obecně prospěšná společnost ");
                _pravniFormaList.Add(145, "Společenství vlastníků jednotek ");
                _pravniFormaList.Add(151, "Komoditní burza");
                _pravniFormaList.Add(152, "Garanční fond obchodníků s cennými papíry");
                _pravniFormaList.Add(201, "Zemědělské družstvo");
                _pravniFormaList.Add(205, "Družstvo");
                _pravniFormaList.Add(211, "Družstevní podnik zemědělský");
                _pravniFormaList.Add(231, "Výrobní družstvo");
                _pravniFormaList.Add(232, "Spotřební družstvo");
                _pravniFormaList.Add(233, "Bytové družstvo");
                _pravniFormaList.Add(234, "Jiné družstvo");
                _pravniFormaList.Add(241, "Družstevní podnik (s 1 zakladatelem)");
                _pravniFormaList.Add(242, "Společný podnik (s více zakladateli)");
                _pravniFormaList.Add(251, "Zájmová organizace družstev");
                _pravniFormaList.Add(261, "Společná zájmová organizace družstev");
                _pravniFormaList.Add(301, "Státní podnik");
                _pravniFormaList.Add(302, "Národní podnik");
                _pravniFormaList.Add(311, "Státní banka československá");
                _pravniFormaList.Add(312, "Banka-státní peněžní ústav");
                _pravniFormaList.Add(313, "Česká národní banka");
                _pravniFormaList.Add(314, "Česká konsolidační agentura");
                _pravniFormaList.Add(325, "Organizační složka státu");
                _pravniFormaList.Add(326, "Stálý rozhodčí soud");
                _pravniFormaList.Add(331, "Příspěvková organizace zřízená územním samosprávným celkem");
                _pravniFormaList.Add(332, "Státní příspěvková organizace ze zákona");
                _pravniFormaList.Add(333, "Státní příspěvková organizace ostatní");
                _pravniFormaList.Add(341, "Státní hospodářská organizace řízená okresním úřadem");
                _pravniFormaList.Add(343, "Obecní podnik");
                _pravniFormaList.Add(351, "Československé státní dráhy-státní organizace");
                _pravniFormaList.Add(352, "Správa železniční dopravní cesty, státní organizace");
                _pravniFormaList.Add(353, "Rada pro veřejný dohled nad auditem");
                _pravniFormaList.Add(361, "Veřejnoprávní instituce");
                _pravniFormaList.Add(362, "Česká tisková kancelář");
                _pravniFormaList.Add(381, "Státní fond ze zákona");
                _pravniFormaList.Add(382, "Státní fond ze zákona nezapisující se do obchodního rejstříku");
                _pravniFormaList.Add(391, "Zdravotní pojišťovna (mimo VZP)");
                _pravniFormaList.Add(392, "Všeobecná zdravotní pojišťovna");
                _pravniFormaList.Add(401, "Sdružení mezinárodního obchodu");
                _pravniFormaList.Add(411, "Podnik se zahraniční majetkovou účastí");
                _pravniFormaList.Add(421, "Organizační složka zahraniční právnické osoby");
                _pravniFormaList.Add(422, "Organizační složka zahraničního nadačního fondu");
                _pravniFormaList.Add(423, "Organizační složka zahraniční nadace");
                _pravniFormaList.Add(424, "Zahraniční fyzická osoba ");
                _pravniFormaList.Add(425, "Organizační složka zahraniční fyzické osoby");
                _pravniFormaList.Add(441, "Podnik zahraničního obchodu");
                _pravniFormaList.Add(442, "Účelová zahraničně obchodní organizace");
                _pravniFormaList.Add(501, "Odštěpný závod");
                _pravniFormaList.Add(521, "Samostatná drobná provozovna (obecního úřadu)");
                _pravniFormaList.Add(601, "Vysoká škola (veřejná, státní)");
                _pravniFormaList.Add(641, "Školská právnická osoba");
                _pravniFormaList.Add(661, "Veřejná výzkumná instituce ");
                _pravniFormaList.Add(671, "Veřejné neziskové ústavní zdravotnické zařízení ");
                _pravniFormaList.Add(701, "Občanské sdružení");
                _pravniFormaList.Add(703, "Odborová organizace a organizace zaměstnavatelů");
                _pravniFormaList.Add(704, "Zvláštní organizace pro zastoupení českých zájmů v mezinárodních nevládních organizacích");
                _pravniFormaList.Add(705, "Podnik nebo hospodářské zařízení sdružení");
                _pravniFormaList.Add(711, "Politická strana, politické hnutí");
                _pravniFormaList.Add(715, "Podnik nebo hospodářské zařízení politické strany");
                _pravniFormaList.Add(721, "Církve a náboženské společnosti");
                _pravniFormaList.Add(722, "Evidované církevní právnické osoby");
                _pravniFormaList.Add(723, "Svazy církví a náboženských společností");
                _pravniFormaList.Add(731, "Organizační jednotka občanského sdružení");
                _pravniFormaList.Add(733, "Organizační jednotka odborové organizace a organizace zaměstnavatelů");
                _pravniFormaList.Add(734, "Organizační jednotka zvláštní organizace pro zastoupení českých zájmů v mezinárodních nevládních organizacích");
                _pravniFormaList.Add(741, "Samosprávná stavovská organizace (profesní komora) ");
                _pravniFormaList.Add(745, "Komora (hospodářská, agrární)");
                _pravniFormaList.Add(751, "Zájmové sdružení právnických osob");
                _pravniFormaList.Add(761, "Honební společenstvo");
                _pravniFormaList.Add(771, "Dobrovolný svazek obcí");
                _pravniFormaList.Add(801, "Obec");
                _pravniFormaList.Add(804, "Kraj");
                _pravniFormaList.Add(805, "Regionální rada regionu soudržnosti");
                _pravniFormaList.Add(811, "Městská část hlavního města Prahy");
                _pravniFormaList.Add(921, "Mezinárodní nevládní organizace");
                _pravniFormaList.Add(922, "Organizační jednotka mezinárodní nevládní organizace ");
                _pravniFormaList.Add(931, "Evropské hospodářské zájmové sdružení");
                _pravniFormaList.Add(932, "Evropská společnost");
                _pravniFormaList.Add(933, "Evropská družstevní společnost");
                _pravniFormaList.Add(941, "Evropské seskupení pro územní spolupráci");
            }
        }

        // The municipality code table is not among the sources: the table starts empty, so GetObec throws
        // KeyNotFoundException for every code and its callers keep the code as it came.
        private static void ObecListInit()
        {
            if (_obecList == null)
                _obecList = new Dictionary<int, string>();
        }

        /// <summary>
        /// Builds the second lookup in the same one-time way. The four-digit codes are grouped by
        /// their first two digits, with blank lines separating the groups; 3100 forms a group of
        /// one.
        /// </summary>
        private static void OkresListInit()
        {
            if (_okresList == null)
            {
                _okresList = new Dictionary<int, string>();

                _okresList.Add(3100, "Hlavní město Praha");

                _okresList.Add(3201, "Benešov");
                _okresList.Add(3202, "Beroun");
                _okresList.Add(3203, "Kladno");
                _okresList.Add(3204, "Kolín");
                _okresList.Add(3205, "Kutná Hora");
                _okresList.Add(3206, "Mělník");
                _okresList.Add(3207, "Mladá Boleslav");
                _okresList.Add(3208, "Nymburk");
                _okresList.Add(3209, "Praha-východ");
                _okresList.Add(3210, "Praha-západ");
                _okresList.Add(3211, "Příbram");
                _okresList.Add(3212, "Rakovník");

                _okresList.Add(3301, "České Budějovice");
                _okresList.Add(3302, "Český Krumlov");
                _okresList.Add(3303, "Jindřichův Hradec");
                _okresList.Add(3304, "Pelhřimov");
                _okresList.Add(3305, "Písek");
                _okresList.Add(3306, "Prachatice");
                _okresList.Add(3307, "Strakonice");
                _okresList.Add(3308, "Tábor");

                _okresList.Add(3401, "Domažlice");
                _okresList.Add(3402, "Cheb");
                _okresList.Add(3403, "Karlovy Vary");
                _okresList.Add(3404, "Klatovy");
                _okresList.Add(3405, "Plzeň-město");
                _okresList.Add(3406, "Plzeň-jih");
                _okresList.Add(3407, "Plzeň-sever");
                _okresList.Add(3408, "Rokycany");
                _okresList.Add(3409, "Sokolov");
                _okresList.Add(3410, "Tachov");

                _okresList.Add(3501, "Česká Lípa");
                _okresList.Add(3502, "Děčín");
                _okresList.Add(3503, "Chomutov");
                _okresList.Add(3504, "Jablonec nad Nisou");
                _okresList.Add(3505, "Liberec");
                _okresList.Add(3506, "Litoměřice");
                _okresList.Add(3507, "Louny");
                _okresList.Add(3508, "Most");
                _okresList.Add(3509, "Teplice");
                _okresList.Add(3510, "Ústí nad Labem");

                _okresList.Add(3601, "Havlíčkův Brod");
                _okresList.Add(3602, "Hradec Králové");
                _okresList.Add(3603, "Chrudim");
                _okresList.Add(3604, "Jičín");
                _okresList.Add(3605, "Náchod");
                _okresList.Add(3606, "Pardubice");
                _okresList.Add(3607, "Rychnov nad Kněžnou");
                _okresList.Add(3608, "Semily");
                _okresList.Add(3609, "Svitavy");
                _okresList.Add(3610, "Trutnov");
                _okresList.Add(3611, "Ústí nad Orlicí");

                _okresList.Add(3701, "Blansko");
                _okresList.Add(3702, "Brno-město");
                _okresList.Add(3703, "Brno-venkov");
                _okresList.Add(3704, "Břeclav");
                _okresList.Add(3705, "Zlín");
                _okresList.Add(3706, "Hodonín");
                _okresList.Add(3707, "Jihlava");
                _okresList.Add(3708, "Kroměříž");
                _okresList.Add(3709, "Prostějov");
                _okresList.Add(3710, "Třebíč");
                _okresList.Add(3711, "Uherské Hradiště");
                _okresList.Add(3712, "Vyškov");
                _okresList.Add(3713, "Znojmo");
                _okresList.Add(3714, "Žďár nad Sázavou");

                _okresList.Add(3801, "Bruntál");
                _okresList.Add(3802, "Frýdek-Místek");
                _okresList.Add(3803, "Karviná");
                _okresList.Add(3804, "Nový Jičín");
                _okresList.Add(3805, "Olomouc");
                _okresList.Add(3806, "Opava");
                _okresList.Add(3807, "Ostrava-město");
                _okresList.Add(3808, "Přerov");
                _okresList.Add(3809, "Šumperk");
                _okresList.Add(3810, "Vsetín");
                _okresList.Add(3811, "Jeseník");
            }
        }

        /// <summary>
        /// Builds drop-down items from a query. Column 0 of each row becomes the Value and column 1
        /// the Text, so the SQL must return at least two columns or the row indexer throws
        /// IndexOutOfRangeException. defaultValue is compared as a string with column 0 after
        /// ToString. For defaultValue "112", the row whose first column is 112 is marked Selected,
        /// while "0112" would match nothing.
        /// </summary>
        private static List<SelectListItem> FillSelectItemList(string sql, string defaultValue)
        {
            List<SelectListItem> list = new List<SelectListItem>();

            DataTable dt = GetData(sql);

            // A blank item always comes first. It is marked selected only when defaultValue is
            // exactly "0", so null or "" leave it unselected, and then no item is selected unless
            // a row matches.
            list.Add(new SelectListItem()
            {
                Text = "",
                Value = "",
                Selected = (defaultValue == "0")
            });

            // With no table, the result holds only the blank item.
            if (dt != null)
            {
                foreach (DataRow row in dt.Rows)
                {
                    list.Add(new SelectListItem()
                    {
                        Value = row[0].ToString(),
                        Text = row[1].ToString(),
                        Selected = (defaultValue == row[0].ToString())
                    });
                }
            }
            return list;
        }   
        
        /// <summary>
        /// Runs sql unchanged as command text against the STATISTIKA storage, through a connector
        /// obtained on each call, and returns the connector's DataTable. Any exception raised while
        /// getting the connector, creating the command or reading is rethrown as a DataException
        /// with a fixed message and the original as InnerException. Callers therefore only need to
        /// catch DataException for read failures.
        /// </summary>
        public static DataTable GetData(string sql)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstanceforWeb(SQLConfig.enUloziste.STATISTIKA);
                OleDbCommand sqlCommand = dataConnector.GetNewCommand();
                // CommandType.Text makes the provider treat the string as a SQL statement rather
                // than a stored procedure or table name.
                sqlCommand.CommandType = CommandType.Text;

                sqlCommand.CommandText = sql;
                return (dataConnector.GetData(sqlCommand));
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při čtení dat z databáze", ex);
            }
        }

        /// <summary>
        /// Uses the same setup and error wrapping as GetData, but hands the command to the
        /// connector's scalar read. It returns that result uncast as object and leaves conversion
        /// to the caller.
        /// </summary>
        public static object GetScalar(string sql)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstanceforWeb(SQLConfig.enUloziste.STATISTIKA);
                OleDbCommand sqlCommand = dataConnector.GetNewCommand();
                sqlCommand.CommandType = CommandType.Text;

                sqlCommand.CommandText = sql;
                return ( dataConnector.GetScalar(sqlCommand) );
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při čtení dat z databáze", ex);
            }
        }

        /// <summary>
        /// Converts by greedy subtraction: walking the values from largest to smallest, it
        /// subtracts each one as many times as it fits and appends its symbol each time. For 1444,
        /// 1000 gives M leaving 444, 400 gives CD leaving 44, 40 gives XL leaving 4, and 4 gives
        /// IV, so the result is "MCDXLIV". Zero or a negative number skips the loop and returns an
        /// empty string.
        /// </summary>
        public static string getRoman(int number)
        {
            //create array of roman numberals and values
            string[] romanNumerals = { "M", "XM", "CM", "D", "XD", "CD", "C", "XC", "L", "XL", "X", "IX", "V", "IV", "I" };
            // Paired index by index with romanNumerals and sorted in descending order; the greedy
            // loop relies on that order, and the two arrays must stay the same length.
            int[] numeralValues = { 1000, 990, 900, 500, 490, 400, 100, 90, 50, 40, 10, 9, 5, 4, 1 };

            //output string builder and x
            StringBuilder str = new StringBuilder();
            int x = 0;

            // The final value is 1, so number reaches 0 by the last index at the latest. For
            // positive input, x therefore never runs past the arrays, and the loop ends as soon as
            // number is 0.
            while ((number > 0) || (numeralValues.Length == (x - 1)))
            {
                // Repeats one symbol while it still fits; for 3000, M is appended three times
                // before x moves on.
                while (number - numeralValues[x] >= 0)
                {
                    number -= numeralValues[x];
                    str.Append(romanNumerals[x]);
                }
                x++;
            }

            return str.ToString();
        }
    }
}
