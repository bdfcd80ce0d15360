/*
 * Reads a semicolon-separated CSV of addresses in code page 1250 and checks each row's VO number
 * against the UIR tables over ODBC, writing the outcome to a log file. NactiVO_csv appends a
 * header block to the log, delegates to NactiVOcsvAkce and then appends a footer holding either
 * the summary or the error text. NactiVOcsvAkce copies the municipality's addresses into a
 * temporary table and resolves each valid CSV row to an indexd. It resolves first by the central
 * register code and otherwise by matching names and numbers in the temporary table. It then
 * updates or inserts the uiriuo row for that index. The properties must be set before the call,
 * and Uzivatel's setter also decides testMode.
 */
namespace Syvafen.Fenix.UirTool
{
    using System;
    using System.Data;
    using System.Data.Odbc;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Text;

    /// <summary>
    /// ClassInterfaceType.None exposes no generated class interface to COM, so COM clients reach
    /// this class only through UirTool_Interface.
    /// </summary>
    [Guid("CDE82D26-0535-49D6-8522-8D75E9340209")]
    [ClassInterface(ClassInterfaceType.None)]
    public class VOfunc : UirTool_Interface
    {
        #region UirTool_Interface Members

        /// <summary>
        /// Set only through the Uzivatel setter. It enables logging of the temp-table SQL and adds
        /// the timing report to the summary, and it is passed on to SqlFunc and OraDropTbl.
        /// </summary>
        private bool testMode;// = false;
        /// <summary>
        /// Assigning this public field directly bypasses the Uzivatel setter, so testMode keeps its
        /// previous value.
        /// </summary>
        public string uzivatel;

        /// <summary>
        /// Width of the separator lines built below: 78 characters.
        /// </summary>
        private const short LL = 78;
        private const string ES = "";
        private const string NR = "\r\n";
        /// <summary>
        /// TypDb is validated with IndexOf against this string; the switch and the Oracle cleanup
        /// act on "M" and "O".
        /// </summary>
        private const string mozneTypyDB = "MO";

        private string LS = "".PadRight(LL, '-');
        private string LD = "".PadRight(LL, '=');
        /// <summary>
        /// NRL and NRDL start with CRLF so the separator always begins on a new line of the log.
        /// </summary>
        private string NRL = NR + "".PadRight(LL, '-');
        private string NRDL = NR + "".PadRight(LL, '=');

        /// <summary>
        /// ODBC connection string used for the main connection and again for dropping the Oracle
        /// temp table.
        /// </summary>
        public string connectString
        { get; set; }

        /// <summary>
        /// "M" builds the temp table with SELECT ... INTO, and "O" uses CREATE GLOBAL TEMPORARY
        /// TABLE and drops it afterwards.
        /// </summary>
        public string TypDb
        { get; set; }

        public string Uzivatel
        {
            get
            { return uzivatel; }

            set
            {
                uzivatel = value;
                // The comparison is exact and case-sensitive, so every other user name switches
                // testMode off.
                testMode = uzivatel == "testovaci_UZIVATEL-01";
            }
        }

        /// <summary>
        /// Inlined as text into the SQL Where clauses, and compared as a string with column 1 of
        /// each CSV row.
        /// </summary>
        public int kodObce
        { get; set; }

        public string nazevObce
        { get; set; }

        public string fileCsv
        { get; set; }

        /// <summary>
        /// Opened in append mode, so repeated runs accumulate in one log.
        /// </summary>
        public string fileLog
        { get; set; }

