/*
 * Reads two exchange-format XML exports, a main file for exactly one municipality (fileXml) and a
 * voting-district file (fileXmlVo). With TypAkce "NU" it writes pipe-delimited FENZ*.DAT batch
 * files into a SAU folder; with any other TypAkce it fills the public dtObjekty table with one
 * joined row per address place. NactiXmlVFR is the entry point: it opens the append-mode log and
 * passes the writer to NactiXMLAkce, which scans the XML again for each entity type with a
 * forward-only XmlTextReader and collects every entity into its own DataTable keyed by code. The
 * last pass, over address places, joins those tables, so every lookup table has to be filled
 * before it. Callers set the public properties first, then read DtPocetObj, DatumXml and the obj*
 * accessors, whose row indexes refer to dtObjekty after the sort at the end of an update run.
 */
using System;
using System.Data.Odbc;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Xml;
using System.Data;
using UniClass;
using UniConstProp;

namespace Syvafen.Fenix.UirTool
{
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated for COM, so COM clients reach
    /// these members only through the implemented UirTool_InterfaceXML interface; the Guid
    /// attribute fixes the class identifier that COM registration uses.
    /// </summary>
    [Guid("BE6B5483-FC38-441C-B408-C2B70B4528F9")]
    [ClassInterface(ClassInterfaceType.None)]

    public class XMLtool : UirTool_InterfaceXML
    {
        #region private attributes
        /// <summary>
        /// Backing field for Uzivatel; read only when NactiXmlVFR writes the user into the log
        /// header.
        /// </summary>
        private string uzivatel;
        /// <summary>
        /// Overwritten on every read of GetVersionDll, so a value stored through the setter is
        /// replaced before it can be returned.
        /// </summary>
        private string getVersionDll;
        /// <summary>
        /// Width of the separator lines built below: each one is 78 characters long.
        /// </summary>
        private const Int16 LL = 78;

        /// <summary>
        /// Subsection prefix in the log: a line break, twelve dashes and one space, written before
        /// each "Naplněn soubor" or "Kontrola souboru" heading.
        /// </summary>
        private readonly string NRS = "\r\n" + "".PadRight(12, '-') + " ";
        /// <summary>
        /// 78 '=' characters that open a run's block in the log; it has no leading line break
        /// because it starts the first WriteLine of the block.
        /// </summary>
        private readonly string DL = "".PadRight(LL, '=');
        /// <summary>
        /// Line break plus 78 dashes, used between sections inside one run's block.
        /// </summary>
        private readonly string NRL = "\r\n" + "".PadRight(LL, '-');
        /// <summary>
        /// Line break plus 78 '=' characters that close a run's block in the footer.
        /// </summary>
        private readonly string NRDL = "\r\n" + "".PadRight(LL, '=');

        /// <summary>
        /// Value that every per-entity accumulator starts from and is reset to after its row is
        /// stored, so a field missing from the next XML element stays empty instead of repeating
        /// the previous one.
        /// </summary>
        private const string ES = "";
        /// <summary>
        /// CRLF line ending, used both in the log and in the TABxxx summary lines collected in
        /// executelog.
        /// </summary>
        private const string NR = "\r\n";

        /// <summary>
        /// Row count of dtObjekty, set only at the end of a successful update run; NU runs and
        /// failed runs leave it at its previous value.
        /// </summary>
        private int dtPocetObj;
        /// <summary>
        /// Set by the header pass from the com:ISKN text inside vf:PlatnostDatK; if the element is
        /// missing it keeps its previous value. It is also stamped into FENZ045 rows when
        /// zapisOverZR is true.
        /// </summary>
        private DateTime datumXml;
        #endregion

        #region public property

        /// <summary>
        /// ODBC connection string; VratNazevOkresu opens a new connection with it on every
        /// district-name lookup.
        /// </summary>
        public string connectString { get; set; }
        public string TypDb { get; set; }
        /// <summary>
        /// Selects the mode: only the exact string "NU" writes the batch files; any other value,
        /// null included, runs the address-update path that fills dtObjekty.
        /// </summary>
        public string TypAkce { get; set; }

        public string Uzivatel
        {
            get => uzivatel;
            set => uzivatel = value;
        }

        /// <summary>
        /// Each read calls FileUtils.GetVersion again and stores the result in the backing field
        /// before returning it.
        /// </summary>
        public string GetVersionDll
        {
            get
            {
                getVersionDll = FileUtils.GetVersion();
                return getVersionDll;
            }
            set => getVersionDll = value;
        }

        /// <summary>
        /// In update mode the single municipality code found in fileXml must equal
        /// kodObce.ToString() as text, or NactiXMLAkce returns false before any entity beyond the
        /// municipality is read.
        /// </summary>
        public int kodObce { get; set; }
        /// <summary>
        /// Shown in the update-mode log header; the address pass also compares it with each
        /// resolved municipality name to decide whether the district name has to be looked up
        /// again.
        /// </summary>
        public string nazevObce { get; set; }

        /// <summary>
        /// Main export; NactiXMLAkce reopens it from the start for every entity pass, so it has to
        /// stay readable for the whole run.
        /// </summary>
        public string fileXml { get; set; }
        /// <summary>
        /// Log path, opened in append mode; the folder part of this path (up to the last backslash)
        /// is where the SAU or SAUPO output folder is created.
        /// </summary>
        public string fileLog { get; set; }
        /// <summary>
        /// Voting-district export; its header has to contain vf:TypSouboru with the value ST_UVOH,
        /// otherwise the run stops with false.
        /// </summary>
        public string fileXmlVo { get; set; }
        /// <summary>
        /// Copied as it is into one column of every FENZ063 row.
        /// </summary>
        public string cisloSoVo { get; set; }

        /// <summary>
        /// Written into the NU log header and into the fourth column of FENZ025.
        /// </summary>
        public string uradNazev { get; set; }
        /// <summary>
        /// Written into FENZ025 together with uradSoubor and uradJeORP; none of these values is
        /// checked.
        /// </summary>
        public string uradAdresa { get; set; }
        public string uradSoubor { get; set; }
        public string uradJeORP { get; set; }
        /// <summary>
        /// The FENZ038 check line writes "0" in place of this value when it is an empty string.
        /// </summary>
        public string uradKodKraje { get; set; }
        /// <summary>
        /// Code written wherever a reference is missing, for example an address place with no
        /// street, cadastral area or municipal district, and also the code of the placeholder rows
        /// appended to FENZ039, FENZ041, FENZ043 and FENZ044.
        /// </summary>
        public string hodnotaNeurc { get; set; }
        /// <summary>
        /// When true, each FENZ045 row ends with the address code, its validity date and the header
        /// date; when false, those three columns are written as {NULL}.
        /// </summary>
        public bool zapisOverZR { get; set; }

        /// <summary>
        /// Read-only view of dtPocetObj, the number of objects loaded by the last successful update
        /// run.
        /// </summary>
        public int DtPocetObj => dtPocetObj;

        /// <summary>
        /// Header validity date of fileXml from the last run that reached the header pass.
        /// </summary>
        public DateTime DatumXml => datumXml;

        /// <summary>
        /// Result table of the update path, one row per address place keyed by kod. At the end of
        /// NactiXMLAkce the field is replaced by a sorted copy, so a reference taken before the run
        /// still points at the older, unsorted table.
        /// </summary>
        public DataTable dtObjekty = new DataTable("Objekty");
        /// <summary>
        /// Handed out by ListFiles as an array; the methods shown here do not add entries to it.
        /// </summary>
        public List<string> listFiles = new List<string>();

        #endregion

        #region konstructor
        /// <summary>
        /// Defines the dtObjekty schema once per instance; the column order set here is also the
        /// order of the values GetArRow returns. Rows persist between runs on the same instance,
        /// because nothing here clears the table.
        /// </summary>
        public XMLtool()
        {
            //entit API pro načtení objektů z adresních míst
            dtObjekty.Columns.Add("RowInt", typeof(int));
            dtObjekty.Columns.Add("okres", typeof(string));
            dtObjekty.Columns.Add("obec", typeof(string));
            dtObjekty.Columns.Add("mc", typeof(string));
            dtObjekty.Columns.Add("co", typeof(string));
            dtObjekty.Columns.Add("ulice", typeof(string));
            dtObjekty.Columns.Add("cd", typeof(string));
            dtObjekty.Columns.Add("cdznak", typeof(string));
            dtObjekty.Columns.Add("cor", typeof(string));
            dtObjekty.Columns.Add("corp", typeof(string));
            dtObjekty.Columns.Add("kukod", typeof(string));
            dtObjekty.Columns.Add("ku", typeof(string));
            dtObjekty.Columns.Add("psc", typeof(string));
            // The column is kept in a variable so it can become the primary key below; after that,
            // adding two rows with the same kod throws.
            DataColumn idColumn = dtObjekty.Columns.Add("kod", typeof(string)); // ID adresního místa
            // The only DateTime column; objPlatiOd casts its value back with no further
            // conversion.
            dtObjekty.Columns.Add("datum_od", typeof(DateTime));
            dtObjekty.Columns.Add("vokod", typeof(string));
            dtObjekty.Columns.Add("vo", typeof(string));
            dtObjekty.Columns.Add("parcela", typeof(string));
            // primární klíč tabulky - ID adresní místo
            dtObjekty.PrimaryKey = new DataColumn[] { idColumn };
        }
        #endregion

        #region NactiXmlVFR - Výměnný formát RUIAN

