/*
 * Compares the rows of a delimited person file against person records read over ODBC and writes a
 * readable comparison report to a log file. NactiVS_csv picks one of two paths by TypDb. For "O",
 * every candidate record is loaded into a DataTable and matched in memory. For any other value,
 * the records are copied into a temporary table, looked up per CSV row and deleted in batches once
 * matched. Both paths take their source query from DejDotazProPomTabulku, read the file the same
 * way and apply the same address and citizenship rules, then list the records left unmatched as
 * extras. The caller sets the connection, type, code, name, file, date and list-type properties
 * first; the result is true with succesLog replaced by a summary, or false with error text
 * appended.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using System.Data;

using System.Data.Odbc;
using SqlTool;
using SqlOracleTool;
using System.Diagnostics;

namespace Syvafen.Fenix.RobTool
{
    /// <summary>
    /// COM-registered implementation of RobTool_Interface; with ClassInterfaceType.None, COM
    /// clients reach its members only through the implemented interface. Each comparison call reads
    /// the public properties and keeps its counters and report text in locals, so nothing but the
    /// properties and testMode carries from one call to the next.
    /// </summary>
    [Guid("4328A75C-24A5-4A84-B70D-E706DDC135AF")]
    [ClassInterface(ClassInterfaceType.None)]
    public class VSfunc : RobTool_Interface
    {
        /// <summary>
        /// Full file version string of this assembly, set once by the constructor and written into
        /// the header of every report.
        /// </summary>
        public String verzeDLL = "";
        /// <summary>
        /// Major part times 100 plus minor part of the assembly file version, computed in the
        /// constructor.
        /// </summary>
        public Int16 verzeFenix = 0;
        /// <summary>
        /// Changed only through the Uzivatel setter and passed on to SqlFunc and SqlOraFunc; it is
        /// true only for one fixed user string.
        /// </summary>
        bool testMode = false;

        public string uzivatel;
        String getVersionDll = "";

        /// <summary>
        /// Width of every dash or equals rule line, and the width to which section headings are
        /// padded with dashes.
        /// </summary>
        const short LL = 75;
        const string ES = "";
        const string NR = "\r\n";
        /// <summary>
        /// TypDb is checked with IndexOf against this string, so "M" and "O" pass; "O" also selects
        /// the in-memory path and the Oracle query syntax, and "M" the SELECT ... INTO form with
        /// '+' concatenation.
        /// </summary>
        const string mozneTypyDB = "MO";
        /// <summary>
        /// Column legend printed above the not-found and extras sections; the values on those lines
        /// follow this order, with the last four parts separated by " | ".
        /// </summary>
        const string hlavickaUdaje = " - příjmení jméno, datum narození, rodné příj., obec, část obce, ulice, č.dom./č.or., místo naroz., stát naroz. | občanství | adr.úřadu | vol.okr.";

        public string VerzeDLL
        {
            get { return verzeDLL; }
        }

        public Int16 VerzeFenix
        {
            get { return verzeFenix; }
        }
        public string connectString { get; set; }
        /// <summary>
        /// Decides both the code path in NactiVS_csv and the SQL syntax pieces chosen in
        /// DejDotazProPomTabulku.
        /// </summary>
        public string TypDb { get; set; }
        /// <summary>
        /// Assigning the user also sets testMode: true when the name equals the fixed test string,
        /// false for any other value, so it should be set before NactiVS_csv runs.
        /// </summary>
        public string Uzivatel { get { return uzivatel; } set { uzivatel = value; testMode = uzivatel == "testovaci_UZIVATEL-01"; } }
        /// <summary>
        /// Each read calls UniFileUtils.GetVersion and overwrites the backing field, so a value
        /// assigned through the setter is replaced on the next read.
        /// </summary>
        public string GetVersionDll { get { getVersionDll = UniFileUtils.GetVersion(); return getVersionDll; } set { getVersionDll = value; } }

        /// <summary>
        /// Inserted with ToString into the robobcan.kobc condition of the source query and printed
        /// in the log header.
        /// </summary>
        public int kodObce { get; set; }
        /// <summary>
        /// Compared case-insensitively with the OBEC column of each CSV row; rows with a different
        /// value are counted in chybaObec and not looked up.
        /// </summary>
        public string nazevObce { get; set; }
        /// <summary>
        /// Input file path; it is read with code page 1250 and its first line is always skipped as
        /// a header.
        /// </summary>
        public String fileCsv { get; set; }
        /// <summary>
        /// Report file, opened in append mode on every call, so successive runs accumulate in the
        /// same file.
        /// </summary>
        public String fileLog { get; set; }
        /// <summary>
        /// The date 18 years before this one is the inclusive upper bound on narozeni in the source
        /// query; the date itself is printed in the log header.
        /// </summary>
        public DateTime DatVoleb { get; set; }
        /// <summary>
        /// "S" selects the first WHERE variant in DejDotazProPomTabulku and the shorter ROB line in
        /// difference reports; any other value selects the second variant and is labelled Dodatek
        /// in the header.
        /// </summary>
        public String TypSeznamu { get; set; }

        /// <summary>
        /// Reads the version resource of the file that holds the executing assembly, so both values
        /// follow the file version of the DLL on disk.
        /// </summary>
        public VSfunc()
        {


            FileVersionInfo fvi = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location);
            verzeDLL = fvi.FileVersion;

            // A major part of 3 and a minor part of 12 give 3*100 + 12 = 312; a result above 32767
            // makes Convert.ToInt16 throw OverflowException and the constructor fails.
            verzeFenix = Convert.ToInt16((fvi.FileMajorPart) * 100 + fvi.FileMinorPart);

        }

        /// <summary>
        /// "O" goes to the in-memory path and every other value goes to NactiVS_csv_Sql, which then
        /// rejects values outside mozneTypyDB after writing the log header. Both paths append error
        /// text to succesLog and replace it with the summary only on success.
        /// </summary>
        public bool NactiVS_csv(ref string succesLog)
        {
            if (TypDb == "O")
                return NactiVS_csv_Ora(ref succesLog);
            else
                return NactiVS_csv_Sql(ref succesLog);
        }

        /// <summary>
        /// Creates a temp table under the name from SqlFunc.rTmpTableName, looks up each valid CSV
        /// row there by name and birth date, and deletes single matches by pco in batches. At the
        /// end, whatever the table still holds is reported as extras. Once the table exists, the
        /// finally block drops it whether the comparison succeeds, fails or returns early.
        /// </summary>
        private bool NactiVS_csv_Sql(ref string succesLog)
        {
            bool isOK = true;

            string radek = "".PadRight(LL, '-');
            string dvojRadek = "".PadRight(LL, '=');

            string obr = NR + radek;

            String MyTestTableName = "";


            // Summary counters: ok counts rows that passed both validity checks, so nalezeno +
            // nenalezeno + nalezenoVic equals ok when the loop completes. nalezenoNavic is taken
            // from the rows left in the temp table at the end.
            int nactenoZCsv = 0, ok = 0,
                chybaObec = 0, chybaUdaje = 0,
                nenalezeno = 0, nalezeno = 0, nalezenoVic = 0, rozdil = 0, zpochyb = 0, nalezenoNavic = 0;

            // These sections are built in memory and written only after the connection is closed:
            // vysChyba holds differences, vysZpochyb flagged statuses and vysNavic extras.
            // Not-found and multi-match rows go to the log immediately.
            string vysChyba = "", vysZpochyb="", vysNavic="";
            int celkemNeplatnych;
            bool rozdilAdresy;
            string rodnejm, kodobce, nazco, nazuvp, cislod, ciso;
            string statNar, obcans, obcDalsi, mistoNar, znakdc, koduo1, porc, adresaUradu, pco;
            // The LINQ let clause writes this as each CSV row is projected. Because the query is
            // lazy, inside the foreach it holds the layout of the current row: 1 for 19 fields,
            // otherwise 2. It decides whether adresa_uradu is read.
            int verze = 0;

            string nasCSV;
            bool mazat;
            // Comma-separated pco values of persons matched exactly once and not yet deleted from
            // the temp table; each entry ends with ", ".
            string strneExistujici = "";

            // All report output goes through this writer; the early returns below still close it
            // through the using block.
            using (System.IO.StreamWriter fw = new System.IO.StreamWriter(fileLog, true))
            {
                fw.WriteLine(dvojRadek + "\r\nZačátek porovnání volebního seznamu v ROB");
                fw.WriteLine(DateTime.Now.ToString() + "  uživatel: " + uzivatel);
                fw.WriteLine("verze knihovny: " + verzeDLL + "   verze prostředí: " + System.Environment.Version.ToString());
                fw.WriteLine("obec: " + nazevObce + ", kód: " + kodObce + ", typ seznamu: " + (TypSeznamu == "S" ? "Stálý" : "Dodatek") + ",  datum voleb: " + DatVoleb.ToShortDateString() + obr);

                fw.Write(NR + "----- Nenalezen nebo nalezeno více v ROB ".PadRight(LL, '-') +
                         NR + hlavickaUdaje + obr + NR);

                // IndexOf of an empty string returns 0, so the whitespace test is what rejects an
                // empty TypDb. The header lines above are already in the log when this check
                // fails.
                if (mozneTypyDB.IndexOf(TypDb) == -1 || String.IsNullOrWhiteSpace(TypDb))
                {
                    succesLog = succesLog + "! - neplatná identifikace typu databáze: " + TypDb;
                    fw.WriteLine("! - neplatná identifikace typu databáze: " + TypDb + NR + dvojRadek);
                    return false;

                }
                // headerRow is fixed at 1, so the first line of the file is always treated as a
                // header and skipped.
                Int32 headerRow = 1;
                bool header = (headerRow == 1);

                // An extension of ".txt" in any case selects '|' as separator; any other extension
                // selects ';'.
                char separatorCSV = Path.GetExtension(fileCsv).ToUpper() == ".TXT" ? '|' : ';';
                // Starting at 1 makes the five-digit row number printed for each data row equal to
                // its line number in the file, so the first data row is reported as 00002.
                nactenoZCsv = (header == true ? 1 : 0);

                // File.ReadAllLines runs when this query is built, before any try block, so a
                // missing or unreadable file throws out of the method after the log header is
                // written. Rows are split and projected later, inside the foreach. A row with
                // exactly 19 fields is version 1 and leaves the last three values empty. Any other
                // count is version 2 and reads indexes 19 to 21, so a row with fewer than 22
                // fields other than 19 throws IndexOutOfRangeException into the catch below and
                // ends the loop.
                var data = from line in System.IO.File.ReadAllLines(fileCsv, Encoding.GetEncoding(1250)).Skip(header == true ? 1 : 0)
                            let items = line.Split(separatorCSV)
                            let verzeRadku = (verze = items.Length == 19 ? 1 : 2)
                            select new
                            {
                                // Values are taken by fixed column position and trimmed; the later
                                // comparisons uppercase both sides wherever case is to be ignored.
                                PRIJMENI = items[0].Trim(),
                                JMENO = items[1].Trim(),
                                DATUM_NAROZENI = items[2].Trim(),
                                RODNE_PRIJMENI = items[3].Trim(),
                                OBEC = items[4].Trim(),
                                OBEC_COBCE = items[5].Trim(),
                                ULICE = items[6].Trim(),
                                OBJEKT = items[7].Trim(),
                                CISLO = items[8].Trim(),
                                C_OR = items[9].Trim(),
                                MISTO_NAROZENI = items[10].Trim(),
                                MISTO_NAROZENI_STAT = items[11].Trim(),
                                OBCANSTVI = items[12].Trim(),
                                VOLOKR = items[13].Trim(),
                                JMENO_STAV = items[14].Trim(),
                                PRIJMENI_STAV = items[15].Trim(),
                                ADRESA_POBYTU_STAV = items[16].Trim(),
                                OBCANSTVI_STAV = items[17].Trim(),
                                DATUM_NAROZENI_STAV = items[18].Trim(),
                                MISTO_NAROZENI_STAV = (verzeRadku == 2 ? items[19].Trim() : ""),
                                ZPOCHYBNENO_UMRTI = (verzeRadku == 2 ? items[20].Trim() : ""),
                                ADRESA_URADU = (verzeRadku == 2 ? items[21].Trim() : "")
            };



                //otevření připojení
                using (OdbcConnection pripojeni = new OdbcConnection(connectString))
                {
                    // Holds the last SQL text built, so the catch handler can log the statement
                    // that was being run.
                    string dotaz = string.Empty;
                    try
                    {
                        pripojeni.Open();

                        using (var odbCmd = new OdbcCommand())
                        {
                            odbCmd.Connection = pripojeni;

                            // SqlFunc gets the same command object that the statements below use
                            // on this connection.
                            SqlFunc sqlFunct = new SqlFunc(TypDb, odbCmd, testMode);

                            // The returned name is used to create, query, delete from and drop the
                            // temp table; succesLog and the log writer are passed in as well.
                            MyTestTableName = sqlFunct.rTmpTableName("TEMP_ROB_TOOLVS", ref succesLog, fw);

                            // With into=true and TypDb "M", the query becomes SELECT ... INTO the
                            // temp table name, so the single ExecuteNonQuery below both creates
                            // and fills it.
                            dotaz = DejDotazProPomTabulku(true, MyTestTableName);

                            odbCmd.CommandText = dotaz;
                            odbCmd.ExecuteNonQuery();



                            try
                            {
                                // Count(*) returns one row; the loop keeps the last value read.
                                odbCmd.CommandText = "Select Count(*) From " + MyTestTableName;
                                using (var myreader = odbCmd.ExecuteReader())
                                {
                                    Int64 pocet = 0;

                                    while (myreader.Read())
                                    {
                                        pocet = Convert.ToInt64(myreader.GetValue(0));
                                    }

                                    // Returning here still runs the finally below, so the temp
                                    // table is dropped. succesLog keeps the appended message
                                    // instead of a summary.
                                    if (pocet == 0)
                                    {
                                        succesLog = succesLog + "! - žádná data v DB ke kontrole pro: " + nazevObce;
                                        fw.WriteLine("! - žádná data v DB ke kontrole pro: " + nazevObce + NR + dvojRadek);
                                        return false;
                                    }


                                    myreader.Close();
                                }

                                // Number of pco values currently held in strneExistujici; it
                                // triggers the batch delete when it reaches 100.
                                Int32 noDel = 0;
                                strneExistujici = String.Empty;
                                foreach (var i in data)
                                {
                                    // The counter is pre-incremented before any check, so skipped
                                    // rows also use up a number; {0,5:D5} pads with zeros, so 37
                                    // becomes 00037.
                                    nasCSV = String.Format("{0,5:D5}", ++nactenoZCsv);

                                    // A row whose OBEC differs from nazevObce is neither looked up
                                    // nor counted in ok.
                                    if (i.OBEC.ToUpper() != nazevObce.ToUpper())
                                    {

                                        chybaObec = chybaObec + 1;
                                        fw.WriteLine(nasCSV + " - neplatná obec ! - " + i.OBEC);
                                        continue;
                                    }
                                    // Surname, first name and birth date form the lookup key, so a
                                    // row missing any of them cannot be matched and is counted in
                                    // chybaUdaje.
                                    if (String.IsNullOrEmpty(i.PRIJMENI) || String.IsNullOrEmpty(i.JMENO) || String.IsNullOrEmpty(i.DATUM_NAROZENI))
                                    {
                                        chybaUdaje = chybaUdaje + 1;
                                        fw.WriteLine(nasCSV + " - není uvedeno celé jméno nebo dat. narození !");
                                        continue;
                                    }

                                    ok = ok + 1;
                                    mazat = false;

                                    // Surname and first name are sent as positional ? parameters;
                                    // the birth date is appended below as a quoted literal.
                                    dotaz = " SELECT * FROM " + MyTestTableName +
                                            " Where prijmeni = ? AND jmeno = ?";
                                    // The CSV date is parsed with cs-CZ rules and written back as
                                    // a short date: fr-FR gives dd/MM/yyyy and en-US gives
                                    // M/d/yyyy. A value cs-CZ cannot parse throws FormatException,
                                    // which ends the loop through the catch below.
                                    if (TypDb == "O")
                                        dotaz = dotaz + " AND narozeni = '" +
                                                Convert.ToDateTime(i.DATUM_NAROZENI, new CultureInfo("cs-CZ")).ToString("d", CultureInfo.CreateSpecificCulture("fr-FR")) + "'";
                                    else
                                        dotaz = dotaz + " AND narozeni = '" +
                                                Convert.ToDateTime(i.DATUM_NAROZENI, new CultureInfo("cs-CZ")).ToString("d", CultureInfo.CreateSpecificCulture("en-US")) + "'";

                                    // ODBC binds parameters by position, so the AddWithValue order
                                    // must match the order of the ? markers; the names play no
                                    // part. Both values are uppercased because the temp table
                                    // holds jmeno and prijmeni uppercased and trimmed.
                                    using (var da = new OdbcDataAdapter(dotaz, pripojeni))
                                    {
                                        da.SelectCommand.Parameters.AddWithValue("@prijmeni", i.PRIJMENI.ToUpper());
                                        da.SelectCommand.Parameters.AddWithValue("@jmeno", i.JMENO.ToUpper());

                                        using (var dt = new DataTable())
                                        {
                                            // Reset for each CSV row, so the multi-match listing
                                            // prints an empty adresaUradu rather than a value left
                                            // over from the previous row.
                                            pco = String.Empty;
                                            adresaUradu = String.Empty;

                                            // Branches on how many temp-table rows the lookup
                                            // returned: none, exactly one, or more.
                                            switch (da.Fill(dt))
                                            {
                                                // For a row that is not found, the CSV values are
                                                // written straight to the log in hlavickaUdaje
                                                // order, with C_OR shown as 0 when it is empty.
                                                case 0:
                                                    nenalezeno = nenalezeno + 1;
                                                    fw.WriteLine(nasCSV + " - nenalezen ! - " + i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI +
                                                    ", " + i.RODNE_PRIJMENI + ", " + i.OBEC + ", " + i.OBEC_COBCE + ", " + i.ULICE + ", " + i.OBJEKT +
                                                    " " + i.CISLO + "/ " + (String.IsNullOrEmpty(i.C_OR) ? "0" : i.C_OR) + ", " + i.MISTO_NAROZENI + ", " +
                                                    i.MISTO_NAROZENI_STAT + " | " + i.OBCANSTVI + " | " + i.ADRESA_URADU + " | " + i.VOLOKR);

                                                    break;

                                                // Exactly one match: mazat marks the person as
                                                // found, which queues the pco for deletion below and
                                                // suppresses the not-found note in the
                                                // flagged-status text.
                                                case 1:

                                                    mazat = true;
                                                    nalezeno = nalezeno + 1;
                                                    foreach (DataRow myreader in dt.Rows)
                                                    {

                                                        // Each ROB column is trimmed before the comparison;
                                                        // kodobce is filled from nazobc and compared with
                                                        // OBEC.
                                                        rodnejm = myreader["rodne"].ToString().Trim();
                                                        kodobce = myreader["nazobc"].ToString().Trim();
                                                        nazco = myreader["nazco"].ToString().Trim();
                                                        nazuvp = myreader["nazuvp"].ToString().Trim();
                                                        cislod = myreader["cislod"].ToString().Trim();
                                                        ciso = myreader["ciso"].ToString().Trim();
                                                        statNar = myreader["statNar"].ToString().Trim();
                                                        obcans = myreader["obcans"].ToString().Trim();
                                                        obcDalsi = myreader["obcanstvi_dalsi"].ToString().Trim();
                                                        mistoNar = myreader["mistoNar"].ToString().Trim();
                                                        znakdc = myreader["znakdc"].ToString().Trim();
                                                        koduo1 = myreader["koduo1"].ToString().Trim();
                                                        porc = myreader["porc"].ToString().Trim();
                                                        pco = myreader["pco"].ToString();
                                                        // adresa_uradu is read only when the current CSV row
                                                        // has the version-2 layout; for version-1 rows both
                                                        // sides of the later comparison are empty.
                                                        adresaUradu = ( verze == 2 ? myreader["adresa_uradu"].ToString() : "" );

                                                        // Any single failing check marks a difference.
                                                        // RODNE_PRIJMENI, MISTO_NAROZENI,
                                                        // MISTO_NAROZENI_STAT and C_OR count only when
                                                        // filled in the CSV. C_OR is compared with ciso +
                                                        // porc, so "12a" uppercases to "12A" and equals ciso
                                                        // 12 with porc A. OBJEKT "č.p." allows an empty
                                                        // znakdc, while "č.ev." requires E. A nazco or
                                                        // nazuvp starting with NEURČ requires an empty
                                                        // OBEC_COBCE or ULICE, an empty one skips its check,
                                                        // and any other must match case-insensitively.
                                                        // CISLO, VOLOKR and ADRESA_URADU must match exactly.
                                                        if ((!string.IsNullOrEmpty(i.RODNE_PRIJMENI) &&
                                                        i.RODNE_PRIJMENI.ToUpper() != rodnejm.ToUpper())
                                                            || (!string.IsNullOrEmpty(i.MISTO_NAROZENI) &&
                                                        i.MISTO_NAROZENI.ToUpper() != mistoNar.ToUpper())
                                                            || (!string.IsNullOrEmpty(i.MISTO_NAROZENI_STAT) &&
                                                        i.MISTO_NAROZENI_STAT.ToUpper() != statNar.ToUpper())
                                                            || (!string.IsNullOrEmpty(i.C_OR) &&
                                                        i.C_OR.ToUpper() != (ciso + porc.ToUpper()))
                                                            || (i.OBJEKT == "č.p." && !string.IsNullOrEmpty(znakdc) &&
                                                        !(znakdc.ToUpper() == "P"))
                                                            || (i.OBJEKT == "č.ev." && znakdc.ToUpper() != "E")
                                                            || (nazco.Length >= 5 && nazco.Substring(0, 5).ToUpper() == "NEURČ" &&
                                                        !string.IsNullOrEmpty(i.OBEC_COBCE))
                                                            || (nazco.Length >= 1 && nazco.ToUpper().IndexOf("NEURČ") == -1 &&
                                                        i.OBEC_COBCE.ToUpper() != nazco.ToUpper())
                                                            || (nazuvp.Length >= 5 && nazuvp.Substring(0, 5).ToUpper() == "NEURČ" &&
                                                        !string.IsNullOrEmpty(i.ULICE))
                                                            || (nazuvp.Length >= 1 && nazuvp.ToUpper().IndexOf("NEURČ") == -1 &&
                                                        i.ULICE.ToUpper() != nazuvp.ToUpper())
                                                            || (i.OBEC.ToUpper() != kodobce.ToUpper() ||
                                                        i.CISLO != cislod || i.VOLOKR != koduo1)
                                                            || (i.ADRESA_URADU != adresaUradu)
                                                            )
                                                            rozdilAdresy = true;
                                                        else
                                                            rozdilAdresy = false;

                                                        // Citizenship is checked only when the address
                                                        // matched, so a person counts once in rozdil.
                                                        // OBCANSTVI passes if it equals obcans alone when
                                                        // obcanstvi_dalsi is empty, obcans followed by
                                                        // obcanstvi_dalsi, or obcanstvi_dalsi followed by
                                                        // obcans. Without one of these matches, an
                                                        // obcanstvi_dalsi with no comma is a difference.
                                                        if (!rozdilAdresy)
                                                            if (i.OBCANSTVI.ToUpper() != (obcans + (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi))).ToUpper())
                                                                if (i.OBCANSTVI.ToUpper() != (string.IsNullOrEmpty(obcDalsi) ? "" : (obcDalsi + ",")).ToUpper() + obcans)
                                                                    if ( (String.IsNullOrEmpty(obcDalsi)) || (!String.IsNullOrEmpty(obcDalsi) && obcDalsi.IndexOf(",") < 0) )
                                                                        rozdilAdresy = true;
                                                                    else
                                                                    { 
                                                                        // The query gives obcanstvi_dalsi as at most two
                                                                        // codes, or as MIN,MAX,... for three or more; three
                                                                        // comma parts therefore always count as a
                                                                        // difference.
                                                                        var ct = obcDalsi.Split(',');
                                                                        if (ct.Length == 2)
                                                                        { 
                                                                            // With extra codes A,B and main code C, the two
                                                                            // earlier checks cover C,A,B and A,B,C, and these
                                                                            // four cover C,B,A, B,C,A, A,C,B and B,A,C, so every
                                                                            // ordering of the three codes is accepted.
                                                                            if (i.OBCANSTVI.ToUpper() != (obcans + "," + ct[1].Trim().ToUpper() + "," + ct[0].Trim().ToUpper()) &&
                                                                                i.OBCANSTVI.ToUpper() != (ct[1].Trim().ToUpper() + "," + obcans + "," + ct[0].Trim().ToUpper()) &&
                                                                                i.OBCANSTVI.ToUpper() != (ct[0].Trim().ToUpper() + "," + obcans + "," + ct[1].Trim().ToUpper()) &&
                                                                                i.OBCANSTVI.ToUpper() != (ct[1].Trim().ToUpper() + "," + ct[0].Trim().ToUpper() + "," + obcans) 
                                                                                )
                                                                                    rozdilAdresy = true;
                                                                        }
                                                                        else
                                                                            rozdilAdresy = true;
                                                                    }

                                                        // Only rows with a difference are reported, as a
                                                        // pair of lines: the CSV values after "v ZR" and the
                                                        // ROB values after "v ROB".
                                                        if (rozdilAdresy)
                                                        {
                                                            string odkod, omistok, omistnuvp;

                                                            // znakdc is rendered in the CSV OBJEKT wording:
                                                            // empty or P gives "č.p.", E gives "č.ev.", and
                                                            // anything else is shown as it is.
                                                            odkod = (String.IsNullOrEmpty(znakdc) || znakdc.ToUpper() == "P" ? "č.p." : (znakdc.ToUpper() == "E" ? "č.ev." : znakdc));
                                                            // NEURČ placeholders print as empty, so the ROB line
                                                            // lines up with a CSV row that leaves those fields
                                                            // blank.
                                                            omistok = (nazco.Length >= 5 && nazco.Substring(0, 5).ToUpper() == "NEURČ" ? ES : nazco);
                                                            omistnuvp = (nazuvp.Length >= 5 && nazuvp.Substring(0, 5).ToUpper() == "NEURČ" ? ES : nazuvp);

                                                            rozdil = rozdil + 1;
                                                            // For TypSeznamu "S", the ROB line leaves rodnejm,
                                                            // mistoNar and statNar out, printing empty slots in
                                                            // their place; otherwise every column is shown.
                                                            vysChyba = vysChyba + NR + nasCSV + " - " +
                                                            i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI + "\r\n" +
                                                            "... v ZR :" + i.RODNE_PRIJMENI + ", " + i.OBEC + ", " + i.OBEC_COBCE + ", " + i.ULICE + ", " + i.OBJEKT +
                                                            " " + i.CISLO + "/ " + (String.IsNullOrEmpty(i.C_OR) ? "0" : i.C_OR) + ", " + i.MISTO_NAROZENI + ", " +
                                                            i.MISTO_NAROZENI_STAT + " | " + i.OBCANSTVI + " | " + i.ADRESA_URADU + " | " + i.VOLOKR + "\r\n" +
                                                            "... v ROB:" + (TypSeznamu == "S" ?
                                                            ", " + kodobce + ", " + omistok + ", " + omistnuvp + ", " + odkod + " " + cislod +
                                                            "/ " + ciso + porc + ", ,  | " + obcans + (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi)) + " | " + adresaUradu + " | " + koduo1
                                                            :
                                                            rodnejm + ", " + kodobce + ", " + omistok + ", " + omistnuvp + ", " + odkod + " " + cislod +
                                                            "/ " + ciso + porc + ", " + mistoNar + ", " + statNar + " | " + obcans +
                                                            (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi)) + " | " + adresaUradu + " | " + koduo1);

                                                        }
                                                    }


                                                    // Matched pco values are deleted 100 at a time.
                                                    // Matches 1 to 100 are only collected; the 101st
                                                    // deletes those 100 and starts a new list holding
                                                    // its own pco, with noDel back at 1. The rest is
                                                    // deleted after the loop. These deletes are what
                                                    // leave only the unmatched rows for the extras
                                                    // report.
                                                    if (noDel == 100) 
                                                    {
                                                        // Substring drops the trailing ", " left by the last
                                                        // appended entry; the pco values go into the SQL
                                                        // text as they were read.
                                                        dotaz = " DELETE FROM " + MyTestTableName + " Where pco in  (" + strneExistujici.Substring(0, strneExistujici.Length - 2) + ")";
                                                        strneExistujici = pco + ", ";
                                                        noDel = 1;
                                                        // For "O", the delete runs on a separate command
                                                        // over the same connection; other types reuse
                                                        // odbCmd.
                                                        if (TypDb == "O")
                                                        {
                                                            using (var oCmd = new OdbcCommand())
                                                            {
                                                                oCmd.Connection = pripojeni;
                                                                oCmd.CommandText = dotaz;
                                                                oCmd.ExecuteNonQuery();
                                                                oCmd.Dispose();
                                                            }

                                                        }
                                                        else
                                                        {
                                                            odbCmd.CommandText = dotaz;
                                                            odbCmd.ExecuteNonQuery();
                                                        }
                                                    }
                                                    else
                                                    {
                                                        strneExistujici = strneExistujici + pco + ", ";
                                                        noDel = noDel + 1;
                                                    }



                                                    break;

                                                // Several matches: none of these rows is queued for
                                                // deletion, so they appear again in the extras
                                                // section as well as in this listing.
                                                default:

                                                    nalezenoVic = nalezenoVic + 1;
                                                    fw.WriteLine(nasCSV + " - nalezeno více stejných pro:" + i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI);
                                                    foreach (DataRow myreader in dt.Rows)
                                                    {

                                                        rodnejm = myreader["rodne"].ToString().Trim();
                                                        kodobce = myreader["nazobc"].ToString().Trim();
                                                        nazco = myreader["nazco"].ToString().Trim();
                                                        nazuvp = myreader["nazuvp"].ToString().Trim();
                                                        cislod = myreader["cislod"].ToString().Trim();
                                                        ciso = myreader["ciso"].ToString().Trim();
                                                        statNar = myreader["statNar"].ToString().Trim();
                                                        obcans = myreader["obcans"].ToString().Trim();
                                                        obcDalsi = myreader["obcanstvi_dalsi"].ToString().Trim();
                                                        mistoNar = myreader["mistoNar"].ToString().Trim();
                                                        znakdc = myreader["znakdc"].ToString().Trim();
                                                        // Same znakdc rendering as in the single-match
                                                        // branch; nazco and nazuvp are printed unchanged
                                                        // here, NEURČ included.
                                                        String odkod = (String.IsNullOrEmpty(znakdc) || znakdc.ToUpper() == "P" ? "č.p." : (znakdc.ToUpper() == "E" ? "č.ev." : znakdc));
                                                        porc = myreader["porc"].ToString().Trim();
                                                        koduo1 = myreader["koduo1"].ToString().Trim();

                                                        // adresaUradu is not read in this loop, so it prints
                                                        // the empty value set at the start of the row.
                                                        fw.WriteLine("... v ROB:" + rodnejm + ", " + kodobce + ", " + nazco + ", " + nazuvp + ", " + odkod + " " + cislod +
                                                        "/ " + ciso + porc + ", " + mistoNar + ", " + statNar + " | " + obcans + (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi)) + " | " + adresaUradu + " | " + koduo1);

                                                    }
                                                    break;
                                            }

                                            da.Dispose();

                                        }
                                    }

                                    // The status fields are joined and searched for N, X, F or Y;
                                    // such a row, or one with ZPOCHYBNENO_UMRTI equal to A, is
                                    // reported whether or not it was found.
                                    string stavy = i.JMENO_STAV + i.PRIJMENI_STAV + i.ADRESA_POBYTU_STAV + i.OBCANSTVI_STAV + i.DATUM_NAROZENI_STAV + i.MISTO_NAROZENI_STAV;
                                    string nechci = "NXFY";
                                    if (stavy.Contains('N') || stavy.Contains('X') || stavy.Contains('F') || stavy.Contains('Y') || i.ZPOCHYBNENO_UMRTI == "A") 
                                    {
                                        zpochyb++;
                                        // Each flagged part ends with ", " and the "~*" marker is
                                        // appended, so replacing ", ~*" removes the trailing
                                        // separator: "jméno /nesprávný, ~*" becomes "jméno
                                        // /nesprávný". MISTO_NAROZENI_STAV is tested for empty
                                        // first because Contains with an empty string returns
                                        // true, and that field is empty in version-1 rows. Every
                                        // row without a single match gets the not-found note,
                                        // multi-match rows included.
                                        vysZpochyb = vysZpochyb + NR + nasCSV + " - " +
                                            i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI + " - " +
                                            (
                                            (nechci.Contains(i.JMENO_STAV) ? ("jméno" + typZpochyb(i.JMENO_STAV) + ", ") : "") +
                                            (nechci.Contains(i.PRIJMENI_STAV) ? ("příjmení" + typZpochyb(i.PRIJMENI_STAV) + ", ") : "") +
                                            (nechci.Contains(i.ADRESA_POBYTU_STAV) ? ("adresa" + typZpochyb(i.ADRESA_POBYTU_STAV) + ", ") : "") +
                                            (nechci.Contains(i.OBCANSTVI_STAV) ? ("občanství" + typZpochyb(i.OBCANSTVI_STAV) + ", ") : "") +
                                            (nechci.Contains(i.DATUM_NAROZENI_STAV) ? ("datum narození" + typZpochyb(i.DATUM_NAROZENI_STAV) + ", ") : "") + 
                                            ( (!String.IsNullOrEmpty(i.MISTO_NAROZENI_STAV)  && nechci.Contains(i.MISTO_NAROZENI_STAV)) ? ("místo narození" + typZpochyb(i.MISTO_NAROZENI_STAV) + ", ") : "") +
                                            (i.ZPOCHYBNENO_UMRTI == "A" ? "zpochybněné úmrtí, " : "") + "~*"
                                            ).Replace(", ~*","") + (!mazat ? "  (osoba nenalezena v ROB !) " : "");
                                    }


                                } //foreach data

                                // Deletes the last partial batch; noDel is 0 only when no row
                                // matched exactly once, and then the list is empty.
                                if (noDel > 0)
                                {
                                    dotaz = " DELETE FROM " + MyTestTableName + " Where pco in  (" + strneExistujici.Substring(0, strneExistujici.Length - 2) + ")";
                                    odbCmd.CommandText = dotaz;
                                    odbCmd.ExecuteNonQuery();
                                }
                                //úklid - osoby co nejsou ok, tím je tam navíc



                                dotaz = " SELECT * FROM " + MyTestTableName + " ORDER BY prijmeni, jmeno, narozeni";
                                // The rows still in the temp table are ROB persons that no valid
                                // CSV row matched exactly once: those whose key appeared in no
                                // valid row, and every row of a multi-match key. They are listed
                                // ordered by prijmeni, jmeno and narozeni.
                                using (var da = new OdbcDataAdapter(dotaz, pripojeni))
                                {
                                    using (var dt = new DataTable())
                                    {
                                        // Fill returns the number of rows loaded, which becomes
                                        // the extras count in the summary.
                                        nalezenoNavic = da.Fill(dt);
                                        foreach (DataRow myreader in dt.Rows)
                                        {
                                            String znak = myreader["znakdc"].ToString().Trim();
                                            String omistco = myreader["nazco"].ToString().Trim();
                                            String odchisla = (String.IsNullOrEmpty(znak) || znak.ToUpper() == "P" ? "č.p." : (znak.ToUpper() == "E" ? "č.ev." : znak));
                                            // NEURČ placeholders print as empty, as in the
                                            // difference report.
                                            String omistok = (omistco.Length >= 5 && omistco.Substring(0, 5).ToUpper() == "NEURČ" ? ES : omistco);
                                            String omistnuvp = myreader["nazuvp"].ToString().Trim();
                                            String omistnuv = (omistnuvp.Length >= 5 && omistnuvp.Substring(0, 5).ToUpper() == "NEURČ" ? ES : omistnuvp);
                                            String cDalsi = myreader["obcanstvi_dalsi"].ToString().Trim();

                                            // narozeni is printed as dd.MM.yyyy. adresa_uradu is
                                            // read for every row here because the source query
                                            // always selects that column.
                                            vysNavic = vysNavic + NR + " - " +
                                            myreader["prijmeni"].ToString().Trim() + " " +
                                            myreader["jmeno"].ToString().Trim() + ", " +
                                            Convert.ToDateTime(myreader["narozeni"]).ToString("dd.MM.yyyy") + ", " +
                                            myreader["rodne"].ToString().Trim() + ", " +
                                            myreader["nazobc"].ToString().Trim() + ", " +
                                            omistok + ", " +
                                            omistnuv + ", " +
                                            odchisla + " " +
                                            myreader["cislod"].ToString().Trim() + "/ " +
                                            myreader["ciso"].ToString().Trim() +
                                            myreader["porc"].ToString().Trim() + ", " +
                                            myreader["mistoNar"].ToString().Trim() + ", " +
                                            myreader["statNar"].ToString().Trim() + " | " +
                                            myreader["obcans"].ToString().Trim() + (String.IsNullOrEmpty(cDalsi) ? "" : ("," + cDalsi)) + " | " +
                                            myreader["adresa_uradu"].ToString().Trim() + " | " +
                                            myreader["koduo1"].ToString().Trim();

                                        }
                                    }
                                }
                            }
                            catch (Exception ex)
                            {
                                // Failures in the count, the CSV projection, date parsing, the
                                // lookups, the deletes or the extras listing land here. The loop
                                // stops, isOK becomes false, and the last SQL text and the full
                                // exception go to the log. The summary below is still written with
                                // the counts reached so far.
                                succesLog = succesLog + "\r\n! - chyba conectodbc: \r\n" + ex.Message;
                                isOK = false;
                                fw.WriteLine(" - ! chyba sql: " + dotaz);
                                fw.WriteLine(ex);
                            }
                            finally
                            {


                                // The drop runs after success, failure and the early no-data
                                // return alike. Its own errors are caught and logged, and they
                                // also make the method return false.
                                try
                                {
                                    // For "O", the drop goes through SqlOraFunc.OraDropTbl with
                                    // the same command, test flag, succesLog and writer; other
                                    // types use a plain DROP TABLE.
                                    if (TypDb == "O")
                                    {
                                        SqlOraFunc sqlOraFunc = new SqlOraFunc();
                                        sqlOraFunc.OraDropTbl(MyTestTableName, odbCmd, testMode, ref succesLog, fw);
                                    }
                                    else
                                    {
                                        odbCmd.CommandText = "DROP TABLE " + MyTestTableName;
                                        odbCmd.ExecuteNonQuery();
                                    }
                                }
                                catch (Exception ex)
                                {
                                    succesLog = succesLog + "\r\n! - chyba connect (Delete temp table): \r\n" + ex.Message;
                                    isOK = false;
                                    fw.WriteLine(" - ! chyba connect (Delete temp table):");
                                    fw.WriteLine(ex);
                                }

                                odbCmd.Dispose();
                            }
                        }
                    }

                    catch (Exception ex)
                    {
                        // Catches failures outside the inner try, such as opening the connection
                        // or creating and filling the temp table.
                        succesLog = succesLog + "\r\n! - chyba connect: \r\n" + ex.Message;
                        isOK = false;
                        fw.WriteLine(" - ! chyba connect:");
                        fw.WriteLine(ex);
                    }
                } //pripojeni


                //až po uzavření connectu

                celkemNeplatnych = chybaObec + chybaUdaje;

                // Sections are written in a fixed order after the connection is disposed:
                // differences, flagged statuses, then extras under the column legend.
                fw.WriteLine(NR + "----- Rozdíly v údajích ZR - ROB ".PadRight(LL, '-') + vysChyba + "\r\n\r\n" +
                             "----- Zpochybněné údaje v ZR  /N-nesprávný, X-nedostupný, F-nesprávný tvar, Y-nenaplněný ".PadRight(LL, '-') + vysZpochyb + "\r\n\r\n" +
                             "----- Navíc v ROB (neuvedené v souboru ze ZR nebo nenalezené) ".PadRight(LL, '-') + NR + hlavickaUdaje + obr +
                             vysNavic + NR + obr);

                // celkemNeplatnych, set just above, is printed only when both kinds of invalid row
                // occurred: chybaObec 2 and chybaUdaje 3 print 5. If either count is zero, the
                // total equals the other count and is omitted.
                string souhrn = "Ze souboru: " + fileCsv +
                    "\r\nBylo nalezeno osob           : " + nalezeno + " z " + ok + " v ZR " +
                    "\r\nNebylo nalezeno osob         : " + nenalezeno + " ze ZR" +
                    (nalezenoVic > 0 ? ("\r\nNalezeno více stejných       : " + nalezenoVic) : "") +
                    "\r\nNalezeno s rozdíly           : " + rozdil +
                    (zpochyb > 0 ? ("\r\nPočet osob zpochybněné údaje : " + zpochyb) : "") +
                    (nalezenoNavic > 0 ? ("\r\nPočet osob navíc v ROB       : " + nalezenoNavic) : "") +
                    (chybaObec > 0 ? obr + "\r\nPočet řádků s neplatným názvem obce : " + chybaObec : "") +
                    (chybaUdaje > 0 ? "\r\nPočet řádků s neuvedeným celým jménem nebo datumem narození osoby: " + chybaUdaje : "") +
                    (chybaObec == celkemNeplatnych || chybaUdaje == celkemNeplatnych ? "" : "\r\nCelkem počet neplatných CSV řádků   : " + celkemNeplatnych) +
                    obr + "\r\nKonec porovnání volebního seznamu v ROB.  " + DateTime.Now;

                fw.WriteLine(souhrn + NR + dvojRadek);


                // On success, succesLog is replaced by the summary; otherwise it keeps its earlier
                // contents plus the appended error messages.
                if (isOK)
                    succesLog = souhrn;

            }//using filelog

            // True only when no catch block ran; the validation and no-data exits have already
            // returned false.
            return isOK;

        }

        /// <summary>
        /// Loads the source query into a DataTable once and finds each valid CSV person with
        /// DataTable.Select. Rows matched exactly once are removed from the table after comparison,
        /// and the rows left at the end are listed as extras. No temporary table is created, so
        /// there is nothing to drop. Validation, counters, comparison rules and report layout
        /// follow NactiVS_csv_Sql.
        /// </summary>
        private bool NactiVS_csv_Ora(ref string succesLog)
        {
            bool isOK = true;

            string radek = "".PadRight(LL, '-');
            string dvojRadek = "".PadRight(LL, '=');

            string obr = NR + radek;

            int nactenoZCsv = 0, ok = 0,
                chybaObec = 0, chybaUdaje = 0,
                nenalezeno = 0, nalezeno = 0, nalezenoVic = 0, rozdil = 0,
                zpochyb = 0, nalezenoNavic = 0;

            string vysChyba = "", vysZpochyb = "", vysNavic = "";
            int celkemNeplatnych;
            bool rozdilAdresy;
            string rodnejm, kodobce, nazco, nazuvp, cislod, ciso;
            string statNar, obcans, obcDalsi, mistoNar, znakdc, koduo1, porc, adresaUradu;
            string nasCSV;

            int verze = 0;

            using (System.IO.StreamWriter fw = new System.IO.StreamWriter(fileLog, true))
            {
                fw.WriteLine(dvojRadek + "\r\nZačátek porovnání volebního seznamu v ROB");
                fw.WriteLine(DateTime.Now.ToString() + "  uživatel: " + uzivatel);
                fw.WriteLine("verze knihovny: " + verzeDLL + "   verze prostředí: " + System.Environment.Version.ToString());
                fw.WriteLine("obec: " + nazevObce + ", kód: " + kodObce + ", typ seznamu: " + (TypSeznamu == "S" ? "Stálý" : "Dodatek") + ",  datum voleb: " + DatVoleb.ToShortDateString() + obr);

                fw.Write(NR + "----- Nenalezen nebo nalezeno více v ROB ".PadRight(LL, '-') +
                         NR + hlavickaUdaje + obr + NR);

                String stavy, nechci;
                

                // Same rejection rule as the temp-table path; NactiVS_csv reaches this method only
                // with TypDb "O".
                if (mozneTypyDB.IndexOf(TypDb) == -1 || String.IsNullOrWhiteSpace(TypDb))
                {
                    succesLog = succesLog + "! - neplatná identifikace typu databáze: " + TypDb;
                    fw.WriteLine("! - neplatná identifikace typu databáze: " + TypDb + NR + dvojRadek);
                    return false;

                }
                Int32 headerRow = 1;
                bool header = (headerRow == 1);

                char separatorCSV = Path.GetExtension(fileCsv).ToUpper() == ".TXT" ? '|' : ';';
                nactenoZCsv = (header == true ? 1 : 0);

                // Same lazy projection as in NactiVS_csv_Sql: the file is read when the query is
                // built, and verze follows the layout of the row being processed.
                var data = from line in System.IO.File.ReadAllLines(fileCsv, Encoding.GetEncoding(1250)).Skip(header == true ? 1 : 0)
                            let items = line.Split(separatorCSV)
                            let verzeRadku = (verze = items.Length == 19 ? 1 : 2)
                            select new
                            {
                                PRIJMENI = items[0].Trim(),
                                JMENO = items[1].Trim(),
                                DATUM_NAROZENI = items[2].Trim(),
                                RODNE_PRIJMENI = items[3].Trim(),
                                OBEC = items[4].Trim(),
                                OBEC_COBCE = items[5].Trim(),
                                ULICE = items[6].Trim(),
                                OBJEKT = items[7].Trim(),
                                CISLO = items[8].Trim(),
                                C_OR = items[9].Trim(),
                                MISTO_NAROZENI = items[10].Trim(),
                                MISTO_NAROZENI_STAT = items[11].Trim(),
                                OBCANSTVI = items[12].Trim(),
                                VOLOKR = items[13].Trim(),
                                JMENO_STAV = items[14].Trim(),
                                PRIJMENI_STAV = items[15].Trim(),
                                ADRESA_POBYTU_STAV = items[16].Trim(),
                                OBCANSTVI_STAV = items[17].Trim(),
                                DATUM_NAROZENI_STAV = items[18].Trim(),
                                MISTO_NAROZENI_STAV = (verzeRadku == 2 ? items[19].Trim() : ""),
                                ZPOCHYBNENO_UMRTI = (verzeRadku == 2 ? items[20].Trim() : ""),
                                ADRESA_URADU = (verzeRadku == 2 ? items[21].Trim() : "")
            };


                //otevření připojení
                using (OdbcConnection pripojeni = new OdbcConnection(connectString))
                {
                    // Keeps the source query text, which the catch handlers log.
                    string dotaz = string.Empty;

                    try
                    {
                        pripojeni.Open();

                        // into=false gives the plain SELECT with no table creation; for "O",
                        // narozeni comes back as to_char text in DD/MM/YYYY form.
                        dotaz = DejDotazProPomTabulku(false, String.Empty);

                        using (var da = new OdbcDataAdapter(dotaz, pripojeni))
                        {
                            using (var dt = new DataTable())
                            {
                                // With no candidate rows there is nothing to compare, so the
                                // method stops before any CSV row is processed; the file has
                                // already been read by then.
                                if (da.Fill(dt) == 0)
                                {
                                    succesLog = succesLog + "! - žádná data v DB ke kontrole pro: " + nazevObce;
                                    fw.WriteLine("! - žádná data v DB ke kontrole pro: " + nazevObce + NR + dvojRadek);
                                    return false;
                                }

                                dt.AcceptChanges();

                                try
                                {
                                    // DataTable filter expressions delimit strings with ' and take
                                    // a doubled quote as a literal one, so a surname containing an
                                    // apostrophe does not break the filter.
                                    char singleQuote = '\'';
                                    String doubledQuote = (new String(singleQuote, 2));

                                    foreach (var i in data)
                                    {
                                        nasCSV = String.Format("{0,5:D5}", ++nactenoZCsv);

                                        if (i.OBEC.ToUpper() != nazevObce.ToUpper())
                                        {

                                            chybaObec = chybaObec + 1;
                                            fw.WriteLine(nasCSV + " - neplatná obec ! - " + i.OBEC);
                                            continue;
                                        }
                                        if (String.IsNullOrEmpty(i.PRIJMENI) || String.IsNullOrEmpty(i.JMENO) || String.IsNullOrEmpty(i.DATUM_NAROZENI))
                                        {
                                            chybaUdaje = chybaUdaje + 1;
                                            fw.WriteLine(nasCSV + " - není uvedeno celé jméno nebo dat. narození !");
                                            continue;
                                        }

                                        ok = ok + 1;
                                        DataRow[] taborHradiste;
                                        Boolean ifSmazat = false;

                                        // For "O", narozeni is text, so the filter compares it
                                        // with the CSV date written as an fr-FR short date,
                                        // dd/MM/yyyy, the same layout as the query's to_char
                                        // output. Names are uppercased because the query returns
                                        // them uppercased and trimmed.
                                        if (TypDb == "O")
                                        {
                                            taborHradiste = dt.Select(
                                             String.Format("prijmeni='{0}' and jmeno='{1}' and narozeni='{2}'",
                                             i.PRIJMENI.Replace(singleQuote.ToString(), doubledQuote).ToUpper(),
                                             i.JMENO.Replace(singleQuote.ToString(), doubledQuote).ToUpper(),
                                             Convert.ToDateTime(i.DATUM_NAROZENI, new CultureInfo("cs-CZ")).ToString("d", CultureInfo.CreateSpecificCulture("fr-FR"))
                                            )); 
                                        }
                                        else
                                        {
                                            // Here narozeni is treated as a date column, and the
                                            // filter uses a #...# literal in the en-US M/d/yyyy
                                            // form that DataTable expressions read.
                                            taborHradiste = dt.Select(
                                             String.Format("prijmeni='{0}' and jmeno='{1}' and narozeni=#{2}#",
                                             i.PRIJMENI.Replace(singleQuote.ToString(), doubledQuote).ToUpper(),
                                             i.JMENO.Replace(singleQuote.ToString(), doubledQuote).ToUpper(),
                                             Convert.ToDateTime(i.DATUM_NAROZENI, new CultureInfo("cs-CZ")).ToString("d", CultureInfo.CreateSpecificCulture("en-US"))
                                            ));
                                        }


                                        // Branches on how many loaded rows share the surname,
                                        // first name and birth date key.
                                        switch (taborHradiste.Length)
                                        {
                                            case 0:
                                                nenalezeno = nenalezeno + 1;
                                                fw.WriteLine(nasCSV + " - nenalezen ! - " + i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI +
                                                ", " + i.RODNE_PRIJMENI + ", " + i.OBEC + ", " + i.OBEC_COBCE + ", " + i.ULICE + ", " + i.OBJEKT +
                                                " " + i.CISLO + "/ " + (String.IsNullOrEmpty(i.C_OR) ? "0" : i.C_OR) + ", " + i.MISTO_NAROZENI + ", " +
                                                i.MISTO_NAROZENI_STAT + " | " + i.OBCANSTVI + " | " + i.ADRESA_URADU + " | " + i.VOLOKR);
                                                break;

                                            // ifSmazat marks the person as found, which suppresses
                                            // the not-found note in the flagged-status text below.
                                            case 1: //konečně našel

                                                ifSmazat = true;

                                                nalezeno = nalezeno + 1;

                                                rodnejm = taborHradiste[0]["rodne"].ToString().Trim();
                                                kodobce = taborHradiste[0]["nazobc"].ToString().Trim();
                                                nazco = taborHradiste[0]["nazco"].ToString().Trim();
                                                nazuvp = taborHradiste[0]["nazuvp"].ToString().Trim();
                                                cislod = taborHradiste[0]["cislod"].ToString().Trim();
                                                ciso = taborHradiste[0]["ciso"].ToString().Trim();
                                                statNar = taborHradiste[0]["statNar"].ToString().Trim();
                                                obcans = taborHradiste[0]["obcans"].ToString().Trim();
                                                obcDalsi = taborHradiste[0]["obcanstvi_dalsi"].ToString().Trim();
                                                mistoNar = taborHradiste[0]["mistoNar"].ToString().Trim();
                                                znakdc = taborHradiste[0]["znakdc"].ToString().Trim();
                                                koduo1 = taborHradiste[0]["koduo1"].ToString().Trim();
                                                porc = taborHradiste[0]["porc"].ToString().Trim();
                                                // As in the temp-table path, adresa_uradu is
                                                // compared only for version-2 rows.
                                                adresaUradu = (verze == 2 ? taborHradiste[0]["adresa_uradu"].ToString() : "");

                                            
                                                // Same difference rules as in NactiVS_csv_Sql,
                                                // applied to the single selected row.
                                                if ((!string.IsNullOrEmpty(i.RODNE_PRIJMENI) &&
                                                i.RODNE_PRIJMENI.ToUpper() != rodnejm.ToUpper())
                                                    || (!string.IsNullOrEmpty(i.MISTO_NAROZENI) &&
                                                i.MISTO_NAROZENI.ToUpper() != mistoNar.ToUpper())
                                                    || (!string.IsNullOrEmpty(i.MISTO_NAROZENI_STAT) &&
                                                i.MISTO_NAROZENI_STAT.ToUpper() != statNar.ToUpper())
                                                    || (!string.IsNullOrEmpty(i.C_OR) &&
                                                i.C_OR.ToUpper() != (ciso + porc.ToUpper()))
                                                    || (i.OBJEKT == "č.p." && !string.IsNullOrEmpty(znakdc) &&
                                                !(znakdc.ToUpper() == "P"))
                                                    || (i.OBJEKT == "č.ev." && znakdc.ToUpper() != "E")
                                                    || (nazco.Length >= 5 && nazco.Substring(0, 5).ToUpper() == "NEURČ" &&
                                                !string.IsNullOrEmpty(i.OBEC_COBCE))
                                                    || (nazco.Length >= 1 && nazco.ToUpper().IndexOf("NEURČ") == -1 &&
                                                i.OBEC_COBCE.ToUpper() != nazco.ToUpper())
                                                    || (nazuvp.Length >= 5 && nazuvp.Substring(0, 5).ToUpper() == "NEURČ" &&
                                                !string.IsNullOrEmpty(i.ULICE))
                                                    || (nazuvp.Length >= 1 && nazuvp.ToUpper().IndexOf("NEURČ") == -1 &&
                                                i.ULICE.ToUpper() != nazuvp.ToUpper())
                                                    || (i.OBEC.ToUpper() != kodobce.ToUpper() ||
                                                i.CISLO != cislod || i.VOLOKR != koduo1)
                                                    || (i.ADRESA_URADU != adresaUradu)
                                                    )
                                                    rozdilAdresy = true;
                                                else
                                                    rozdilAdresy = false;

                                                // Same citizenship ordering rules as in
                                                // NactiVS_csv_Sql, checked only when no address
                                                // difference was found.
                                                if (!rozdilAdresy)
                                                    if (i.OBCANSTVI.ToUpper() != (obcans + (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi))).ToUpper())
                                                        if (i.OBCANSTVI.ToUpper() != (string.IsNullOrEmpty(obcDalsi) ? "" : (obcDalsi + ",")).ToUpper() + obcans)
                                                            if ((String.IsNullOrEmpty(obcDalsi)) || (!String.IsNullOrEmpty(obcDalsi) && obcDalsi.IndexOf(",") < 0))
                                                                rozdilAdresy = true;
                                                            else
                                                            {
                                                                var ct = obcDalsi.Split(',');
                                                                if (ct.Length == 2)
                                                                {
                                                                    if (i.OBCANSTVI.ToUpper() != (obcans + "," + ct[1].Trim().ToUpper() + "," + ct[0].Trim().ToUpper()) &&
                                                                        i.OBCANSTVI.ToUpper() != (ct[1].Trim().ToUpper() + "," + obcans + "," + ct[0].Trim().ToUpper()) &&
                                                                        i.OBCANSTVI.ToUpper() != (ct[0].Trim().ToUpper() + "," + obcans + "," + ct[1].Trim().ToUpper()) &&
                                                                        i.OBCANSTVI.ToUpper() != (ct[1].Trim().ToUpper() + "," + ct[0].Trim().ToUpper() + "," + obcans)
                                                                        )
                                                                        rozdilAdresy = true;
                                                                }
                                                                else
                                                                    rozdilAdresy = true;
                                                            }

                                                if (rozdilAdresy)
                                                {
                                                    string odkod, omistok, omistnuvp;

                                                    odkod = (String.IsNullOrEmpty(znakdc) || znakdc.ToUpper() == "P" ? "č.p." : (znakdc.ToUpper() == "E" ? "č.ev." : znakdc));
                                                    omistok = (nazco.Length >= 5 && nazco.Substring(0, 5).ToUpper() == "NEURČ" ? ES : nazco);
                                                    omistnuvp = (nazuvp.Length >= 5 && nazuvp.Substring(0, 5).ToUpper() == "NEURČ" ? ES : nazuvp);

                                                    rozdil = rozdil + 1;
                                                    vysChyba = vysChyba + NR + nasCSV + " - " +
                                                    i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI + "\r\n" +
                                                    "... v ZR :" + i.RODNE_PRIJMENI + ", " + i.OBEC + ", " + i.OBEC_COBCE + ", " + i.ULICE + ", " + i.OBJEKT +
                                                    " " + i.CISLO + "/ " + (String.IsNullOrEmpty(i.C_OR) ? "0" : i.C_OR) + ", " + i.MISTO_NAROZENI + ", " +
                                                    i.MISTO_NAROZENI_STAT + " | " + i.OBCANSTVI + " | " + i.ADRESA_URADU + " | " + i.VOLOKR + "\r\n" +
                                                    "... v ROB:" + (TypSeznamu == "S" ?
                                                    ", " + kodobce + ", " + omistok + ", " + omistnuvp + ", " + odkod + " " + cislod +
                                                    "/ " + ciso + porc + ", ,  | " + obcans + (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi)) + " | " + adresaUradu + " | " + koduo1
                                                    :
                                                    rodnejm + ", " + kodobce + ", " + omistok + ", " + omistnuvp + ", " + odkod + " " + cislod +
                                                    "/ " + ciso + porc + ", " + mistoNar + ", " + statNar + " | " + obcans +
                                                    (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi)) + " | " + adresaUradu + " | " + koduo1);

                                                }
                                                // Removing the matched row keeps it out of the
                                                // extras list. A later CSV line with the same key
                                                // then finds nothing and is counted as not found.
                                                dt.Rows.Remove(taborHradiste[0]);

                                                break;

                                            // Several rows share the key: none is removed, so all
                                            // of them are listed again as extras at the end.
                                            default:
                                                
                                                nalezenoVic = nalezenoVic + 1;
                                                fw.WriteLine(nasCSV + " - nalezeno více stejných pro:" + i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI);
                                                foreach (DataRow myreader in taborHradiste)
                                                {
                                                    rodnejm = myreader["rodne"].ToString().Trim();
                                                    kodobce = myreader["nazobc"].ToString().Trim();
                                                    nazco = myreader["nazco"].ToString().Trim();
                                                    nazuvp = myreader["nazuvp"].ToString().Trim();
                                                    cislod = myreader["cislod"].ToString().Trim();
                                                    ciso = myreader["ciso"].ToString().Trim();
                                                    statNar = myreader["statNar"].ToString().Trim();
                                                    obcans = myreader["obcans"].ToString().Trim();
                                                    obcDalsi = myreader["obcanstvi_dalsi"].ToString().Trim();
                                                    mistoNar = myreader["mistoNar"].ToString().Trim();
                                                    znakdc = myreader["znakdc"].ToString().Trim();
                                                    String odkod = (String.IsNullOrEmpty(znakdc) || znakdc.ToUpper() == "P" ? "č.p." : (znakdc.ToUpper() == "E" ? "č.ev." : znakdc));
                                                    porc = myreader["porc"].ToString().Trim();
                                                    koduo1 = myreader["koduo1"].ToString().Trim();
                                                    // Unlike the multi-match listing in the temp-table
                                                    // path, adresa_uradu is read for each listed row
                                                    // here.
                                                    adresaUradu = myreader["adresa_uradu"].ToString().Trim();

                                                    fw.WriteLine("... v ROB:" + rodnejm + ", " + kodobce + ", " + nazco + ", " + nazuvp + ", " + odkod + " " + cislod +
                                                    "/ " + ciso + porc + ", " + mistoNar + ", " + statNar + " | " + obcans + (String.IsNullOrEmpty(obcDalsi) ? "" : ("," + obcDalsi)) + " | " + adresaUradu + " | " + koduo1);

                                                }
                                                break;
                                        }

                                        // stavy leaves MISTO_NAROZENI_STAV out here, so a flag in
                                        // that field alone does not mark the row; it is still
                                        // described when another trigger fires.
                                        stavy = i.JMENO_STAV + i.PRIJMENI_STAV + i.ADRESA_POBYTU_STAV + i.OBCANSTVI_STAV + i.DATUM_NAROZENI_STAV;
                                        nechci = "NXFY";
                                        if (stavy.Contains('N') || stavy.Contains('X') || stavy.Contains('F') || stavy.Contains('Y') || i.ZPOCHYBNENO_UMRTI == "A")
                                        {
                                            zpochyb++;
                                            // Built like the flagged-status text in
                                            // NactiVS_csv_Sql, with ifSmazat in the role of mazat.
                                            vysZpochyb = vysZpochyb + NR + nasCSV + " - " +
                                            i.PRIJMENI + " " + i.JMENO + ", " + i.DATUM_NAROZENI + " - " +
                                                (
                                                (nechci.Contains(i.JMENO_STAV) ? ("jméno" + typZpochyb(i.JMENO_STAV) + ", ") : "") +
                                                (nechci.Contains(i.PRIJMENI_STAV) ? ("příjmení" + typZpochyb(i.PRIJMENI_STAV) + ", ") : "") +
                                                (nechci.Contains(i.ADRESA_POBYTU_STAV) ? ("adresa" + typZpochyb(i.ADRESA_POBYTU_STAV) + ", ") : "") +
                                                (nechci.Contains(i.OBCANSTVI_STAV) ? ("občanství" + typZpochyb(i.OBCANSTVI_STAV) + ", ") : "") +
                                                (nechci.Contains(i.DATUM_NAROZENI_STAV) ? ("datum narození" + typZpochyb(i.DATUM_NAROZENI_STAV) + ", ") : "") + 
                                                ((!String.IsNullOrEmpty(i.MISTO_NAROZENI_STAV) && nechci.Contains(i.MISTO_NAROZENI_STAV)) ? ("místo narození" + typZpochyb(i.MISTO_NAROZENI_STAV) + ", ") : "") + 
                                                (i.ZPOCHYBNENO_UMRTI == "A" ? "zpochybněné úmrtí, " : "") + "~*"
                                                ).Replace(", ~*", "") + (!ifSmazat ? "  (osoba nenalezena v ROB !) " : "");
                                        }
                                        

                                    } //foreach data

                                    //úklid - osoby co nejsou ok, tím je tam navíc

                                    foreach (DataRow myreader in dt.Rows)
                                    {
                                        // dt now holds only rows never matched exactly once: ROB
                                        // persons whose key appeared in no valid CSV row, and
                                        // every row of a multi-match key.
                                        String znak = myreader["znakdc"].ToString().Trim();
                                        String omistco = myreader["nazco"].ToString().Trim();
                                        String odchisla = (String.IsNullOrEmpty(znak) || znak.ToUpper() == "P" ? "č.p." : (znak.ToUpper() == "E" ? "č.ev." : znak));
                                        String omistok = (omistco.Length >= 5 && omistco.Substring(0, 5).ToUpper() == "NEURČ" ? ES : omistco);
                                        String omistnuvp = myreader["nazuvp"].ToString().Trim();
                                        String omistnuv = (omistnuvp.Length >= 5 && omistnuvp.Substring(0, 5).ToUpper() == "NEURČ" ? ES : omistnuvp);
                                        String cDalsi = myreader["obcanstvi_dalsi"].ToString().Trim();

                                        // Counted one by one, because the rows left after removals
                                        // are not the result of a Fill.
                                        nalezenoNavic = nalezenoNavic + 1;
                                        // For "O", narozeni is the to_char text, which
                                        // Convert.ToDateTime parses with the current thread
                                        // culture before it is printed as dd.MM.yyyy.
                                        vysNavic = vysNavic + NR + " - " +
                                        myreader["prijmeni"].ToString().Trim() + " " +
                                        myreader["jmeno"].ToString().Trim() + ", " +
                                        Convert.ToDateTime(myreader["narozeni"]).ToString("dd.MM.yyyy") + ", " +
                                        myreader["rodne"].ToString().Trim() + ", " +
                                        myreader["nazobc"].ToString().Trim() + ", " +
                                        omistok + ", " +
                                        omistnuv + ", " +
                                        odchisla + " " +
                                        myreader["cislod"].ToString().Trim() + "/ " +
                                        myreader["ciso"].ToString().Trim() +
                                        myreader["porc"].ToString().Trim() + ", " +
                                        myreader["mistoNar"].ToString().Trim() + ", " +
                                        myreader["statNar"].ToString().Trim() + " | " +
                                        myreader["obcans"].ToString().Trim() + (String.IsNullOrEmpty(cDalsi) ? "" : ("," + cDalsi)) + " | " +
                                        myreader["adresa_uradu"].ToString().Trim() + " | " +
                                        myreader["koduo1"].ToString().Trim();

                                    }

                                }
                                catch (Exception ex)
                                {
                                    // Errors in the row loop or the extras listing stop the
                                    // comparison here; dotaz still holds the source query text.
                                    succesLog = succesLog + "\r\n! - chyba conectodbc: \r\n" + ex.Message;
                                    isOK = false;
                                    fw.WriteLine(" - ! chyba sql: " + dotaz);
                                    fw.WriteLine(ex);
                                }
                            }//using adpt temp


                        }

                    }   //try

                    catch (Exception ex)
                    {
                        // Covers opening the connection and loading the source query into the
                        // DataTable.
                        succesLog = succesLog + "\r\n! - chyba connect: \r\n" + ex.Message;
                        isOK = false;
                        fw.WriteLine(" - ! chyba connect:" + NR);
                        fw.WriteLine(ex);
                    }
                } //pripojeni


                //až po uzavření connectu

                celkemNeplatnych = chybaObec + chybaUdaje;

                // Report sections and summary have the same form as in NactiVS_csv_Sql;
                // nalezenoNavic here counts the rows left in dt.
                fw.WriteLine(NR + "----- Rozdíly v údajích ZR - ROB ".PadRight(LL, '-') + vysChyba + "\r\n\r\n" +
                             "----- Zpochybněné údaje v ZR  /N-nesprávný, X-nedostupný, F-nesprávný tvar, Y-nenaplněný ".PadRight(LL, '-') + vysZpochyb + "\r\n\r\n" +
                             "----- Navíc v ROB (neuvedené v souboru ze ZR nebo nenalezené) ".PadRight(LL, '-') + NR + hlavickaUdaje + obr +
                             vysNavic + NR + obr);

                string souhrn = "Ze souboru: " + fileCsv +
                    "\r\nBylo nalezeno osob           : " + nalezeno + " z " + ok + " v ZR " +
                    "\r\nNebylo nalezeno osob         : " + nenalezeno + " ze ZR" +
                    (nalezenoVic > 0 ? ("\r\nNalezeno více stejných       : " + nalezenoVic) : "") +
                    "\r\nNalezeno s rozdíly           : " + rozdil +
                    (zpochyb > 0 ? ("\r\nPočet osob zpochybněné údaje : " + zpochyb) : "") +
                    (nalezenoNavic > 0 ? ("\r\nPočet osob navíc v ROB       : " + nalezenoNavic) : "") +
                    (chybaObec > 0 ? obr + "\r\nPočet řádků s neplatným názvem obce : " + chybaObec : "") +
                    (chybaUdaje > 0 ? "\r\nPočet řádků s neuvedeným celým jménem nebo datumem narození osoby: " + chybaUdaje : "") +
                    (chybaObec == celkemNeplatnych || chybaUdaje == celkemNeplatnych ? "" : "\r\nCelkem počet neplatných CSV řádků   : " + celkemNeplatnych) +
                    obr + "\r\nKonec porovnání volebního seznamu v ROB.  " + DateTime.Now;

                fw.WriteLine(souhrn + NR + dvojRadek);


                if (isOK)
                    succesLog = souhrn;

            }//using filelog

            return isOK;

        }



        /// <summary>
        /// Builds the source query text from three pieces: a select list, the join block, and a
        /// WHERE and ORDER BY chosen by TypSeznamu. The obcanstvi_dalsi column is added in the
        /// concatenation syntax of TypDb. With into=true, "M" turns the query into SELECT ... INTO
        /// the given table and "O" prefixes a CREATE GLOBAL TEMPORARY TABLE statement. The
        /// municipality code and the date bound are placed into the text as literals.
        /// </summary>
        String DejDotazProPomTabulku(bool into,  String tmpTableAktDBName)
        {

            string dotaz, dotgrp, dotord;
            String hraniceNarozeni;

            // DatVoleb minus 18 years is the inclusive bound on narozeni. For "O" it becomes
            // TO_DATE over an fr-FR dd/MM/yyyy string with a matching DD/MM/YYYY mask; other types
            // get a quoted en-US M/d/yyyy string.
            if (TypDb == "O")
                hraniceNarozeni = " TO_DATE('" + DatVoleb.AddYears(-18).ToString("d", CultureInfo.CreateSpecificCulture("fr-FR")) + "', 'DD/MM/YYYY')";
            else
                hraniceNarozeni = "'" + DatVoleb.AddYears(-18).ToString("d", CultureInfo.CreateSpecificCulture("en-US")) + "'";

            if (TypDb == "O")
            {
                // Names are uppercased and trimmed to match the uppercased CSV keys, narozeni is
                // returned as DD/MM/YYYY text, and adresa_uradu is A when dp.pobyt is H and N
                // otherwise. The list ends with a comma because the obcanstvi_dalsi subquery is
                // appended in the switch below.
                dotaz = @"
SELECT robobcan.pco, uiriuo.koduo1, TRIM(UPPER(jmeno)) AS jmeno, TRIM(UPPER(prijmeni)) AS prijmeni, to_char(narozeni,'DD/MM/YYYY') as narozeni, TRIM(UPPER(rodne)) AS rodne, 
                                        nazobc, nazco, nazuvp, znakdc, cislod, ciso, porc, s1.zkratka_3p AS obcans, misto6 AS mistoNar, s2.nazev_stat As statNar,
                                        CASE WHEN dp.pobyt = 'H' THEN 'A' ELSE 'N' END as adresa_uradu, ";
            }
            else
            {
                // Same columns, using LTRIM(RTRIM()) for trimming; narozeni stays a date value.
                dotaz = @"
SELECT robobcan.pco, uiriuo.koduo1, LTRIM(RTRIM(UPPER(jmeno))) AS jmeno, LTRIM(RTRIM(UPPER(prijmeni))) AS prijmeni, narozeni, LTRIM(RTRIM(UPPER(rodne))) AS rodne, 
                                        nazobc, nazco, nazuvp, znakdc, cislod, ciso, porc, s1.zkratka_3p AS obcans, misto6 AS mistoNar, s2.nazev_stat As statNar, 
                                        CASE WHEN dp.pobyt = 'H' THEN 'A' ELSE 'N' END as adresa_uradu, ";
            }

            // The inner joins require rob2obcan, uirdat and uirzuj rows for each person. The outer
            // joins leave the other columns null, and the callers read those nulls as empty
            // strings through ToString.
            dotgrp = @"
FROM robobcan 
                            INNER JOIN rob2obcan ON(robobcan.pco = rob2obcan.pco) 
                            INNER JOIN uirdat ON(robobcan.pcd = uirdat.indexd) 
                            INNER JOIN uirzuj ON(uirdat.kobc = uirzuj.kobc) 
                            LEFT OUTER JOIN uiriuo ON(uirdat.indexd = uiriuo.indexd) 
                            LEFT OUTER JOIN uirco ON(uirdat.kobc = uirco.kobc AND uirdat.kco = uirco.kco) 
                            LEFT OUTER JOIN uiruvp ON(uirdat.kobc = uiruvp.kobc AND uirdat.cuvp = uiruvp.cuvp) 
                            LEFT OUTER JOIN uirnuvp ON(uiruvp.pcnuvp = uirnuvp.pcnuvp) 
                            LEFT OUTER JOIN rob6narozeni ON(rob6narozeni.pco = robobcan.pco) 
                            LEFT OUTER JOIN uirstat s1 ON(s1.idobcanstvi = robobcan.idobcanstvi) 
                            LEFT OUTER JOIN uirstat s2 ON(s2.idstat = rob6narozeni.idstat6) 
                            LEFT OUTER JOIN robdruhpobyt dp ON (dp.idpobyt = robobcan.idpobyt)";

            // For "S": evidence 'T', idobcanstvi = 1, and narozeni on or before the bound.
            // Otherwise: evidence 'T' or 'W', idobcanstvi other than 1, and either the main
            // citizenship or an entry in rob25obcanstvid pointing at a uirstat row with
            // clenstvi_eu = 1. Both variants filter robobcan.kobc by kodObce and sort by prijmeni,
            // jmeno, narozeni.
            dotord = TypSeznamu == "S" ?
                     @" WHERE robobcan.kobc = " + kodObce.ToString() + @"  AND evidence ='T' 
                                AND robobcan.idobcanstvi = 1 
                                AND robobcan.narozeni <= " + hraniceNarozeni + @"
                            Order by prijmeni, jmeno, narozeni"
                     :
                                " WHERE robobcan.kobc = " + kodObce.ToString() + @"  AND evidence IN('T','W') 
                            AND (robobcan.idobcanstvi <> 1 AND 
                                (EXISTS(SELECT idstat FROM uirstat WHERE robobcan.idobcanstvi = uirstat.idobcanstvi AND uirstat.clenstvi_eu = 1)
                                OR EXISTS(SELECT idobcanstvid FROM rob25obcanstvid join uirstat on (rob25obcanstvid.idobcanstvi=uirstat.idobcanstvi) 
                                WHERE robobcan.pco = rob25obcanstvid.pco AND uirstat.clenstvi_eu = 1)) )
                                AND robobcan.narozeni <= " + hraniceNarozeni + @"
                             ORDER BY prijmeni, jmeno, narozeni";

            // Adds obcanstvi_dalsi: the single code for one extra citizenship, MIN,MAX for two,
            // and MIN,MAX,... for three or more. A person with no rob25obcanstvid rows gets no row
            // from the grouped subquery, so the column is null and reads as empty.
            switch (TypDb)
            {
                case "M":
                    // Uses '+' for concatenation; with into, the INTO clause follows the select
                    // list and comes before the FROM block appended at the end.
                    dotaz = dotaz +
                    @"
 (SELECT 
                                    CASE COUNT(*) 
                                    WHEN 0 THEN '' 
                                    WHEN 1 THEN MIN(u2.zkratka_3p) 
                                    WHEN 2 THEN (MIN(u2.zkratka_3p)+','+MAX(u2.zkratka_3p)) 
                                    ELSE (MIN(u2.zkratka_3p)+','+MAX(u2.zkratka_3p)+',...') END 
                            FROM rob25obcanstvid od JOIN uirstat u2 on (od.idobcanstvi=u2.idobcanstvi) where od.pco=robobcan.pco GROUP BY od.pco) as obcanstvi_dalsi " + (into ? "\r\n Into " + tmpTableAktDBName : "");
                    break;

                case "O":
                    // With into, the CREATE GLOBAL TEMPORARY TABLE prefix makes the whole SELECT
                    // the source of the new table; without into, the prefix is empty.
                    if (into)
                    {
                        tmpTableAktDBName = @"CREATE GLOBAL TEMPORARY TABLE " + tmpTableAktDBName + @"on commit preserve rows as  ";
                    }
                    else
                        tmpTableAktDBName = "";

                    // Same subquery as for "M", written with || concatenation.
                    dotaz = tmpTableAktDBName + dotaz + @"
 (SELECT 
                                                 CASE COUNT(*) 
                                                 WHEN 0 THEN '' 
                                                 WHEN 1 THEN MIN(u2.zkratka_3p)
                                                 WHEN 2 THEN (MIN(u2.zkratka_3p)||','||MAX(u2.zkratka_3p)) 
                                                 ELSE (MIN(u2.zkratka_3p)||','||MAX(u2.zkratka_3p)||',...') END 
                                                 FROM rob25obcanstvid od JOIN uirstat u2 on (od.idobcanstvi=u2.idobcanstvi) WHERE od.pco=robobcan.pco GROUP BY od.pco) as obcanstvi_dalsi ";

                    break;
            } //switch

            // The order is fixed: select list (with INTO for "M"), then joins, then WHERE and
            // ORDER BY.
            return dotaz + dotgrp + dotord;
        }



        /// <summary>
        /// Maps one status letter to the label placed after a field name in the flagged-status
        /// report.
        /// </summary>
        static string typZpochyb(string indexZpochybneni)
        {
            switch (indexZpochybneni)
            {
                case "N": return " /nesprávný";
                case "X": return " /nedostupný";
                case "F": return " /nesprávný tvar";
                case "Y": return " /nenaplněný";
                // Any value other than N, X, F and Y is echoed between the /-! and !- markers.
                default: return " /-! " + indexZpochybneni + " !-";
            }

        }


    }
}