        /// <summary>
        /// On success, succesLog comes back as the summary from NactiVOcsvAkce; on failure it holds
        /// the accumulated error text. The using block closes the log even when an uncaught
        /// exception escapes, such as from reading the CSV.
        /// </summary>
        public bool NactiVO_csv(ref string succesLog)
        {
            bool isOK;

            isOK = true;

            using (StreamWriter wriLog = new StreamWriter(fileLog, true))
            {
                wriLog.WriteLine(
                            LD + NR +
                            "Začátek ověření VO v UIR" + NR + DateTime.Now.ToString() + "  Uživatel: " + uzivatel + NR +
                            "Obec: " + nazevObce + ", kód: " + kodObce + NR +
                            "Ze souboru: " + fileCsv + NRL
                            );

                isOK = NactiVOcsvAkce(ref succesLog, wriLog);


                // The footer shows succesLog in both cases and adds the "Přerušeno chybou" heading
                // only when isOK is false.
                wriLog.WriteLine(NRL + (isOK ? succesLog : NR + "! Přerušeno chybou: " + NR + succesLog) + NRL + "\r\nZe souboru: " + fileCsv + "\r\nKonec ověření VO v UIR. " + DateTime.Now.ToString() + NRDL);
            }

            return isOK;
        }
        #endregion