        /// <summary>
        /// Writes a header block to the log, runs NactiXMLAkce with the same writer and returns its
        /// result; succesLog carries the outcome text back in both the success and the failure
        /// case. The closing block is written only for NU runs or on failure, so a successful
        /// update run ends its section with the object-count line written inside NactiXMLAkce.
        /// </summary>
        public bool NactiXmlVFR(ref string succesLog)
        {
            bool rc = true;
            // hlavní soubor XMLtool.log
            using (StreamWriter wriLog = new StreamWriter(fileLog, true, AppConstants.defaCP))
            {
                // Both descriptions depend on TypAkce: NU describes the office by uradNazev, any
                // other mode the municipality by name and code.
                string popisAkce = TypAkce == "NU" ? "načtení dat do dávky SAU z XML získaných z VDP RUIAN" : "aktualizace adres z XML získaných z VDP RUIAN";
                string popisObce = TypAkce == "NU" ? uradNazev : "Obec: " + nazevObce + ", kód: " + kodObce;
                // The header names both XML files, so each run in the appended log can be matched
                // to its inputs.
                wriLog.WriteLine(DL + "\r\nZačátek " + popisAkce + NR +
                                 System.DateTime.Now + "  Uživatel: " + uzivatel + NR +
                                 popisObce +
                                 "\r\nXML soubor - základní:" + fileXml + "\r\nXML soubor - čís. VO :" + fileXmlVo + NRL);

                // The open writer is passed down so that every message from the XML passes goes
                // into the same block; it is flushed and closed only when this using block ends.
                rc = NactiXMLAkce(ref succesLog, wriLog);

                // On failure the footer puts "! Přerušeno chybou" before the error text collected
                // in succesLog; on success it repeats the success text, then both file names and
                // the end time.
                if (TypAkce == "NU" || rc == false)
                {
                    wriLog.WriteLine(NRL + NR + (rc ? NR + succesLog : "\r\n! Přerušeno chybou: \r\n" + succesLog) +
                                     NRL + "\r\nXML soubor - základní:" + fileXml + "\r\nXML soubor - čís. VO :" + fileXmlVo +
                                     NRL + "\r\nKonec " + popisAkce + ". " + System.DateTime.Now + NRDL);
                }
            }
            return rc;
        }

        //--------------------------------------------------

        private string VratDatumString(string pDatum)
        {
            // Turns a timestamp laid out as YYYY-MM-DDThh:mm:ss into "YYYY-MM-DD hh:mm:ss.000" by
            // taking the first 10 characters, skipping the separator at index 10 and taking the
            // next 8. An input shorter than 18 characters, an empty field for example, yields the
            // literal {NULL} that the batch files use for a missing value.
            if (pDatum.Length >= 18) { return pDatum.Substring(0, 10) + " " + pDatum.Substring(11, 8) + ".000"; }
            return "{NULL}";
        }
        /// <summary>
        /// Opens a forward-only reader on a file path. Setting XmlResolver to null stops the reader
        /// from fetching any external DTD or entity that the file refers to. Disposing the reader
        /// is left to the caller.
        /// </summary>
        private static XmlTextReader OtevriXml(string soubor)
        {
            XmlTextReader reader = new XmlTextReader(soubor);
            reader.XmlResolver = null;
            return reader;
        }
        /// <summary>
        /// Looks up a district name by its code in the uirokr table over ODBC and returns it
        /// trimmed. chyba is set to an explanation when the code is empty, to the full exception
        /// text on any database failure, and to empty otherwise. An unknown code returns an empty
        /// name with chyba also empty.
        /// </summary>
        private string VratNazevOkresu(string kodOkresu, ref string chyba)
        {
            string nazvokr = "";
            if (string.IsNullOrEmpty(kodOkresu))
            {
                chyba = "Neuvedený kód okresu. Nelze dohledat název. Zřejmě se jedná o zrušený okres u obce Praha.";
                return nazvokr;
            }
            // A new connection for every call; FENZ025, FENZ037 and the update path each call this
            // method, so one run can open many connections in turn.
            using (OdbcConnection mConnection = new OdbcConnection(connectString))
            {
                try
                {
                    chyba = "";
                    mConnection.Open();
                    using (OdbcCommand mCommand = new OdbcCommand())
                    {
                        mCommand.Connection = mConnection;
                        // ODBC parameters are positional: the ? takes the first parameter added,
                        // and the name "@kokr" plays no part in the binding.
                        var commandTxt = "Select nazokr From uirokr Where kokr=?";
                        mCommand.CommandText = commandTxt;
                        mCommand.Parameters.AddWithValue("@kokr", kodOkresu);
                        // ExecuteScalar returns the first column of the first row, or null when no
                        // row matches; the name then stays empty.
                        Object o = mCommand.ExecuteScalar();
                        if (o != null) { nazvokr = o.ToString().Trim(); }
                    }
                }
                catch (Exception ex) { chyba = " - ! chyba connect:\r\n" + ex; }
            }
            return nazvokr;
        }

        /// <summary>
        /// Runs every pass in a fixed order: header dates, check of the VO file, municipality,
        /// municipal districts, district parts, cadastral areas, basic settlement units, streets,
        /// parcels, buildings, voting districts, and finally address places, which join the earlier
        /// tables. Validation failures return false with succesLog replaced by a message. Any
        /// exception is caught, logged in full and returned as false, with its message appended to
        /// succesLog.
        /// </summary>
        public bool NactiXMLAkce(ref string succesLog, StreamWriter wriLog)
        {
            bool rc = true;
            // složka pro uložení
            int posindexf = fileLog.LastIndexOf("\\", StringComparison.Ordinal);
            const string ADRESAR = "SAU";
            const string ADRESAR_AK = "SAUPO";
            // Example: fileLog dir\XMLtool.log gives dir\SAU for NU and dir\SAUPO otherwise. With
            // no backslash in fileLog, posindexf is -1, Substring(0, 0) is empty, and the folder
            // is created relative to the current directory.
            string pathSlozka = fileLog.Substring(0, posindexf + 1) +
                                (TypAkce == "NU" ? ADRESAR : ADRESAR_AK);
            // An update run never reuses an existing folder, because it deletes its folder at the
            // end: it tries SAUPO, then SAUPO1, SAUPO11 and so on, appending "1" until the name is
            // free. An NU run reuses SAU as it is.
            if (TypAkce != "NU")
                { while (Directory.Exists(pathSlozka)) { pathSlozka = pathSlozka + "1"; } }
            pathSlozka = pathSlozka + "\\";
            // CreateDirectory does nothing when the folder already exists, so an NU rerun writes
            // into the same SAU folder.
            Directory.CreateDirectory(pathSlozka);

            string text = "";
            // Receives the message from each VratNazevOkresu call; in NU mode it is logged right
            // after the row that triggered the lookup.
            string succeslogpsc = "";
            // Collects the TABxxx summary lines. Sections add to it in the order 044, 043,
            // 041/042, 045/046, prepending or appending, so the final text lists 041, 042, 043,
            // 044, 045, 046.
            string executelog = "";

            try
            {
                // Only NU runs log the output folder, because an update run deletes its folder
                // before returning.
                if (TypAkce == "NU") { wriLog.WriteLine("Cesta pro uložené soubory: " + pathSlozka); }

                #region hlavička - upřesnění data platného obsahu prvků Výměnného formátu

                // xsd|dtd soubor <com:ISKN>2017-12-18T23:59:59</com:ISKN> 
                List<string> xmlelement = new List<string>();
                // One reader variable serves every pass; each pass reopens fileXml or fileXmlVo
                // from the beginning.
                XmlTextReader textReader;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        // xmlelement mirrors the path of open elements: each start tag's name is
                        // inserted at the reader's depth, and each end tag cuts everything from
                        // its own depth down. While the reader is on a text node, xmlelement[Depth
                        // - 1] is therefore the enclosing element and xmlelement[Depth - 2] its
                        // parent. Example: text in vf:PlatnostDatK/com:ISKN at depth d+2 sees
                        // com:ISKN at d+1 and vf:PlatnostDatK at d.
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            // Convert.ToDateTime parses the header timestamp; a value it cannot
                            // parse throws, and the outer catch ends the run with false.
                            if (xmlelement[textReader.Depth - 1] == "com:ISKN" &&
                                xmlelement[textReader.Depth - 2] == "vf:PlatnostDatK") { datumXml = Convert.ToDateTime(textReader.Value); }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            // Stops at the close of vf:PlatnostDatK inside vf:Hlavicka, so this
                            // pass reads only the start of the file.
                            if (textReader.Name == "vf:PlatnostDatK" &&
                                xmlelement[textReader.Depth - 1] == "vf:Hlavicka") { break; }
                        }
                    }
                }

                // The "d" format writes only the date part, using the current culture.
                wriLog.WriteLine("Datum souboru XML - základní: " + datumXml.ToString("d"));

                #endregion

                #region kontrola souboru pomocného souboru pro aktualizaci adres

                // Defaults to the current time, so a VO file with no header date logs today's
                // date.
                DateTime datumXmlVo = DateTime.Now;
                // Has to end up as ST_UVOH, taken from the text of any vf:TypSouboru element read
                // before the header closes.
                string typsouboruVO = ES;
                using (textReader = OtevriXml(fileXmlVo))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "com:ISKN" &&
                                xmlelement[textReader.Depth - 2] == "vf:PlatnostDatK") { datumXmlVo = Convert.ToDateTime(textReader.Value); }
                            else if (xmlelement[textReader.Depth - 1] == "vf:TypSouboru") { typsouboruVO = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            // Reading stops when the header closes; the voting districts
                            // themselves are read in a later pass.
                            if (textReader.Name == "vf:Hlavicka") { break; }
                        }
                    }
                }
                // This check runs before any entity table is built, so a wrong second file stops
                // the run before any batch file is written; only the output folder exists by then.
                if (typsouboruVO != "ST_UVOH") { succesLog = "Soubor XML - Číselník volebních okrsků - není správný soubor !!!\r\nNelze provést aktualizaci adres. Soubor s volebními okrsky lze získat - http://vdp.cuzk.cz/ - Výměnný formát - Specialní - Úplná kopie dat pro Volební okrsky !!!"; return false; }
                wriLog.WriteLine("Datum souboru XML - čís. VO : " + datumXmlVo.ToString("d"));

                #endregion

                #region Obce - tabulka Obce v XML je stále jedna, mění se struktura historiíá v daném okrese

                // uložena kvůli okresu
                DataTable dtObce = new DataTable();
                dtObce.Columns.Add("ObiKod", typeof(string)); // kód obce, městského obvodu nebo městské části hl. m. Prahy
                dtObce.Columns.Add("ObiNazev", typeof(string)); // název
                dtObce.Columns.Add("ObiKodOkres", typeof(string)); // kód okresu, kterého je obecobcí
                dtObce.Columns.Add("ObiPlatiOd", typeof(string)); // obec je určena v době, od - do

                // Each entity pass starts with a fresh path list.
                xmlelement = new List<string>();
                // Accumulators filled from the child elements and copied into one row when the
                // enclosing vf:Obec closes.
                string ObiKod = ES;
                string ObiNazev = ES;
                string ObiKodOkres = ES;
                string ObiPlatiOd = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            // Each field is matched by its own element name and its parent, and
                            // nested codes also by the grandparent. Example: the district code is
                            // read only as oki:Kod under obi:Okres under vf:Obec, so an obi:Kod
                            // elsewhere cannot overwrite the municipality code.
                            if (xmlelement[textReader.Depth - 1] == "obi:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:Obec") { ObiKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:Nazev" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Obec") { ObiNazev = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "oki:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "obi:Okres" &&
                                     xmlelement[textReader.Depth - 3] == "vf:Obec") { ObiKodOkres = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Obec") { ObiPlatiOd = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            // Reading stops when a vf:Obec element closes directly under vf:Data;
                            // otherwise the scan goes on to the end of the file.
                            if (textReader.Name == "vf:Obec" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            // A row is stored only for a vf:Obec whose parent is vf:Obce. After
                            // that all four accumulators are reset, so a field missing from the
                            // next element stays empty.
                            if (textReader.Name == "vf:Obec" &&
                                xmlelement[textReader.Depth - 1] == "vf:Obce")
                            {
                                DataRow newRow = dtObce.NewRow();
                                newRow["ObiKod"] = ObiKod;
                                newRow["ObiNazev"] = ObiNazev;
                                newRow["ObiKodOkres"] = ObiKodOkres;
                                newRow["ObiPlatiOd"] = ObiPlatiOd;
                                dtObce.Rows.Add(newRow);
                                ObiPlatiOd = ObiKodOkres = ObiNazev = ObiKod = ES;
                            }
                        }
                    }
                }
                // Setting the key after filling lets the address pass use Rows.Find by code; if
                // two rows shared a code this assignment would throw, and the outer catch would
                // return false.
                dtObce.PrimaryKey = new DataColumn[] { dtObce.Columns["ObiKod"] };

                int poc;

                // Exactly one municipality is accepted. Zero rows or several rows both go to the
                // else branch and return false with the "více obcí" message.
                if (dtObce.Rows.Count == 1)
                {
                    if (TypAkce != "NU")
                    {
                        // The codes are compared as strings, so kodObce 1234 matches only the text
                        // "1234", with no padding or spaces.
                        if (dtObce.Rows[0]["ObiKod"].ToString() != kodObce.ToString()) { succesLog = "Kód obce z XML souboru neodpovídá kódu obce zadné pro aktualizaci adres !!!\r\nNelze provést aktualizaci adres."; return false; }
                        // Kept for the voting-district filter; in NU mode the same value is set
                        // inside the FENZ025 loop.
                        ObiKod = dtObce.Rows[0]["ObiKod"].ToString();
                    }
                }
                else
                {
                    // The message differs only in the action named; both branches stop the run
                    // before any batch file is written.
                    if (TypAkce == "NU") { succesLog = "V Xml souboru jsou údaje pro více obcí. Načtení dat do dávky SAU umí pracovat jen se souborem Xml právě pro jednu danou obec !!!\r\nNelze provést načtení dat."; }
                    else { succesLog = "V Xml souboru jsou údaje pro více obcí. Aktualizace adres umí pracovat jen se souborem Xml právě pro jednu danou obec !!!\r\nNelze provést aktualizaci adres."; }
                    return false;
                }

                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Naplněn soubor: FENZ025.DAT - RobOhlasovna (potřeba zkontrolovat údaje - min. název okresu - 4. od konce)\r\n");
                    // Batch files are written with Encoding.Default, not with the
                    // AppConstants.defaCP encoding used for the log, and with append false, so an
                    // earlier file of the same name is replaced.
                    using (StreamWriter writerFenz025 = new StreamWriter(pathSlozka + "FENZ025.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtObce.Rows.Count; poc++)
                        {
                            // Row layout: 1-based row number, fixed 1, municipality code, office
                            // name, municipality name, office address, office file, district name
                            // from the database, district code, uradJeORP. If the lookup reports a
                            // problem, its message is logged under the row.
                            text = (poc + 1) + "|" + "1" + "|" + dtObce.Rows[poc]["ObiKod"] + "|" + uradNazev + "|" +
                                   dtObce.Rows[poc]["ObiNazev"] + "|" + " " + "|" + uradAdresa + "|" + " " + "|" + " " + "|" +
                                   uradSoubor + "|" + 0 + "|" +
                                   VratNazevOkresu(dtObce.Rows[poc]["ObiKodOkres"].ToString(), ref succeslogpsc) + "|" + 0 + "|" +
                                   dtObce.Rows[poc]["ObiKodOkres"] + "|" + uradJeORP + "|";
                            wriLog.WriteLine(text);
                            if (succeslogpsc != "") { wriLog.WriteLine(succeslogpsc); }
                            writerFenz025.WriteLine(text);
                            // Sets ObiKod for NU runs; it feeds the FENZ044 placeholder row and
                            // the voting-district filter.
                            ObiKod = dtObce.Rows[poc]["ObiKod"].ToString();
                        }
                    }
                    wriLog.WriteLine(NRS + "Naplněn soubor: FENZ037.DAT - Identifikace (potřeba zkontrolovat název okresu - první 1)\r\n");
                    using (StreamWriter writerFenz037 = new StreamWriter(pathSlozka + "FENZ037.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtObce.Rows.Count; poc++)
                        {
                            // Looks the district name up again instead of reusing the FENZ025
                            // result; succeslogpsc is overwritten by this call.
                            text = VratNazevOkresu(dtObce.Rows[poc]["ObiKodOkres"].ToString(), ref succeslogpsc) + "|" +
                                   dtObce.Rows[poc]["ObiKodOkres"] + "|" + dtObce.Rows[poc]["ObiNazev"] + "|" +
                                   dtObce.Rows[poc]["ObiKod"] + "|" + hodnotaNeurc + "|" + "Neurčená" + "|";
                            wriLog.WriteLine(text);
                            if (succeslogpsc != "") { wriLog.WriteLine(succeslogpsc); }
                            writerFenz037.WriteLine(text);
                        }
                    }
                    // FENZ038 is only checked, not written: its line is built for the log alone.
                    wriLog.WriteLine(NRS + "Kontrola souboru : FENZ038.DAT - Obce\r\n");
                    // The loop rebuilds text for each row and only the last line is logged after
                    // it; the single-municipality rule above leaves exactly one row.
                    for (poc = 0; poc < dtObce.Rows.Count; poc++)
                    {
                        // The validity date goes through VratDatumString, so an empty ObiPlatiOd
                        // becomes {NULL}.
                        text = dtObce.Rows[poc]["ObiKod"] + "|" + dtObce.Rows[poc]["ObiNazev"] + "|" + " " + "|" + dtObce.Rows[poc]["ObiKodOkres"] + "|" + " " + "|" + "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" +
                               "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" + 1 + "|" + VratDatumString(dtObce.Rows[poc]["ObiPlatiOd"].ToString()) + "|" + "{NULL}" + "|" + (uradKodKraje == "" ? "0" : uradKodKraje) + "|" + "0" + "|";
                    }
                    // Logged outside the loop, after the last row has been built.
                    wriLog.WriteLine(text);
                }

                #endregion

                #region Městská část - tabulka (MESTSKYOBVOD) v XML je vždy jen jedna

                // Municipal districts; read in both modes because the address pass resolves their
                // names.
                DataTable dtMomc = new DataTable();
                dtMomc.Columns.Add("MciKod", typeof(string)); // kód městského obvodu nebo městské části hl. m. Prahy
                dtMomc.Columns.Add("MciNazev", typeof(string)); // název
                dtMomc.Columns.Add("MciKodObec", typeof(string)); // kód obce, které je součástí
                dtMomc.Columns.Add("MciPlatiOd", typeof(string)); // je určený v době, od - do

                xmlelement = new List<string>();
                string MciKod = ES;
                string MciNazev = ES;
                string MciKodObec = ES;
                string MciPlatiOd = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "mci:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:Momc") { MciKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "mci:Nazev" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Momc") { MciNazev = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "mci:Obec" &&
                                     xmlelement[textReader.Depth - 3] == "vf:Momc") { MciKodObec = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "mci:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Momc") { MciPlatiOd = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            // A row is stored when a vf:Momc closes inside a parent also named
                            // vf:Momc; the scan stops when a vf:Momc closes directly under
                            // vf:Data.
                            if (textReader.Name == "vf:Momc" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            if (textReader.Name == "vf:Momc" &&
                                xmlelement[textReader.Depth - 1] == "vf:Momc")
                            {
                                DataRow newRow = dtMomc.NewRow();
                                newRow["MciKod"] = MciKod;
                                newRow["MciNazev"] = MciNazev;
                                newRow["MciKodObec"] = MciKodObec;
                                newRow["MciPlatiOd"] = MciPlatiOd;
                                dtMomc.Rows.Add(newRow);
                                MciPlatiOd = MciKodObec = MciNazev = MciKod = ES;
                            }
                        }
                    }
                }
                // Keyed by code so that the address pass can find a name from a building's
                // municipal-district code, including hodnotaNeurc.
                dtMomc.PrimaryKey = new DataColumn[] { dtMomc.Columns["MciKod"] };

                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Kontrola souboru: FENZ039.DAT - Městské části (potřeba kontroly a případného doplnění od 6 pozice, ??? není kde vzít) a řádek s Neurčenou - musí být jen jeden !!!!\r\n");
                    // Existing municipal districts are only written to the log for checking; no
                    // file is produced from them.
                    for (poc = 0; poc < dtMomc.Rows.Count; poc++)
                    {
                        text = dtMomc.Rows[poc]["MciKod"] + "|" + dtMomc.Rows[poc]["MciNazev"] + "|" + dtMomc.Rows[poc]["MciKodObec"] + "|" + VratDatumString(dtMomc.Rows[poc]["MciPlatiOd"].ToString()) + "|" + "{NULL}" + "|" + 1 + "|" + 0 + "|" + 0 + "|" + 0 + "|" + 0 + "|";
                        wriLog.WriteLine(text);
                    }
                    // FENZ039 is written only when the file has no municipal district: a single
                    // placeholder row with code hodnotaNeurc, tied to the municipality. The file
                    // is opened in append mode, so each rerun into the same SAU folder adds
                    // another line.
                    if (dtMomc.Rows.Count == 0)
                    {
                        using (StreamWriter writerFenz039 = new StreamWriter(pathSlozka + "FENZ039.DAT", true, Encoding.Default))
                        {
                            // dtObce.Rows[0] always exists here, because the single-municipality
                            // check returned earlier otherwise.
                            text = hodnotaNeurc + "|" + "Neurčená                                        " + "|" + dtObce.Rows[0]["ObiKod"] + "|" + "{NULL}" + "|" + "{NULL}" + "|" + 1 + "|" + 0 + "|" + 0 + "|" + 0 + "|" + 0 + "|";
                            wriLog.WriteLine(text);
                            writerFenz039.WriteLine(text);
                        }
                    }
                }

                #endregion

                #region Části obce - tabulka

                // District parts; in both modes they are the only route from a building to its
                // municipality code in the address pass.
                DataTable dtCoi = new DataTable();
                dtCoi.Columns.Add("CoiKod", typeof(string)); // kód části obce
                dtCoi.Columns.Add("CoiNazev", typeof(string)); // název
                dtCoi.Columns.Add("CoiKodObce", typeof(string)); // kód obce, které je součástí
                dtCoi.Columns.Add("CoiPlatiOd", typeof(string)); // je určený v době, od - do

                xmlelement = new List<string>();
                string CoiKod = ES;
                string CoiNazev = ES;
                string CoiKodObce = ES;
                string CoiPlatiOd = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "coi:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:CastObce") { CoiKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "coi:Nazev" &&
                                     xmlelement[textReader.Depth - 2] == "vf:CastObce") { CoiNazev = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "coi:Obec" &&
                                     xmlelement[textReader.Depth - 3] == "vf:CastObce") { CoiKodObce = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "coi:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:CastObce") { CoiPlatiOd = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            // Parts are stored when a vf:CastObce closes under vf:CastiObci; the
                            // scan stops at a vf:CastObce closing directly under vf:Data.
                            if (textReader.Name == "vf:CastObce" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            if (textReader.Name == "vf:CastObce" &&
                                xmlelement[textReader.Depth - 1] == "vf:CastiObci")
                            {
                                DataRow newRow = dtCoi.NewRow();
                                newRow["CoiKod"] = CoiKod;
                                newRow["CoiNazev"] = CoiNazev;
                                newRow["CoiKodObce"] = CoiKodObce;
                                newRow["CoiPlatiOd"] = CoiPlatiOd;
                                dtCoi.Rows.Add(newRow);
                                CoiPlatiOd = CoiKodObce = CoiNazev = CoiKod = ES;
                            }
                        }
                    }
                }
                // Keyed by code for the lookup from a building's district part.
                dtCoi.PrimaryKey = new DataColumn[] { dtCoi.Columns["CoiKod"] };

                // FENZ040 is only logged, and only when at least one part exists.
                if (TypAkce == "NU" && dtCoi.Rows.Count > 0)
                {
                    wriLog.WriteLine(NRS + "Kontrola souboru: FENZ040.DAT - Části obce\r\n");
                    for (poc = 0; poc < dtCoi.Rows.Count; poc++)
                    {
                        text = dtCoi.Rows[poc]["CoiKod"] + "|" + 0 + "|" + dtCoi.Rows[poc]["CoiNazev"] + "|" + dtCoi.Rows[poc]["CoiKodObce"] + "|" + hodnotaNeurc + "|" + 1 + "|" + VratDatumString(dtCoi.Rows[poc]["CoiPlatiOd"].ToString()) + "|" + "{NULL}" + "|";
                        wriLog.WriteLine(text);
                    }
                }

                #endregion

                #region Katastralní území - tabulka

                // Cadastral areas, used by the settlement-unit output and to name the area of each
                // address place.
                DataTable dtKui = new DataTable();
                dtKui.Columns.Add("KuiKod", typeof(string)); // kód katastrálního území
                dtKui.Columns.Add("KuiNazev", typeof(string)); // název
                dtKui.Columns.Add("KuiKodObce", typeof(string)); // kód obce, které je součástí
                dtKui.Columns.Add("KuiPlatiOd", typeof(string)); // je určený v době, od - do

                xmlelement = new List<string>();
                string KuiKod = ES;
                string KuiNazev = ES;
                string KuiKodObce = ES;
                string KuiPlatiOd = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "kui:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:KatastralniUzemi") { KuiKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "kui:Nazev" &&
                                     xmlelement[textReader.Depth - 2] == "vf:KatastralniUzemi") { KuiNazev = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "kui:Obec" &&
                                     xmlelement[textReader.Depth - 3] == "vf:KatastralniUzemi") { KuiKodObce = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "kui:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:KatastralniUzemi") { KuiPlatiOd = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            if (textReader.Name == "vf:KatastralniUzemi" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            // A row is stored for a vf:KatastralniUzemi closing inside a parent of
                            // the same name; the check above stops the scan when one closes
                            // directly under vf:Data.
                            if (textReader.Name == "vf:KatastralniUzemi" &&
                                xmlelement[textReader.Depth - 1] == "vf:KatastralniUzemi")
                            {
                                DataRow newRow = dtKui.NewRow();
                                newRow["KuiKod"] = KuiKod;
                                newRow["KuiNazev"] = KuiNazev;
                                newRow["KuiKodObce"] = KuiKodObce;
                                newRow["KuiPlatiOd"] = KuiPlatiOd;
                                dtKui.Rows.Add(newRow);
                                KuiPlatiOd = KuiKodObce = KuiNazev = KuiKod = ES;
                            }
                        }
                    }
                }
                // Keyed by code so that settlement units and address places can resolve the
                // municipality and the name.
                dtKui.PrimaryKey = new DataColumn[] { dtKui.Columns["KuiKod"] };

                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Naplněn soubor: FENZ044.DAT - Katastrální území\r\n");
                    using (StreamWriter writerFenz044 = new StreamWriter(pathSlozka + "FENZ044.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtKui.Rows.Count; poc++)
                        {
                            // One line per area: code, name, municipality code and four zero
                            // columns.
                            text = dtKui.Rows[poc]["KuiKod"] + "|" + dtKui.Rows[poc]["KuiNazev"] + "|" + dtKui.Rows[poc]["KuiKodObce"] + "|" + 0 + "|" + 0 + "|" + 0 + "|" + 0 + "|";
                            wriLog.WriteLine(text);
                            writerFenz044.WriteLine(text);
                        }
                        // Placeholder area coded hodnotaNeurc and attached to ObiKod; address
                        // places with no resolvable area point to this code in FENZ045.
                        text = hodnotaNeurc + "|" + "Neurčené" + "|" + ObiKod + "|" + 0 + "|" + 0 + "|" + 0 + "|" + 0 + "|";
                        wriLog.WriteLine(text);
                        writerFenz044.WriteLine(text);
                    }
                    // Both counts include the placeholder row: 3 areas give 4 records. This is the
                    // first value of executelog.
                    executelog = "TAB044=uirku                                              |  " +
                                        (dtKui.Rows.Count + 1) + " | FENZ044.DAT   |  " + (dtKui.Rows.Count + 1) + NR;
                }

                #endregion

                #region Základní sídelní jednotky - tabulka

                // Basic settlement units; each is linked to a cadastral area, not directly to a
                // municipality.
                DataTable dtZsj = new DataTable();
                dtZsj.Columns.Add("ZjiKod", typeof(string));
                dtZsj.Columns.Add("ZjiNazev", typeof(string));
                dtZsj.Columns.Add("ZjiKodKui", typeof(string));
                dtZsj.Columns.Add("ZjiPlatiOd", typeof(string));

                xmlelement = new List<string>();
                string ZjiKod = ES;
                string ZjiNazev = ES;
                string ZjiKodKui = ES;
                string ZjiPlatiOd = ES;
                // Not read from the XML; the FENZ043 loop derives it from the unit's cadastral
                // area.
                string ZjiKodObce = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "zji:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:Zsj") { ZjiKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "zji:Nazev" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Zsj") { ZjiNazev = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "kui:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "zji:KatastralniUzemi" &&
                                     xmlelement[textReader.Depth - 3] == "vf:Zsj") { ZjiKodKui = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "zji:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Zsj") { ZjiPlatiOd = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            if (textReader.Name == "vf:Zsj" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            if (textReader.Name == "vf:Zsj" &&
                                xmlelement[textReader.Depth - 1] == "vf:Zsj")
                            {
                                DataRow newRow = dtZsj.NewRow();
                                newRow["ZjiKod"] = ZjiKod;
                                newRow["ZjiNazev"] = ZjiNazev;
                                newRow["ZjiKodKui"] = ZjiKodKui;
                                newRow["ZjiPlatiOd"] = ZjiPlatiOd;
                                dtZsj.Rows.Add(newRow);
                                ZjiPlatiOd = ZjiKodKui = ZjiNazev = ZjiKod = ES;
                            }
                        }
                    }
                }
                dtZsj.PrimaryKey = new DataColumn[] { dtZsj.Columns["ZjiKod"] };

                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Naplněn soubor: FENZ043.DAT - Základní sídelní jednotky\r\n");
                    using (StreamWriter writerFenz043 = new StreamWriter(pathSlozka + "FENZ043.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtZsj.Rows.Count; poc++)
                        {
                            // The municipality comes from the unit's cadastral area. If no area
                            // matches, the value found for the previous unit is kept, because
                            // ZjiKodObce is not reset inside the loop.
                            DataRow row = dtKui.Rows.Find(dtZsj.Rows[poc]["ZjiKodKui"]);
                            if (row != null) { ZjiKodObce = row["KuiKodObce"].ToString(); }
                            // If no unit so far has matched an area, the single municipality's
                            // code is used.
                            if (ZjiKodObce == "") { ZjiKodObce = dtObce.Rows[0]["ObiKod"].ToString(); }
                            text = dtZsj.Rows[poc]["ZjiKod"] + "|" + 0 + "|" + " " + "|" + dtZsj.Rows[poc]["ZjiNazev"] + "|" + ZjiKodObce + "|" + 0 + "|" + 0 + "|" + 0 + "|" + 0 + "|";
                            wriLog.WriteLine(text);
                            writerFenz043.WriteLine(text);
                        }
                        // Placeholder unit coded hodnotaNeurc in the single municipality.
                        text = hodnotaNeurc + "|" + 0 + "|" + " " + "|" + "Neurčená" + "|" + dtObce.Rows[0]["ObiKod"] + "|" + 0 + "|" + 0 + "|" + 0 + "|" + 0 + "|";
                        wriLog.WriteLine(text);
                        writerFenz043.WriteLine(text);
                    }
                    // Prepended, so in the summary 043 comes before 044; the counts include the
                    // placeholder row.
                    executelog = "TAB043=uirzsj                                             |  " +
                                        (dtZsj.Rows.Count + 1) + " | FENZ043.DAT   |  " + (dtZsj.Rows.Count + 1) + NR +
                                        executelog;
                }

                #endregion

                #region Ulice - tabulka

                // Streets; in update mode only their names are used, in NU mode they also feed
                // FENZ041 and FENZ042.
                DataTable dtUli = new DataTable();
                dtUli.Columns.Add("UliKod", typeof(string));
                dtUli.Columns.Add("UliNazev", typeof(string));
                dtUli.Columns.Add("UliKodObce", typeof(string));
                dtUli.Columns.Add("UliPlatiOd", typeof(string));

                xmlelement = new List<string>();
                string UliKod = ES;
                string UliNazev = ES;
                string UliKodObce = ES;
                string UliPlatiOd = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "uli:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:Ulice") { UliKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "uli:Nazev" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Ulice") { UliNazev = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "uli:Obec" &&
                                     xmlelement[textReader.Depth - 3] == "vf:Ulice") { UliKodObce = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "uli:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Ulice") { UliPlatiOd = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            if (textReader.Name == "vf:Ulice" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            if (textReader.Name == "vf:Ulice" &&
                                xmlelement[textReader.Depth - 1] == "vf:Ulice")
                            {
                                DataRow newRow = dtUli.NewRow();
                                newRow["UliKod"] = UliKod;
                                newRow["UliNazev"] = UliNazev;
                                newRow["UliKodObce"] = UliKodObce;
                                newRow["UliPlatiOd"] = UliPlatiOd;
                                dtUli.Rows.Add(newRow);
                                UliKodObce = UliNazev = UliKod = ES;
                            }
                        }
                    }
                }
                // Keyed by code for the street-name lookup in the address pass.
                dtUli.PrimaryKey = new DataColumn[] { dtUli.Columns["UliKod"] };

                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Naplněn  soubor: FENZ042.DAT - Ulice - názvy - s čísly od 1\r\n");
                    using (StreamWriter writerFenz042 = new StreamWriter(pathSlozka + "FENZ042.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtUli.Rows.Count; poc++)
                        {
                            // Street names are numbered by position, 1 to n. FENZ041 uses the same
                            // numbers to refer to them, so both files have to be written from the
                            // same row order of dtUli.
                            text = (poc + 1) + "|" + dtUli.Rows[poc]["UliNazev"] + "|";
                            wriLog.WriteLine(text);
                            writerFenz042.WriteLine(text);
                        }
                        // 99001 is the number given to the placeholder name, and the placeholder
                        // row of FENZ041 refers to it.
                        text = 99001 + "|" + "Neurčená" + "|";
                        wriLog.WriteLine(text);
                        writerFenz042.WriteLine(text);
                    }
                    wriLog.WriteLine(NRS + "Naplněn  soubor: FENZ041.DAT - Ulice - s čísly od 1\r\n");
                    using (StreamWriter writerFenz041 = new StreamWriter(pathSlozka + "FENZ041.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtUli.Rows.Count; poc++)
                        {
                            // Row layout: street code, municipality code, name number (poc + 1,
                            // the same as in FENZ042), fixed columns, then the validity date
                            // through VratDatumString.
                            text = dtUli.Rows[poc]["UliKod"] + "|" + dtUli.Rows[poc]["UliKodObce"] + "|" + (poc + 1) + "|" + 0 + "|" + 0 + "|" + "{NULL}" + "|" + 0 + "|" + 1 + "|" + VratDatumString(dtUli.Rows[poc]["UliPlatiOd"].ToString()) + "|" + "{NULL}" + "|";
                            wriLog.WriteLine(text);
                            writerFenz041.WriteLine(text);
                        }
                        // Placeholder street coded hodnotaNeurc in the single municipality,
                        // pointing at name number 99001.
                        text = hodnotaNeurc + "|" + dtObce.Rows[0]["ObiKod"] + "|" + 99001 + "|" + 0 + "|" + 0 + "|" + " " + "|" + 0 + "|" + 1 + "|" + "{NULL}" + "|" + "{NULL}" + "|";
                        wriLog.WriteLine(text);
                        writerFenz041.WriteLine(text);
                    }
                    // Both lines count the streets plus the placeholder and are prepended, so 041
                    // and 042 head the summary.
                    executelog = "TAB041=uiruvp                                             |  " +
                                        (dtUli.Rows.Count + 1) + " | FENZ041.DAT   |  " + (dtUli.Rows.Count + 1) +
                                        "\r\nTAB042=uirnuvp                                            |  " +
                                        (dtUli.Rows.Count + 1) + " | FENZ042.DAT   |  " + (dtUli.Rows.Count + 1) + NR +
                                        executelog;
                }

                #endregion

                #region parcele - týká se jak čís.popisných, čís. evidenčních a čís. urbanistických

                // Parcels serve only as a lookup from a building's identifying parcel id to its
                // cadastral area and parcel number; no file is written from them.
                DataTable dtPai = new DataTable();
                dtPai.Columns.Add("PaiId", typeof(string));
                dtPai.Columns.Add("PaiKodKui", typeof(string));
                dtPai.Columns.Add("PaiKmenoveCislo", typeof(string));
                dtPai.Columns.Add("PaiPododdeleni", typeof(string));
                dtPai.Columns.Add("PaiDruhCislovani", typeof(string));

                xmlelement = new List<string>();
                string PaiId = ES;
                string PaiKodKui = ES;
                string PaiKmenoveCislo = ES;
                string PaiPododdeleni = ES;
                string PaiDruhCislovani = ES;
                using (textReader = OtevriXml(fileXml))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "pai:Id" &&
                                xmlelement[textReader.Depth - 2] == "vf:Parcela") { PaiId = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "kui:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "pai:KatastralniUzemi" &&
                                     xmlelement[textReader.Depth - 3] == "vf:Parcela") { PaiKodKui = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "pai:KmenoveCislo" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Parcela") { PaiKmenoveCislo = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "pai:PododdeleniCisla" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Parcela") { PaiPododdeleni = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "pai:DruhCislovaniKod" &&
                                     xmlelement[textReader.Depth - 2] == "vf:Parcela") { PaiDruhCislovani = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            if (textReader.Name == "vf:Parcela" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            // Only parcels whose parent is vf:Parcely are stored; the scan stops
                            // when a vf:Parcela closes directly under vf:Data.
                            if (textReader.Name == "vf:Parcela" &&
                                xmlelement[textReader.Depth - 1] == "vf:Parcely")
                            {
                                DataRow newRow = dtPai.NewRow();
                                newRow["PaiId"] = PaiId;
                                newRow["PaiKodKui"] = PaiKodKui;
                                newRow["PaiKmenoveCislo"] = PaiKmenoveCislo;
                                newRow["PaiPododdeleni"] = PaiPododdeleni;
                                newRow["PaiDruhCislovani"] = PaiDruhCislovani;
                                dtPai.Rows.Add(newRow);
                                PaiDruhCislovani = PaiPododdeleni = PaiKmenoveCislo = PaiKodKui = PaiId = ES;
                            }
                        }
                    }
                }
                // Keyed by PaiId; the address pass looks up the building's SoiIdParcela here.
                dtPai.PrimaryKey = new DataColumn[] { dtPai.Columns["PaiId"] };

                #endregion

                #region stavbecni objekty - tabulka

                // Buildings; each address place finds its building by the soi:Kod nested under
                // ami:StavebniObjekt.
                DataTable dtSoi = new DataTable();
                dtSoi.Columns.Add("SoiKod", typeof(string)); // kód stavebního objektu
                dtSoi.Columns.Add("SoiCisD", typeof(string)); // číslo domovní
                dtSoi.Columns.Add("SoiTypCisD", typeof(string)); // typ domovního čísla kodovník
                dtSoi.Columns.Add("SoiIdParcela", typeof(string)); // id identifikační parcely
                dtSoi.Columns.Add("SoiKodCastObce", typeof(string)); // kód části obce
                dtSoi.Columns.Add("SoiKodMOMC", typeof(string)); // kód městského obvodu nebo městské části hl. m. Prahy
                dtSoi.Columns.Add("SoiPlatiOd", typeof(string)); // je určen v době, od - do
                dtSoi.Columns.Add("SoiDokonceni", typeof(string)); // datum dokončení stavby

                xmlelement = new List<string>();
                string SoiKod = ES;
                string SoiCisD = ES;
                string SoiTypCisD = ES;
                string SoiIdParcela = ES;
                string SoiKodCastObce = ES;
                string SoiKodMOMC = ES;
                string SoiPlatiOd = ES;
                string SoiDokonceni = ES;
                // Same scan pattern as the passes above, without a using block around the reader.
                textReader = OtevriXml(fileXml);
                while (textReader.Read())
                {
                    if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                    else if (textReader.NodeType == XmlNodeType.Text)
                    {
                        if (xmlelement[textReader.Depth - 1] == "soi:Kod" &&
                            xmlelement[textReader.Depth - 2] == "vf:StavebniObjekt") { SoiKod = textReader.Value; }
                        else if (xmlelement[textReader.Depth - 1] == "com:CisloDomovni" &&
                                 xmlelement[textReader.Depth - 2] == "soi:CisloDomovni" &&
                                 xmlelement[textReader.Depth - 3] == "vf:StavebniObjekt") { SoiCisD = textReader.Value; }
                        else if (xmlelement[textReader.Depth - 1] == "pai:Id" &&
                                 xmlelement[textReader.Depth - 2] == "soi:IdentifikacniParcela" &&
                                 xmlelement[textReader.Depth - 3] == "vf:StavebniObjekt") { SoiIdParcela = textReader.Value; }
                        // This chain starts with a plain if, so it is tested on every text node
                        // even after the first chain matched; the element names tested are all
                        // different, so at most one assignment takes place. SoiTypCisD holds the
                        // text of soi:TypStavebnihoObjektuKod.
                        if (xmlelement[textReader.Depth - 1] == "soi:TypStavebnihoObjektuKod" &&
                            xmlelement[textReader.Depth - 2] == "vf:StavebniObjekt") { SoiTypCisD = textReader.Value; }
                        else if (xmlelement[textReader.Depth - 1] == "coi:Kod" &&
                                 xmlelement[textReader.Depth - 2] == "soi:CastObce" &&
                                 xmlelement[textReader.Depth - 3] == "vf:StavebniObjekt") { SoiKodCastObce = textReader.Value; }
                        else if (xmlelement[textReader.Depth - 1] == "mci:Kod" &&
                                 xmlelement[textReader.Depth - 2] == "soi:Momc" &&
                                 xmlelement[textReader.Depth - 3] == "vf:StavebniObjekt") { SoiKodMOMC = textReader.Value; }
                        else if (xmlelement[textReader.Depth - 1] == "soi:PlatiOd" &&
                                 xmlelement[textReader.Depth - 2] == "vf:StavebniObjekt") { SoiPlatiOd = textReader.Value; }
                        else if (xmlelement[textReader.Depth - 1] == "soi:Dokonceni" &&
                                 xmlelement[textReader.Depth - 2] == "vf:StavebniObjekt") { SoiDokonceni = textReader.Value; }
                    }
                    else if (textReader.NodeType == XmlNodeType.EndElement)
                    {
                        if (textReader.Name == "vf:StavebniObjekt" &&
                            xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                        xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                        if (textReader.Name == "vf:StavebniObjekt" &&
                            xmlelement[textReader.Depth - 1] == "vf:StavebniObjekty")
                        {
                            DataRow newRow = dtSoi.NewRow();
                            newRow["SoiKod"] = SoiKod;
                            newRow["SoiCisD"] = SoiCisD;
                            newRow["SoiIdParcela"] = SoiIdParcela;
                            newRow["SoiTypCisD"] = SoiTypCisD;
                            newRow["SoiKodCastObce"] = SoiKodCastObce;
                            newRow["SoiKodMOMC"] = SoiKodMOMC;
                            newRow["SoiPlatiOd"] = SoiPlatiOd;
                            newRow["SoiDokonceni"] = SoiDokonceni;
                            dtSoi.Rows.Add(newRow);
                            SoiDokonceni = SoiPlatiOd = SoiKodMOMC = SoiKodCastObce = SoiTypCisD = SoiIdParcela = SoiCisD = SoiKod = ES;
                        }
                    }
                }
                // Keyed by building code for the join from address places.
                dtSoi.PrimaryKey = new DataColumn[] { dtSoi.Columns["SoiKod"] };

                #endregion

                #region volební okrsky

                DataTable dtVoi = new DataTable();
                dtVoi.Columns.Add("VoiKod", typeof(string)); // kód volebního okrsku
                dtVoi.Columns.Add("VoiCislo", typeof(string)); // číslo volebního okrsku
                dtVoi.Columns.Add("VoiKodObec", typeof(string)); // kód obce, které je součástí číselník
                dtVoi.Columns.Add("VoiKodMc", typeof(string)); // kód městské části
                dtVoi.Columns.Add("VoiPlatiOd", typeof(string)); // je určený v době, od - do
                dtVoi.Columns.Add("VoiPoznamka", typeof(string)); // poznámka

                xmlelement = new List<string>();
                string VoiKod = ES;
                string VoiCislo = ES;
                string VoiKodObec = ES;
                string VoiKodMc = ES;
                string VoiPlatiOd = ES;
                string VoiPoznamka = ES;
                // Voting districts come from the second file and are read until a vf:VO closes
                // directly under vf:Data.
                using (textReader = OtevriXml(fileXmlVo))
                {
                    while (textReader.Read())
                    {
                        if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                        else if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "voi:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:VO") { VoiKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "voi:Cislo" &&
                                     xmlelement[textReader.Depth - 2] == "vf:VO") { VoiCislo = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "obi:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "voi:Obec" &&
                                     xmlelement[textReader.Depth - 3] == "vf:VO") { VoiKodObec = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "mci:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "voi:Momc" &&
                                     xmlelement[textReader.Depth - 3] == "vf:VO") { VoiKodMc = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "voi:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:VO") { VoiPlatiOd = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "voi:Poznamka" &&
                                     xmlelement[textReader.Depth - 2] == "vf:VO") { VoiPoznamka = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            if (textReader.Name == "vf:VO" &&
                                xmlelement[textReader.Depth - 1] == "vf:Data") { break; }
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            if (textReader.Name == "vf:VO" &&
                                xmlelement[textReader.Depth - 1] == "vf:VolebniOkrsek")
                            {
                                // Only districts of the municipality in ObiKod are kept, so a file
                                // covering many municipalities shrinks to one. The accumulators
                                // are reset whether or not the row was kept.
                                if (VoiKodObec == ObiKod)
                                {
                                    DataRow newRow = dtVoi.NewRow();
                                    newRow["VoiKod"] = VoiKod;
                                    newRow["VoiCislo"] = VoiCislo;
                                    newRow["VoiKodObec"] = VoiKodObec;
                                    newRow["VoiKodMc"] = VoiKodMc;
                                    newRow["VoiPlatiOd"] = VoiPlatiOd;
                                    newRow["VoiPoznamka"] = VoiPoznamka;
                                    dtVoi.Rows.Add(newRow);
                                }
                                VoiPoznamka = VoiPlatiOd = VoiKodMc = VoiKodObec = VoiCislo = VoiKod = ES;
                            }
                        }
                    }
                }
                // Keyed by district code for the lookups from an address place's ami:VOKod.
                dtVoi.PrimaryKey = new DataColumn[] { dtVoi.Columns["VoiKod"] };

                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Naplněn  soubor: FENZ063.DAT - Číselník volebních okrsků : \r\n");
                    using (StreamWriter writerFenz063 = new StreamWriter(pathSlozka + "FENZ063.DAT", false, Encoding.Default))
                    {
                        for (poc = 0; poc < dtVoi.Rows.Count; poc++)
                        {
                        // An empty municipal-district code becomes hodnotaNeurc. Each row also
                        // carries cisloSoVo and the current local time as yyyy-MM-dd HH:mm:ss.000,
                        // so reruns on the same input differ in that column.
                        text = (poc + 1) + "|" + dtVoi.Rows[poc]["VoiKod"] + "|" + dtVoi.Rows[poc]["VoiKodObec"] + "|" + 
                                    (dtVoi.Rows[poc]["VoiKodMc"].ToString() == "" ? hodnotaNeurc : dtVoi.Rows[poc]["VoiKodMc"]) + "|" + 
                                    dtVoi.Rows[poc]["VoiCislo"] + "|" + " " + "|" + " " + "|" + dtVoi.Rows[poc]["VoiPoznamka"] + "|" + VratDatumString(dtVoi.Rows[poc]["VoiPlatiOd"].ToString()) + "|" +
                                    "{NULL}" + "|" + cisloSoVo + "|" + 1 + "|" + "admin" + "|" + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + ".000" + "|" + 4 + "|";
                            wriLog.WriteLine(text);
                            writerFenz063.WriteLine(text);
                        }
                    }
                }

                #endregion

                #region adresni mista - souběh s 045

                // Address places, the entity that every output row is built from; the table has no
                // key because its rows are only iterated in order.
                DataTable dtAmi = new DataTable();
                dtAmi.Columns.Add("AmiKod", typeof(string));
                dtAmi.Columns.Add("AmiCisD", typeof(string));
                dtAmi.Columns.Add("AmiPsc", typeof(string));
                dtAmi.Columns.Add("AmiKodStO", typeof(string));
                dtAmi.Columns.Add("AmiKodUlice", typeof(string));
                dtAmi.Columns.Add("AmiVoKod", typeof(string));
                dtAmi.Columns.Add("AmiPlatiOd", typeof(string));
                dtAmi.Columns.Add("AmiCisO", typeof(string));
                dtAmi.Columns.Add("AmiCisOP", typeof(string));

                xmlelement = new List<string>();
                string AmiKod = ES;
                string AmiCisD = ES;
                string AmiPsc = ES;
                string AmiKodStO = ES;
                string AmiKodUlice = ES;
                string AmiVoKod = ES;
                string AmiPlatiOd = ES;
                string AmiCisO = ES;
                string AmiCisOP = ES;
                // Output fields resolved for each address place from the lookup tables. The loop
                // below resets most of them after each place, but OObecNazev and OOkresNazev carry
                // over, so the district lookup is not repeated for every address.
                string Ostavtyp = ES;
                string Ostavcis = ES;
                string Ocastobce = ES;
                string Omomckod = ES;
                string Oobeckod = ES;
                string Ookreskod = ES;
                string OObecNazev = ES;
                string OOkresNazev = ES;
                string OKuKod = ES;
                string OcisloVo = ES;
                // Unlike the other passes this scan has no early stop, so the whole file is read
                // to its end.
                textReader = OtevriXml(fileXml);
                while (textReader.Read())
                {
                    if (textReader.NodeType == XmlNodeType.Element) { xmlelement.Insert(textReader.Depth, textReader.Name); }
                    else
                    {
                        if (textReader.NodeType == XmlNodeType.Text)
                        {
                            if (xmlelement[textReader.Depth - 1] == "ami:Kod" &&
                                xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "ami:CisloDomovni" &&
                                     xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiCisD = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "ami:Psc" &&
                                     xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiPsc = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "soi:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "ami:StavebniObjekt" &&
                                     xmlelement[textReader.Depth - 3] == "vf:AdresniMisto") { AmiKodStO = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "ami:VOKod" &&
                                     xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiVoKod = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "ami:PlatiOd" &&
                                     xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiPlatiOd = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "ami:CisloOrientacni" &&
                                     xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiCisO = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "ami:CisloOrientacniPismeno" &&
                                     xmlelement[textReader.Depth - 2] == "vf:AdresniMisto") { AmiCisOP = textReader.Value; }
                            else if (xmlelement[textReader.Depth - 1] == "uli:Kod" &&
                                     xmlelement[textReader.Depth - 2] == "ami:Ulice" &&
                                     xmlelement[textReader.Depth - 3] == "vf:AdresniMisto") { AmiKodUlice = textReader.Value; }
                        }
                        else if (textReader.NodeType == XmlNodeType.EndElement)
                        {
                            // Here the path is cut first and the parent test runs afterwards;
                            // since the cut keeps index Depth - 1, the parent is still present.
                            xmlelement.RemoveRange(textReader.Depth, xmlelement.Count - textReader.Depth);
                            if (textReader.Name == "vf:AdresniMisto" &&
                                xmlelement[textReader.Depth - 1] == "vf:AdresniMista")
                            {
                                DataRow newRow = dtAmi.NewRow();
                                newRow["AmiKod"] = AmiKod;
                                newRow["AmiCisD"] = AmiCisD;
                                newRow["AmiPsc"] = AmiPsc;
                                newRow["AmiKodStO"] = AmiKodStO;
                                newRow["AmiKodUlice"] = AmiKodUlice;
                                newRow["AmiVoKod"] = AmiVoKod;
                                newRow["AmiPlatiOd"] = AmiPlatiOd;
                                newRow["AmiCisO"] = AmiCisO;
                                newRow["AmiCisOP"] = AmiCisOP;
                                dtAmi.Rows.Add(newRow);
                                AmiCisOP = AmiCisO = AmiPlatiOd = AmiVoKod = AmiKodUlice = AmiKodStO = AmiPsc = AmiCisD = AmiKod = ES;
                            }
                        }
                    }
                }

                if (TypAkce == "NU") { wriLog.WriteLine(NRS + "Naplněn  soubor: FENZ045.DAT - Adresní místa\r\n"); }
                // FENZ045 is opened in both modes. In update mode nothing is written to it, and
                // the empty file is deleted with the folder at the end.
                using (StreamWriter writerFenz045 = new StreamWriter(pathSlozka + "FENZ045.DAT", false, Encoding.Default))
                {
                    for (int a = 0; a < dtAmi.Rows.Count; a++)
                    {
                        string OKuNazev = ES;
                        string OCastObceNazev = ES;
                        string OMomcNazev = ES;
                        string OUliceNazev = ES;
                        // Default parcel field when no identifying parcel is found: nine zeros.
                        string Omista_par = "000000000";
                        // Join chain: address place to building (dtSoi), building to parcel
                        // (dtPai), parcel to cadastral area (dtKui); separately, the building's
                        // district part leads to the municipality (dtCoi, dtObce) and on to the
                        // district code. Any step that finds no row leaves its fields at their
                        // reset or default values.
                        DataRow row = dtSoi.Rows.Find(dtAmi.Rows[a]["AmiKodStO"]);
                        if (row != null)
                        {
                            Ocastobce = row["SoiKodCastObce"].ToString();
                            Omomckod = row["SoiKodMOMC"].ToString();
                            // A building with no municipal district gets hodnotaNeurc, which is
                            // then looked up in dtMomc like any other code.
                            if (Omomckod == "") { Omomckod = hodnotaNeurc; }
                            Ostavtyp = row["SoiTypCisD"].ToString();
                            // Building type 1 becomes a blank marker, 2 becomes E, any other value
                            // X. With no matching building, Ostavtyp stays empty.
                            if (Ostavtyp == "1") { Ostavtyp = " "; }
                            else if (Ostavtyp == "2") { Ostavtyp = "E"; }
                            else { Ostavtyp = "X"; }
                            Ostavcis = row["SoiIdParcela"].ToString();
                            SoiDokonceni = row["SoiDokonceni"].ToString();
                            // Reorders a completion date laid out as YYYY-MM-DD… into DDMMYYYY by
                            // taking the characters at 8–9, 5–6 and 0–3; an empty date becomes
                            // 00000000. SoiDokonceni is reused here as a working variable.
                            SoiDokonceni = SoiDokonceni == ES ? "00000000" : SoiDokonceni.Substring(8, 2) + SoiDokonceni.Substring(5, 2) + SoiDokonceni.Substring(0, 4);
                        }
                        // With no building row, Ostavcis is empty and the parcel lookup searches
                        // for the empty string.
                        DataRow rowP = dtPai.Rows.Find(Ostavcis);
                        if (rowP != null)
                        {
                            OKuKod = rowP["PaiKodKui"].ToString();
                            // Joins kind (1 character), main number (5) and subdivision (3), each
                            // padded on the left with zeros: kind 2, number 123, subdivision 4
                            // give 200123004. PadLeft never shortens a value, so a longer value
                            // widens the field.
                            Omista_par = rowP["PaiDruhCislovani"].ToString().PadLeft(1, '0') +
                                         rowP["PaiKmenoveCislo"].ToString().PadLeft(5, '0') +
                                         rowP["PaiPododdeleni"].ToString().PadLeft(3, '0');
                        }
                        // An address place with no resolvable cadastral area gets hodnotaNeurc and
                        // keeps an empty area name.
                        if (OKuKod == ES) { OKuKod = hodnotaNeurc; }
                        else
                        {
                            DataRow rowKu = dtKui.Rows.Find(OKuKod);
                            if (rowKu != null) { OKuNazev = rowKu["KuiNazev"].ToString(); }
                        }
                        DataRow rowMomc = dtMomc.Rows.Find(Omomckod);
                        if (rowMomc != null) { OMomcNazev = rowMomc["MciNazev"].ToString(); }
                        // The municipality code is reached only through the district part. Without
                        // a match, Oobeckod and Ookreskod stay empty, and OObecNazev keeps the
                        // previous address's value.
                        DataRow rowCoi = dtCoi.Rows.Find(Ocastobce);
                        if (rowCoi != null)
                        {
                            Oobeckod = rowCoi["CoiKodObce"].ToString();
                            OCastObceNazev = rowCoi["CoiNazev"].ToString();
                        }
                        DataRow rowObec = dtObce.Rows.Find(Oobeckod);
                        if (rowObec != null)
                        {
                            Ookreskod = rowObec["ObiKodOkres"].ToString();
                            OObecNazev = rowObec["ObiNazev"].ToString();
                        }
                        // An empty street code means an address without a street; its street name
                        // then stays empty.
                        if (dtAmi.Rows[a]["AmiKodUlice"].ToString() != "")
                        {
                            DataRow rowU = dtUli.Rows.Find(dtAmi.Rows[a]["AmiKodUlice"].ToString());
                            if (rowU != null) { OUliceNazev = rowU["UliNazev"].ToString(); }
                        }
                        OcisloVo = "0";
                        // The voting-district number is resolved here only in update mode, by the
                        // address's VO code, and an empty number becomes 0. NU runs resolve it
                        // again in the FENZ046 loop.
                        if (TypAkce != "NU" && dtAmi.Rows[a]["AmiVoKod"].ToString() != "")
                        {
                            DataRow rowVO = dtVoi.Rows.Find(dtAmi.Rows[a]["AmiVoKod"]);
                            if (rowVO != null)
                            {
                                OcisloVo = rowVO["VoiCislo"].ToString();
                                if (OcisloVo == "") { OcisloVo = "0"; }
                            }
                        }

                        if (TypAkce == "NU")
                        {
                            // Oporadi is the 1-based position in dtAmi. FENZ046 numbers its rows
                            // the same way (a + 1), which pairs each FENZ046 row with its FENZ045
                            // row.
                            string Oporadi = (a + 1).ToString();
                            // A missing street code becomes hodnotaNeurc, a missing orientation
                            // number 0 and a missing letter a blank. With zapisOverZR the last
                            // three columns hold the address code, its validity date through
                            // VratDatumString and the header date datumXml.
                            text = Ookreskod + "|" + Oobeckod + "|" + Omomckod + "|" + Ocastobce + "|" + hodnotaNeurc + "|" + 0 + "|" + " " + "|" + Oporadi + "|" +
                                   dtAmi.Rows[a]["AmiCisD"] + "|" + Ostavtyp + "|" + 0 + "|" +
                                   (dtAmi.Rows[a]["AmiKodUlice"].ToString() == "" ? hodnotaNeurc : dtAmi.Rows[a]["AmiKodUlice"]) + "|" +
                                   (dtAmi.Rows[a]["AmiCisO"].ToString() == "" ? 0 : dtAmi.Rows[a]["AmiCisO"]) + "|" +
                                   (dtAmi.Rows[a]["AmiCisOP"].ToString() == "" ? " " : dtAmi.Rows[a]["AmiCisOP"]) + "|" +
                                   0 + "|" + OKuKod + "|" + Omista_par + "|" + 1 + "|" + SoiDokonceni + "|" + dtAmi.Rows[a]["AmiPsc"] + "|" +
                                   0 + "|" + 0 + "|" + 0 + "|" + 0 + "|" + " " + "|" + Oporadi + "|" + dtAmi.Rows[a]["AmiKod"] + "|" +
                                   1 + "|" + 1 + "|" + 1 + "|" + dtAmi.Rows[a]["AmiKodStO"] + "|" +
                                   (zapisOverZR ? dtAmi.Rows[a]["AmiKod"] : "{NULL}") + "|" +
                                   (zapisOverZR ? VratDatumString(dtAmi.Rows[a]["AmiPlatiod"].ToString()) : "{NULL}") + "|" +
                                   (zapisOverZR ? datumXml.ToString("yyyy-MM-dd HH:mm:ss") + ".000" : "{NULL}") + "|";
                            wriLog.WriteLine(text);
                            writerFenz045.WriteLine(text);
                        }
                        else
                        {
                            // The district name is fetched from the database for the first
                            // address, when the name is still empty, and again whenever the
                            // resolved municipality name differs from nazevObce; otherwise the
                            // previous name is reused. The non-short-circuit | still evaluates
                            // both sides.
                            if (OOkresNazev == ES | OObecNazev != nazevObce)
                            {
                                OOkresNazev = VratNazevOkresu(Ookreskod, ref succeslogpsc);
                            }
                            DataRow rowObj = dtObjekty.NewRow();
                            // RowInt records the order of insertion, counting rows already in the
                            // table, before the final sort.
                            rowObj["RowInt"] = dtObjekty.Rows.Count;
                            // A second address with the same kod breaks the primary key and
                            // throws, which ends the run through the outer catch.
                            rowObj["kod"] = dtAmi.Rows[a]["AmiKod"];
                            rowObj["okres"] = OOkresNazev;
                            rowObj["obec"] = OObecNazev;
                            rowObj["mc"] = OMomcNazev;
                            rowObj["co"] = OCastObceNazev;
                            rowObj["ulice"] = OUliceNazev;
                            rowObj["cd"] = dtAmi.Rows[a]["AmiCisD"];
                            rowObj["cdznak"] = Ostavtyp;
                            rowObj["cor"] = dtAmi.Rows[a]["AmiCisO"];
                            rowObj["corp"] = dtAmi.Rows[a]["AmiCisOP"].ToString() == "" ? " " : dtAmi.Rows[a]["AmiCisOP"];
                            rowObj["kukod"] = OKuKod;
                            rowObj["ku"] = OKuNazev;
                            rowObj["psc"] = dtAmi.Rows[a]["AmiPsc"];
                            rowObj["datum_od"] = dtAmi.Rows[a]["AmiPlatiOd"];
                            rowObj["vokod"] = dtAmi.Rows[a]["AmiVoKod"];
                            rowObj["vo"] = OcisloVo;
                            rowObj["parcela"] = Omista_par;
                            dtObjekty.Rows.Add(rowObj);
                        }

                        // Resets the per-address fields so that a building or parcel missing for
                        // the next address does not inherit these values.
                        OKuKod = SoiDokonceni = Ookreskod = Oobeckod = Omomckod = Ocastobce = Ostavcis = Ostavtyp = ES;
                    }
                }
                // NU mode only: FENZ046 and the summary for the configuration file.
                if (TypAkce == "NU")
                {
                    wriLog.WriteLine(NRS + "Naplněn  soubor: FENZ046.DAT - Volební okrsky pro jednotlivé objekty\r\n");
                    using (StreamWriter writerFenz046 = new StreamWriter(pathSlozka + "FENZ046.DAT", false, Encoding.Default))
                    {
                        for (int a = 0; a < dtAmi.Rows.Count; a++)
                        {
                            // Looked up again here because the loop above resolves the number only
                            // in update mode; an address with no district gets 0.
                            DataRow rowVoi = dtVoi.Rows.Find(dtAmi.Rows[a]["AmiVoKod"]);
                            OcisloVo = "0";
                            if (rowVoi != null)
                            {
                                OcisloVo = rowVoi["VoiCislo"].ToString();
                                if (OcisloVo == "") { OcisloVo = "0"; }
                            }
                            // Row layout: position, VO number, nine {NULL} columns, then the VO
                            // number again.
                            text = (a + 1) + "|" + OcisloVo + "|" +
                                   "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" +
                                   "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" +
                                   "{NULL}" + "|" + "{NULL}" + "|" + "{NULL}" + "|" +
                                   OcisloVo + "|";
                            wriLog.WriteLine(text);
                            writerFenz046.WriteLine(text);
                        }
                    }
                    // Appended, so 045 and 046 end the summary; unlike the earlier sections these
                    // counts have no placeholder row.
                    executelog = executelog +
                                        "TAB045=uirdat                                             |  " +
                                        (dtAmi.Rows.Count) + " | FENZ045.DAT   |  " +
                                        (dtAmi.Rows.Count) + "\r\nTAB046=uiriuo                                             |  " +
                                        (dtAmi.Rows.Count) + " | FENZ046.DAT   |  " + (dtAmi.Rows.Count) + NR;
                    // The summary is logged as lines to be entered into fen_zal.ini; this method
                    // writes no ini file.
                    wriLog.WriteLine(NRS + "Oprava v souboru: fen_zal.ini\r\n");
                    wriLog.WriteLine(executelog);
                }
                if (TypAkce != "NU")
                {
                    // In update mode the only file created in the new SAUPO folder is FENZ045, so
                    // deleting it leaves the folder empty, as the non-recursive Directory.Delete
                    // requires.
                    File.Delete(pathSlozka + "FENZ045.DAT");
                    Directory.Delete(pathSlozka);

                    // Sorting through DefaultView and then ToTable yields a new table ordered by
                    // mc, co, ulice, cd, cdznak. cd is a string column, so house numbers sort as
                    // text: "10" comes before "9". The copy has no primary key, so kod is made the
                    // key again.
                    dtObjekty.DefaultView.Sort = "mc,co,ulice,cd,cdznak";
                    dtObjekty = dtObjekty.DefaultView.ToTable();
                    DataColumn[] PrimKeyCollumns = new DataColumn[1];
                    PrimKeyCollumns[0] = dtObjekty.Columns[dtObjekty.Columns.IndexOf("kod")];
                    dtObjekty.PrimaryKey = PrimKeyCollumns;
                    // Obj* accessors index rows in this sorted order, from 0 to dtPocetObj - 1.
                    dtPocetObj = dtObjekty.Rows.Count;
                    wriLog.WriteLine("Počet načtených objektů z XML souboru: " + dtPocetObj + NRL);
                }
                #endregion

                // On success the OK text is appended to whatever succesLog held on entry.
                succesLog = (succesLog + "Akce načtení XML souboru - proběhla OK");
            }
            catch (Exception exc)
            {
                // Only the exception message goes into succesLog; the log gets the full exception,
                // stack trace included.
                succesLog = succesLog + "\r\n! - chyba čtení XML: \r\n" + exc.Message;
                wriLog.WriteLine(" - ! chyba čtení XML:\r\n" + exc);
                return false;
            }

            // Reached only after every pass succeeded; rc still holds its initial true.
            return rc;
        }
        #endregion

        // Getery pro C#
        #region get setery hodnot dtObjekty
        public string objKod(int radek) //kod objektu 
        {
            // Each accessor reads one column of dtObjekty by row index; an index outside
            // 0..DtPocetObj - 1 throws IndexOutOfRangeException.
            return dtObjekty.Rows[radek]["kod"].ToString();
        }
        public string objOkres(int radek) //okres
        {
            return dtObjekty.Rows[radek]["okres"].ToString();
        }
        public string objObec(int radek) //obec
        {
            return dtObjekty.Rows[radek]["obec"].ToString();
        }
        public string objMc(int radek) // obmc
        {
            return dtObjekty.Rows[radek]["mc"].ToString();
        }
        public string objCo(int radek) //cast obce
        {
            return dtObjekty.Rows[radek]["co"].ToString();
        }
        public string objUlice(int radek) // ulice
        {
            return dtObjekty.Rows[radek]["ulice"].ToString();
        }
        public string objCd(int radek) //cislo domovni
        {
            return dtObjekty.Rows[radek]["cd"].ToString();
        }
        public string objCdZnak(int radek) //cislo domovni znak
        {
            return dtObjekty.Rows[radek]["cdznak"].ToString();
        }
        public string objCor(int radek) // cislo orientacni 
        {
            return dtObjekty.Rows[radek]["cor"].ToString();
        }
        public string objCorP(int radek) // cor znak
        {
            return dtObjekty.Rows[radek]["corp"].ToString();
        }
        public string objKuKod(int radek) //kod katastralni uzemi
        {
            return dtObjekty.Rows[radek]["kukod"].ToString();
        }
        public string objKu(int radek) // nazev katastralni uzemi
        {
            return dtObjekty.Rows[radek]["ku"].ToString();
        }
        public string objPsc(int radek) // PSC
        {
            return dtObjekty.Rows[radek]["psc"].ToString();
        }
        public DateTime objPlatiOd(int radek) // datum platnosti AM
        {
            // Unboxes datum_od directly; a DBNull in that cell would make the cast throw
            // InvalidCastException.
            return (DateTime)dtObjekty.Rows[radek]["datum_od"];
        }
        public string objVoKod(int radek) //VO kod
        {
            return dtObjekty.Rows[radek]["vokod"].ToString();
        }
        public string objVo(int radek) //VO cislo
        {
            return dtObjekty.Rows[radek]["vo"].ToString();
        }
        /// <summary>
        /// Nine-character parcel field built in NactiXMLAkce, or 000000000 when no parcel was
        /// found.
        /// </summary>
        public string objParcela(int radek) //druh cisla a cisla
        {
            return dtObjekty.Rows[radek]["parcela"].ToString();
        }

        public Array ListFiles()
        {
            // Copies listFiles into a new array, returned as System.Array for COM callers.
            return listFiles.ToArray();
        }

        public Array GetArRow(int radek)
        {
            // Returns the row's values in the column order set in the constructor, from RowInt
            // through parcela.
            return dtObjekty.Rows[radek].ItemArray;
        }
        #endregion
    }
}