        /// <summary>
        /// Returns false early on an invalid TypDb, an empty temp table or any caught database or
        /// row error, appending the reason to succesLog. Only a run that reaches the end replaces
        /// succesLog with the summary.
        /// </summary>
        public bool NactiVOcsvAkce(ref string succesLog, StreamWriter wriLog)
        {
            bool isOK = true; // UIR prázdné -> ověřování se zastaví
            int pocetOverovanych = 0;
            int pocetChybnych = 0;
            int pocetNoveZaznamu = 0;
            int pocetCisChybnych = 0;
            int pocetKod_ObceChybnych = 0;
            int pocetCisloDomuChybnych = 0;
            string succesLogUIR = "";
            int rozdilVO = 0;
            // Collects timing lines for each phase; they reach the summary only in test mode.
            string celkovyCas = "Start: ";
            string tmpTbl;
            DateTime t0 = DateTime.Now;


            celkovyCas += t0.ToString();
            t0 = DateTime.Now;


            // IndexOf returns 0 for an empty TypDb, so the whitespace test is what rejects empty
            // or blank values here.
            if(mozneTypyDB.IndexOf(TypDb) == -1 || string.IsNullOrWhiteSpace(TypDb))
            {
                succesLog += "! - neplatná identifikace typu databáze: " + TypDb;
                wriLog.WriteLine("! - neplatná identifikace typu databáze: " + TypDb +NR+ LD);

                return false;
            }


            // The whole file is loaded into memory. This call is outside every try block, so a
            // missing or unreadable file throws out of the method.
            var lines = File.ReadAllLines(fileCsv, Encoding.GetEncoding(1250));


            var separatorCSV = ';';
            // With the header skipped, cisloRadku starts at 1, so the first data row is logged as
            // 00002, matching its line in the file.
            bool header = true; // kvůli hlavičce


            // The query is lazy: lines are split only inside the foreach below, so a short line's
            // IndexOutOfRangeException surfaces there and is caught by the connect handler. Rows
            // with 19 fields take their data from index 3 (CisloVO = ss[18]); any other count uses
            // index 2, so KodMO and KodCasti both read ss[2] and CisloVO reads ss[17].
            var dataCSV = from line in lines.Skip(header ? 1 : 0)
                        let ss = line.Split(separatorCSV)
                        let bk = ss.Length == 19 ? 3 : 2
                        select new
                                {
                                    KodRUIAN = ss[0],
                                    KodObce = ss[1],
                                    KodMO = ss[2],
                                    KodCasti = ss[bk],
                                    KodUlice = ss[bk + 1],
                                    CisloDomovni = ss[bk + 2],
                                    ZnakCislaDom = ss[bk + 3],
                                    CisloOrient = ss[bk + 4],
                                    ZnakCislaOrient = ss[bk + 5],
                                    KodCineloSO = ss[bk + 6],
                                    KodADM = ss[bk + 7],
                                    NazevObce = ss[bk + 8],
                                    NazevMO = ss[bk + 9],
                                    NazevMOMC = ss[bk + 10],
                                    NazevCasti = ss[bk + 11],
                                    NazevUlice = ss[bk + 12],
                                    TypSO = ss[bk + 13],
                                    JednoradAdresa = ss[bk + 14],
                                    CisloVO = ss[bk + 15]
                                };

            // Because parsing is deferred, this time covers only reading the file.
            celkovyCas += "\r\nNačtení CSV: \t\t\t" + (DateTime.Now - t0).ToString();
            t0 = DateTime.Now;


            // Disposing the connection closes it on every return inside the block, including the
            // early error returns.
            using (OdbcConnection ssql = new OdbcConnection(connectString))
            {
                int cisloRadku = header ? 1 : 0;

                // testy pro SQL konekci
                try
                {
                    ssql.Open();
                    // The server version is placed in front of the timing text so it heads the
                    // test-mode report.
                    celkovyCas = NRL + "\r\nServerVersion: " + ssql.ServerVersion + NR + celkovyCas;

                    celkovyCas += "\r\nOpen SQL: \t\t\t" + (DateTime.Now - t0).ToString();
                    t0 = DateTime.Now;



                    // This single command runs every statement below. Each step sets CommandText
                    // and clears Parameters before binding, because ODBC '?' placeholders are
                    // matched to parameters by position.
                    using (OdbcCommand command = new OdbcCommand
                    {
                        Connection = ssql
                    })
                    {
                        SqlTool.SqlFunc fsql = new SqlTool.SqlFunc(TypDb, command, testMode);

                        // temporární tabulky zůstávají viditelné pro IZS až "asi" do získání dalšího readeru na novém spojení se DB, pak se musí vytvářet stále nová tabulka
                        tmpTbl = fsql.rTmpTableName("TEMP_ROB_TOOLVS", ref succesLog, wriLog);

                        //Na konci Where je mezera, při přidávání za něj textu

                        string tmpZalozeni = "";
                        string tmpInto = "";
                        string tmpDotaz;

                        string tmpPodminka = "\r\n Where d.kobc =" + kodObce + " ";

                        // Both variants produce a temp table with the nine selected columns, which
                        // the per-row search later filters on.
                        switch (TypDb)
                        {
                            case "M":
                                tmpZalozeni = "";
                                tmpInto = $"\r\n Into { tmpTbl }";
                                break;

                            case "O":
                                tmpZalozeni = $"CREATE GLOBAL TEMPORARY TABLE { tmpTbl }" +
                                            "\r\n\t                    on commit preserve rows \r\n\t                    as  ";

                                tmpInto = "";
                                break;
                        }

                        // Inner joins keep only uirdat rows of this municipality that have
                        // matching part, locality, street and street-name rows, so an address
                        // lacking any of them cannot be found through the temp table.
                        tmpDotaz = tmpZalozeni + "\r\n Select  o.nazobc, m.nazmc, c.nazco, nu.nazuvp, d.cislod , d.indexd, znakdc, d.ciso, d.porc " + tmpInto +
                                 "\r\n FROM  uirdat d " +
                                 "\r\n                              Join uirzuj o on o.kobc=d.kobc" +
                                 "\r\n                              Join uirmc m on m.kmc=d.kmc and m.kobc = d.kobc" +
                                 "\r\n                              Join uirco c on c.kco=d.kco and c.kobc = d.kobc" +
                                 "\r\n                              Join uiruvp u on u.cuvp=d.cuvp and u.kobc = d.kobc" +
                                 "\r\n                              Join uirnuvp nu on nu.pcnuvp=u.pcnuvp " + tmpPodminka;


                        command.CommandText = tmpDotaz;

                        if (testMode)
                        {
                            wriLog.WriteLine("Tmp table: ---------------\r\n" + command.CommandText + NRL);
                        }

                        try
                        {
                            // Creates and fills the temp table; the count then stops the run
                            // before any CSV row is processed if the municipality has no data.
                            command.ExecuteNonQuery();

                            command.CommandText = "Select Count(*) From " + tmpTbl;

                            if (Convert.ToInt32(command.ExecuteScalar()) == 0)
                            {
                                succesLog += "! - žádná data v DB ke kontrole pro: " + nazevObce;
                                wriLog.WriteLine("! - žádná data v DB ke kontrole pro: " + nazevObce +NR+ LD);
                                return false;
                            }

                        }
                        catch (Exception e)
                        {
                            succesLog += "\r\n! - chyba tmp sql: \r\n" + e.Message;
                            wriLog.WriteLine(" - ! chyba tmp sql:\r\n" + e);
                            return false; // kvuli chybe
                        }

                        celkovyCas += "\r\nCrea tmpTbl: \t\t\t" + (DateTime.Now - t0).ToString();
                        t0 = DateTime.Now;


                        // Each row goes to exactly one branch, tested in this order: wrong
                        // municipality code, missing house number, missing VO number, otherwise
                        // verified.
                        foreach (var a in dataCSV)
                        {
                            string IndexDomu = null;

                            cisloRadku++;

                            // Pads the row number to five digits, e.g. 7 gives "00007".
                            var cisloRadkuText = string.Format("{0,5:D5}", cisloRadku);

                            // The comparison is textual, so a CSV code such as "0554" does not
                            // match kodObce 554 and the row is counted as invalid.
                            if (a.KodObce != kodObce.ToString())
                            {
                                pocetKod_ObceChybnych++;

                                wriLog.WriteLine(cisloRadkuText + " - neplatný kód obce !");
                            }
                            else if (string.IsNullOrWhiteSpace(a.CisloDomovni))
                            {
                                pocetCisloDomuChybnych++;
                                wriLog.WriteLine(cisloRadkuText + " - není uvedeno číslo domu !");
                            }
                            else if (string.IsNullOrWhiteSpace(a.CisloVO))
                            {
                                pocetCisChybnych++;
                                wriLog.WriteLine(cisloRadkuText + " - není uvedeno číslo VO pro: " + a.JednoradAdresa);
                            }
                            else
                            {
                                pocetOverovanych++;

                                command.Parameters.Clear();
                                // First attempt: direct lookup of the address by KodADM in uirdat,
                                // bound as a number when it parses.
                                command.CommandText = "Select indexd From uirdat Where kobc=" + kodObce + " AND id_centralni_reg=?";
                                PridejCislo(command, a.KodADM);

                                object Lindex = command.ExecuteScalar();
                                if(Lindex != null) { IndexDomu = Lindex.ToString(); }


                                if (IndexDomu == null)
                                {
                                    command.Parameters.Clear();
                                    // Fallback: builds the Where clause only from the non-empty
                                    // CSV fields. Parameters are added in the same order as their
                                    // '?' placeholders. Every condition ends with AND, and the
                                    // closing cislod condition completes the clause.
                                    string podminky = "";

                                    if (!string.IsNullOrWhiteSpace(a.NazevMOMC))
                                    {
                                        podminky += " nazmc = ? AND ";
                                        command.Parameters.AddWithValue("?", a.NazevMOMC);
                                    }

                                    if (!string.IsNullOrWhiteSpace(a.NazevCasti))
                                    {
                                        podminky += " nazco = ? AND ";
                                        command.Parameters.AddWithValue("?", a.NazevCasti);
                                    }

                                    if (!string.IsNullOrWhiteSpace(a.NazevUlice))
                                    {
                                        podminky += " nazuvp = ? AND ";
                                        command.Parameters.AddWithValue("?", a.NazevUlice);
                                    }

                                    if (!string.IsNullOrWhiteSpace(a.TypSO))
                                    {
                                        // This condition inlines its literal and adds no
                                        // parameter. "č.ev." maps to 'E' and any other non-empty
                                        // type maps to a space.
                                        podminky += " Upper(znakdc) = '" + (a.TypSO == "č.ev." ? 'E' : ' ') + "' AND ";
                                    }

                                    // The orientation number is used only when a street name is
                                    // also present.
                                    if (!(string.IsNullOrWhiteSpace(a.NazevUlice) || string.IsNullOrWhiteSpace(a.CisloOrient)))
                                    {
                                        podminky += " ciso = ? AND ";
                                        PridejCislo(command, a.CisloOrient);
                                    }

                                    // The orientation letter needs only an orientation number, so
                                    // porc can be filtered even when ciso was skipped for a
                                    // missing street.
                                    if (!(string.IsNullOrWhiteSpace(a.CisloOrient) || string.IsNullOrWhiteSpace(a.ZnakCislaOrient)))
                                    {
                                        podminky += " porc = ? AND ";
                                        command.Parameters.AddWithValue("?", a.ZnakCislaOrient);
                                    }

                                    podminky += " cislod = ?";
                                    PridejCislo(command, a.CisloDomovni);

                                    // The search runs on the temp table, which already holds only
                                    // this municipality's rows.
                                    command.CommandText = " Select  nazobc, nazmc, nazco, nazuvp, cislod , indexd, znakdc  From  " + tmpTbl + "\r\n  Where " + podminky;

                                    try
                                    {
                                        // Loading into a DataTable makes the row count available
                                        // and disposes the reader before the command is reused.
                                        using (DataTable inboundTable = new DataTable())
                                        {
                                            using (OdbcDataReader dataReader = command.ExecuteReader())
                                            {
                                                inboundTable.Load(dataReader);
                                            }

                                            // Zero rows count as "not found". More than one row is
                                            // only logged and not counted, and it leaves
                                            // IndexDomu null, so no update or insert happens
                                            // for that address.
                                            switch (inboundTable.Rows.Count)
                                            {
                                                case 0:
                                                    pocetChybnych++;
                                                    wriLog.WriteLine(cisloRadkuText + " - nenalezena adresa: " + a.JednoradAdresa);
                                                    break;

                                                case 1:
                                                    IndexDomu = inboundTable.Rows[0]["indexd"].ToString();
                                                    break;

                                                default:
                                                    wriLog.WriteLine(cisloRadkuText + " - nalezeno více záznamů pro adresu: " + a.JednoradAdresa);
                                                    foreach (DataRow row in inboundTable.Rows)
                                                    {
                                                        // Each duplicate is listed with trailing spaces
                                                        // trimmed from its columns.
                                                        wriLog.WriteLine(row["nazobc"].ToString().TrimEnd() + ", " + row["nazmc"].ToString().TrimEnd() + ", " + row["nazco"].ToString().TrimEnd() + ", " + row["nazuvp"].ToString().TrimEnd() + ", " + row["cislod"].ToString().TrimEnd());
                                                    }
                                                    break;
                                            }
                                        }
                                    }
                                    catch (Exception e)
                                    {
                                        succesLog += "\r\n! - chyba Table+Rader: \r\n" + e.Message;
                                        wriLog.WriteLine(cisloRadkuText + " - ! chyba Table+Rader:\r\n" + e);
                                        return false; // kvuli chybe
                                    }

                                }

                                // Reached when IndexDomu came from the direct lookup or from
                                // exactly one fallback match.
                                if (IndexDomu != null)
                                {

                                    bool isOnOkrNum = false;
                                    int kdIUIR = 0;
                                    int kodIUIREditRuian = 0;

                                    string CisVO = a.CisloVO;

                                    // Cuts a decimal part, e.g. "12.0" gives "12" and "7,00" gives
                                    // "7". A separator at position 0 is not cut.
                                    if (CisVO.IndexOf('.') > 0)
                                    {
                                        CisVO = CisVO.Substring(0, CisVO.IndexOf('.'));
                                    }

                                    if (CisVO.IndexOf(',') > 0)
                                    {
                                        CisVO = CisVO.Substring(0, CisVO.IndexOf(','));
                                    }

                                    // A value that still is not an integer throws FormatException
                                    // here, which only the connect handler catches, ending the run
                                    // with false.
                                    int CisVOint = int.Parse(CisVO);

                                    command.Parameters.Clear();
                                    // COALESCE turns a NULL cislovo_rn into 0. If several uiriuo
                                    // rows share the index, the loop keeps the values of the last
                                    // row read.
                                    command.CommandText = "Select koduo1, COALESCE(cislovo_rn,0) As cisvorn  From uiriuo  Where indexd=?";
                                    command.Parameters.AddWithValue("?", IndexDomu);

                                    using (OdbcDataReader reader = command.ExecuteReader())
                                    {
                                        try
                                        {
                                            if (reader.HasRows)
                                            {
                                                isOnOkrNum = true;

                                                while (reader.Read())
                                                {
                                                    kdIUIR = reader.GetInt32(0);
                                                    kodIUIREditRuian = reader.GetInt32(1);
                                                }
                                            }
                                        }
                                        catch (Exception e)
                                        {
                                            succesLog += "\r\n! - chyba v Reader IndexDomu: \r\n" + e.Message;
                                            wriLog.WriteLine(cisloRadkuText + " - ! chyba v Reader IndexDomu:\r\n" + e);
                                            return false;
                                        }
                                    }


                                    if (isOK)
                                    {
                                        // The difference count compares koduo1 with the CSV, while
                                        // the update compares cislovo_rn. Example: koduo1 3,
                                        // cislovo_rn 0, CSV 5 logs a difference and sets
                                        // cislovo_rn to 5. A rerun logs the difference again but
                                        // writes nothing.
                                        if (isOnOkrNum) // nemazat, pouze editovat
                                        {

                                            if (kdIUIR != CisVOint)
                                            {
                                                rozdilVO++;
                                                succesLogUIR += NR + cisloRadkuText + " - rozdíl v čísle VO mezi UIR a CSV(RUIAN): " + kdIUIR + " <> " + CisVOint + "  pro: " + a.JednoradAdresa;
                                            }

                                            if (CisVOint != kodIUIREditRuian)
                                            {
                                                command.Parameters.Clear();
                                                command.CommandText = "UPDATE uiriuo  SET uiriuo.cislovo_rn = " + CisVOint + "  WHERE uiriuo.indexd = ?";
                                                command.Parameters.AddWithValue("?", IndexDomu);

                                                try
                                                {
                                                    // Adds the affected row count, which can exceed 1
                                                    // when several uiriuo rows share the index.
                                                    pocetNoveZaznamu = pocetNoveZaznamu + command.ExecuteNonQuery();
                                                }
                                                catch (Exception e)
                                                {
                                                    succesLog += "\r\n! - chyba Update: \r\n" + e.Message + " - " + command.CommandText;
                                                    wriLog.WriteLine(cisloRadkuText + " - ! chyba Update:\r\n" + e);
                                                    return false;
                                                }
                                            }
                                        }
                                        else
                                        {
                                            // A new uiriuo row gets koduo1 '0' (inlined as the
                                            // number 0), zeros in koduo2 to koduo10 and the CSV
                                            // value in cislovo_rn. It is logged as a difference
                                            // against 0.
                                            const char KOD_UIR = '0';

                                            command.Parameters.Clear();
                                            command.CommandText = "INSERT into uiriuo   \r\n                                            (indexd,koduo1,koduo2,koduo3,koduo4,koduo5,koduo6,koduo7,koduo8,koduo9,koduo10,cislovo_rn)\r\n                                      Values (?," + KOD_UIR + ",0,0,0,0,0,0,0,0,0," + CisVOint + ")";
                                            command.Parameters.AddWithValue("?", IndexDomu);

                                            try
                                            {
                                                pocetNoveZaznamu = pocetNoveZaznamu + command.ExecuteNonQuery();
                                                rozdilVO++;
                                                succesLogUIR += NR + cisloRadkuText + " - rozdíl v čísle VO mezi UIR a CSV(RUIAN): " + KOD_UIR + " <> " + CisVOint + "  pro: " + a.JednoradAdresa + "  (nový řádek)";
                                            }
                                            catch (Exception e)
                                            {
                                                succesLog += "\r\n! - chyba Insert: \r\n" + e.Message + " - " + command.CommandText;
                                                wriLog.WriteLine(cisloRadkuText + " - ! chyba Insert:\r\n" + e);
                                                return false;
                                            }
                                        }
                                    }
                                }
                            }
                        } // for next

                        celkovyCas += "\r\nEach+xSele: \t\t\t" + (DateTime.Now - t0).ToString();
                        t0 = DateTime.Now;
                    }

                } catch(Exception e) {
                    succesLog += "\r\n! - chyba connect: \r\n" + e.Message;
                    wriLog.WriteLine(" - ! chyba connect:\r\n" + e);
                    return false; // kvuli chybe
                }
            }


            celkovyCas += "\r\nUnConnect: \t\t\t" + (DateTime.Now - t0).ToString();
            t0 = DateTime.Now;



            // The Oracle temp table is dropped through a separate helper after the main connection
            // has closed; the "M" path drops nothing here.
            if (TypDb == "O")
            {
                SqlOracleTool.SqlOraFunc fora = new SqlOracleTool.SqlOraFunc();
                fora.OraDropTbl(tmpTbl, connectString, testMode, ref succesLog, wriLog);

                celkovyCas += "\r\nUklid Oracle: \t\t\t" + (DateTime.Now - t0).ToString();
                t0 = DateTime.Now;
            }


            // The VO differences collected in succesLogUIR are written as one block after the
            // loop.
            wriLog.WriteLine("\r\n---------------------------- Volební okrsky ------------------------------" + succesLogUIR);


            var celkemNeplatnych = pocetCisChybnych + pocetKod_ObceChybnych + pocetCisloDomuChybnych;

            // The total of invalid rows appears only when at least two categories are non-zero.
            // For example, 2 missing VO alone give a total equal to pocetCisChybnych, so the total
            // is omitted; 2 missing VO plus 1 wrong code show 3. The separator follows only when
            // some row was invalid.
            var souhrn = "\r\nBylo zapsáno nových změn: " + pocetNoveZaznamu + " VO z: " + pocetOverovanych + "  ověřovaných adres.\r\nNebylo nalezeno: " + pocetChybnych + " adres z CSV." + NRL + (pocetCisChybnych == 0 ? "" : "\r\nPočet řádků s neuvedeným VO: " + pocetCisChybnych) + (pocetKod_ObceChybnych == 0 ? "" : "\r\nPočet řádků s neplatným kódem obce: " + pocetKod_ObceChybnych) + (pocetCisloDomuChybnych == 0 ? "" : "\r\nPočet řádků s neuvedeným číslem domu: " + pocetCisloDomuChybnych) + ((pocetCisChybnych == celkemNeplatnych || pocetKod_ObceChybnych == celkemNeplatnych || pocetCisloDomuChybnych == celkemNeplatnych) ? "" : "\r\nCelkem počet neplatných CSV řádků: " + celkemNeplatnych) + (pocetCisChybnych == 0 & pocetKod_ObceChybnych == 0 & pocetCisloDomuChybnych == 0 ? "" : NRL) + "\r\nRozdíly ve VO: " + rozdilVO + (testMode ? NR+celkovyCas : "");

            if (isOK)
            {
                // Replaces everything appended to succesLog earlier in this call with the summary.
                succesLog = souhrn;
            }

            return isOK;
        }

        /// <summary>
        /// Returns an empty string for null and otherwise doubles each single quote, e.g. O'B
        /// becomes O''B.
        /// </summary>
        private static string SqlText(string hodnota)
        {
            return hodnota == null ? "" : hodnota.Replace("'", "''");
        }

        /// <summary>
        /// Binds the value as a long when the whole string parses as an invariant integer
        /// (surrounding whitespace and a sign allowed). Otherwise it binds the original text, with
        /// null bound as an empty string. Example: "12" binds 12L, "12a" binds "12a".
        /// </summary>
        private static void PridejCislo(OdbcCommand command, string hodnota)
        {
            long cislo;
            if (long.TryParse(hodnota, NumberStyles.Integer, CultureInfo.InvariantCulture, out cislo))
            {
                command.Parameters.AddWithValue("?", cislo);
            }
            else
            {
                command.Parameters.AddWithValue("?", hodnota ?? "");
            }
        }

        /// <summary>
        /// Gives a bare numeric literal for integer text and a quoted, escaped string otherwise,
        /// e.g. "42" gives 42 and "O'B" gives 'O''B'.
        /// </summary>
        private static string SqlCislo(string hodnota)
        {
            long cislo;
            return long.TryParse(hodnota, NumberStyles.Integer, CultureInfo.InvariantCulture, out cislo)
                ? cislo.ToString(CultureInfo.InvariantCulture)
                : "'" + SqlText(hodnota) + "'";
        }
    }
}
