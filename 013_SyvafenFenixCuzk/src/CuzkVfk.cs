/*
 * Loads VFK text files, whose lines begin with &H header codes, &B block-definition codes or &D
 * data codes, into RKN_ database tables, and is exposed as a COM component that reports progress
 * through events. Callers run Initialize or InitializeAndVerifyConnections first, then
 * StateImport, which for each file runs CheckFile (header check, block index, counting pass) and
 * then importData in fill mode. GetPositionLine indexes the position of each &B line in
 * mDictDataBlocks, CreateListDataBlocksPlay picks the 19 loadable blocks, and importData seeks to
 * each one and splits its &D lines with parseDataLine. Keys already inserted are remembered per
 * block across all files of one StateImport, so repeats are skipped. The first file of a call
 * empties the RKN_ tables first.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;
using Syvafen.Fenix.Cuzk.Data;
using Syvafen.Fenix.SpolecneKlient;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace Syvafen.Fenix.Cuzk
{
    /// <summary>
    /// Exposes the class to COM under this fixed CLSID. AutoDual generates a dual class interface
    /// from the public members. ComSourceInterfaces names ITestCuzkEvents and ICuzkVfk as the
    /// source interfaces through which COM clients receive the events declared below.
    /// </summary>
    [Guid("122E02E7-97B5-44FE-87BA-7E52B3F0955C"), ComVisible(true)]
    [ClassInterface(ClassInterfaceType.AutoDual)]
    [ComSourceInterfaces(typeof(ITestCuzkEvents), typeof(ICuzkVfk))]
    public class CuzkVfk : ICuzkVfk
    {
        /// <summary>
        /// Each event delegate takes its argument by ref. The raising wrappers below pass their own
        /// parameter, so a handler that assigns a new value to it changes nothing the class reads
        /// afterwards.
        /// </summary>
        public delegate void CuzkEventCurrentDataBlock_Delegate(ref string blockName);
        public delegate void CuzkEventFileNameVfk_Delegate(ref string fileName);
        public delegate void CuzkEventNumberRecordsDataBlock_Delegate(ref int number);
        /// <summary>
        /// The two arrays run in parallel: index i of dataBloks holds a block key such as
        /// &amp;BPAR, and the same index of dbNumbers holds that block's counted &amp;D records as
        /// text.
        /// </summary>
        public delegate void TestCuzkEvent01_Delegate(ref string[] dataBloks, ref string[] dbNumbers);

        /// <summary>
        /// Raised once by CheckFile after its counting pass, with the block keys and record counts
        /// of the file just checked.
        /// </summary>
        public event TestCuzkEvent01_Delegate TestCuzkEvent01;
        /// <summary>
        /// Raised by StateImport with the file name as it appears in the array, after the file has
        /// passed CheckFile and before its rows are loaded.
        /// </summary>
        public event CuzkEventFileNameVfk_Delegate CuzkEventFileNameVfk;
        /// <summary>
        /// Raised by importData at the &amp;B definition line of each block it reads. It carries a
        /// ready-made message that says whether the block is being filled or analysed, not the bare
        /// block name.
        /// </summary>
        public event CuzkEventCurrentDataBlock_Delegate CuzkEventCurrentDataBlock;
        /// <summary>
        /// Raised by importData after a batch of SQL statements is saved, with the running record
        /// count of the current block. It is raised again with zero once a block has ended.
        /// </summary>
        public event CuzkEventNumberRecordsDataBlock_Delegate CuzkEventNumberRecordsDataBlock;

        /// <summary>
        /// Encoding passed to every ToolTextFile this class opens. InitializeAndVerifyConnections
        /// sets it to UTF8, and checkHeaderFile sets it again when the header declares UTF-8.
        /// Before initialization it holds the enum's default value.
        /// </summary>
        private ToolFile.EnEncodingSettings mEncodingSettings;

        /// <summary>
        /// Static, so all instances share it. Both flags mirror the result of the most recent
        /// connection verification, whichever instance ran it.
        /// </summary>
        private static bool _FenixReady = false;
        static bool _Initialized = false;
        /// <summary>
        /// Also static and shared. Filled from the Data Source and Initial Catalog keys only after
        /// a successful verification, so a failed call leaves the previous server and database
        /// names in place.
        /// </summary>
        private static string _FxServer = string.Empty;
        private static string _FxDatabase = string.Empty;
        private static string _AppName = string.Empty;
        private static string _UserName = string.Empty;
        /// <summary>
        /// User name given at initialization. StateImport writes it with a leading &amp; into
        /// rkn_umisteni rows and passes it to UpdateEvidUziv at the end of a successful import.
        /// </summary>
        private string jmenoUziv = ConstantsFxI.DefaultString;

        private int mObsahPocetNaRadku = 0;

        /// <summary>
        /// Database gateway used for ids, inserts, batches and deletes.
        /// InitializeAndVerifyConnections creates a new one on each call, so it must run before
        /// StateImport or any fill-mode import.
        /// </summary>
        private DBData dbData;

        /// <summary>
        /// Block index keyed by the text of a &amp;B line up to its first semicolon, such as
        /// &amp;BOKRESY, with the reader position of that line as the value. checkHeaderFile
        /// empties it and GetPositionLine refills it, so the index can be used only after
        /// GetPositionLine has run again.
        /// </summary>
        private Dictionary<string, int> mDictDataBlocks = new Dictionary<string, int>();
        /// <summary>
        /// Cleared by GetDictionaryPrimaryKey when it meets the &amp;BPAR definition line.
        /// </summary>
        private Dictionary<int, bool> mDictCadastralArea = new Dictionary<int, bool>();
        /// <summary>
        /// Holds one CDatovyBlok for each block whose end importData reached during its latest run,
        /// with the block key and its &amp;D record count. CheckFile turns it into the arrays of
        /// TestCuzkEvent01.
        /// </summary>
        List<CDatovyBlok> mListDatovyBlok;
        /// <summary>
        /// Keys of the blocks importData walks, in the order CreateListDataBlocksPlay took them
        /// from mDictDataBlocks. importData builds it only when it is still null, so otherwise it
        /// reflects the most recent CheckFile.
        /// </summary>
        List<string> mListDataBlocksPlay;
        private string strNaimportovaneZaznamy = string.Empty;
        /// <summary>
        /// Path set by CheckFile. checkHeaderFile and CopyHeaderFile read this field rather than a
        /// parameter, so importData checks the header of mFileName even though it opens the path
        /// passed to it. StateImport keeps the two equal by calling CheckFile first.
        /// </summary>
        private string mFileName = string.Empty;
        /// <summary>
        /// Scratch holder for the OKRESY Nuts4 text while a record is parsed. importData clears it
        /// when it finishes without an exception.
        /// </summary>
        private String strObsahImportAnalyzaRadek = string.Empty;

        /// <summary>
        /// Header values filled by checkHeaderFile and copied into each RKN_EVID row. A field whose
        /// header line is missing or carries the wrong code is not assigned, so it keeps the value
        /// from an earlier file.
        /// </summary>
        private CHlavickaVFK hlavickaVFK = new CHlavickaVFK();

        //Registr pro kontrolu, zda již existují data
        private List<long> mListCMBud;
        /// <summary>
        /// Each register list keeps the natural keys of the rows already inserted for one block,
        /// for example district codes for OKRESY or ids for PAR. importData creates each list on
        /// first use and adds to it. StateImport sets them all to null before the first file, so
        /// duplicates are skipped across every file of one import.
        /// </summary>
        private List<int> mListCMZdpaze;
        /// <summary>
        /// PAR keys are long ids. A parcel id that cannot be parsed is registered as -1, so only
        /// the first such record gets in.
        /// </summary>
        private List<long> mListCMPar;
        private List<int> mListCMOkresy;
        private List<int> mListCMObce;
        private List<int> mListCMKatUze;
        private List<int> mListCMZpOchN;
        private List<long> mListCMRzo;
        private List<int> mListCMZpVyPo;
        private List<int> mListCMDruPoz;
        private List<int> mListCMZpVyBu;
        private List<int> mListCMTypBud;
        /// <summary>
        /// TYPRAV keys are the text code field, compared by exact ordinal string equality. Codes
        /// that differ only in case or in spacing inside the quotes count as different keys.
        /// </summary>
        private List<string> mListCMTypRav;
        private List<int> mListCMCasObc;
        private List<int> mListCMZpUrVy;
        private List<long> mListCMTel;
        /// <summary>
        /// OPSUB keys are the raw text id field rather than a number, matching the text form in
        /// which VLA records store their IdOpsub reference.
        /// </summary>
        private List<string> mListCMOpSub;
        private List<long> mListCMVla;
        private List<int> mListCMUcel;

        /// <summary>
        /// metoda pro vyvolání eventu z vfk
        /// </summary>
        /// <param name="dataBloks">pole obsahující názvy datových bloků</param>
        /// <param name="dbNumbers">Pole obsahujíc počet datových bloků</param>
        private void _TestCuzkEvent01(string[] dataBloks, string[] dbNumbers)
        {
            // With no handler attached the delegate is null, so raising is skipped instead of
            // throwing.
            if (this.TestCuzkEvent01 != null)
            {
                this.TestCuzkEvent01(ref dataBloks, ref dbNumbers);
            }
        }

        /// <summary>
        /// Raises CuzkEventFileNameVfk. StateImport calls it for each file that passed CheckFile.
        /// </summary>
        private void _CuzkEventFileNameVfk(string fileNameVfk)
        {
            // A null delegate means no subscriber, and the file name then goes unreported.
            if (this.CuzkEventFileNameVfk != null)
            {
                this.CuzkEventFileNameVfk(ref fileNameVfk);
            }
        }

        /// <summary>
        /// Raises CuzkEventCurrentDataBlock with the progress text importData builds at a block's
        /// &amp;B line.
        /// </summary>
        private void _CuzkEventCurrentDataBlock(string blockName)
        {
            // Skipped when nothing is subscribed, which also covers .NET callers that never attach
            // a handler.
            if (this.CuzkEventCurrentDataBlock != null)
            {
                this.CuzkEventCurrentDataBlock(ref blockName);
            }
        }

        /// <summary>
        /// Raises CuzkEventNumberRecordsDataBlock. importData calls it with the block's running
        /// count after each saved batch and with zero after a block ends.
        /// </summary>
        private void _CuzkEventNumberRecordsDataBlock(int number)
        {
            // The int reaches the wrapper as a copy, so a handler that changes the ref argument
            // does not affect importData's numRows.
            if (this.CuzkEventNumberRecordsDataBlock != null)
            {
                this.CuzkEventNumberRecordsDataBlock(ref number);
            }
        }

        /// <summary>
        /// Metoda pro inicializování aplikačních proměnných
        /// </summary>
        /// <param name="aConStringFx">Reetězec je povinný!!! Pokud je to klientská instance, tak klientská vázně řebírá z INI, kde restlovskou instanci volající.</param>
        /// <param name="aUserName">Uživatel pro zápis do logu EVID (v hlavičce se provádí zkratka vymezujícím znakem = &).</param>
        /// <returns></returns>
        public COMResult Initialize(string aConStringFx, string aUserName)
        {
            // Receives the ADO.NET form of the caller's string; SpojeniDb does the conversion.
            string strNetConString = string.Empty;

            //Musí se převádět, protože se jedná o COM komponentu,která je volána i TDC integrací, která již má řetězec OLE DB formátu
            strNetConString = SpojeniDb.GetNetConstrFromDsnConnect(aConStringFx);

            // The converted string takes the same verification path as direct callers, with
            // ResetConn left false, so a ConnectionKeeper that is already set keeps its
            // connection.
            return InitializeAndVerifyConnections(strNetConString, aUserName);
        }

        /// <summary>
        /// Metoda Initialize slouží pro inicializaci a kontrolu validity připojení do databáze.
        /// </summary>
        /// <param name="vConStringFx">Připojovací řetězec do databáze (ADO.Net)</param>
        /// <param name="vUserName">Jméno přihlášeho uživatele pro audit logování v modulu</param>
        /// <param name="ResetConn">Logický parametr, zda se mají smazat nastavení připojení</param>
        /// <returns></returns>
        public COMResult InitializeAndVerifyConnections(string vConStringFx, string vUserName, bool ResetConn = false)
        {
            // The connection string is stored on KnihovnaCuzk before it is verified, so even a
            // failed call replaces the previously stored string.
            KnihovnaCuzk.ConnString = vConStringFx;

            // The user name is kept even if verification fails below.
            jmenoUziv = vUserName;
            string strMistoChyby = string.Empty;
            COMResult result = new COMResult();

            // A fresh DBData replaces the previous one on every call, before the connection is
            // known to be valid.
            dbData = new DBData();

            // Files are read as UTF-8 from here on. checkHeaderFile accepts no other code page, so
            // this setting is not replaced by anything else.
            mEncodingSettings = ToolFile.EnEncodingSettings.UTF8;
            // VerifyConnString reports success as a bool. The failure text returned below is
            // fixed, and whatever strMistoChyby receives is not copied into it.
            _FenixReady = SpojeniDb.VerifyConnString(KnihovnaCuzk.ConnString, ref strMistoChyby);
            // Both static flags take the same value, so after a failed call every other instance
            // also sees the component as not ready.
            _Initialized = _FenixReady;

            // On failure the method returns before the server name, the database name and
            // ConnectionKeeper are touched.
            if (!_Initialized)
            {
                result.State = EnResultState.UnspeciffiedError;
                result.Message = "Předaný připojovací řetězec neobsahuje platné údaje!";
                result.Description = "CuzkVfk.InitializeAndVerifyConnections";
                return result;
            }

            // State is set to Ok before the remaining steps, none of which assigns it again. An
            // exception thrown by them still reaches the caller.
            result.State = EnResultState.Ok;
            // GetParsedValue reads the ADO.NET keys Data Source and Initial Catalog, that is, the
            // server and database parts of a SQL Server connection string.
            _FxServer = SpojeniDb.GetParsedValue(KnihovnaCuzk.ConnString, "Data Source");
            _FxDatabase = SpojeniDb.GetParsedValue(KnihovnaCuzk.ConnString, "Initial Catalog");

            // ResetConn lets a caller make ConnectionKeeper take this connection string even when
            // an earlier initialization has already set one.
            if (ResetConn)
            {
                ConnectionKeeper.Reset();
            }

            // Without ResetConn, a ConnectionKeeper set by an earlier initialization keeps its old
            // connection string even when a different string was verified here.
            if (ConnectionKeeper.JeNastaven == false)
            {
                // pouze v případě, že "spojovač" není zaizolován použiju řetězec
                ConnectionKeeper.SetConnStringIfEmpty(KnihovnaCuzk.ConnString, SpojeniDb.ESupportedProviders.MSSQL_OLEDB);
            }

            return result;
        }

        /// <summary>
        /// Validates one file and counts its records without writing to the database. It sets
        /// mFileName, checks the header, indexes block positions, selects the loadable blocks and
        /// runs importData in analysis mode, then raises TestCuzkEvent01 with the per-block counts.
        /// A header problem gives ValidationError with the header messages attached. Otherwise the
        /// result is the one importData returned, with any messages of this method appended.
        /// StateImport relies on the mFileName set here when it imports the same file.
        /// </summary>
        public COMResult CheckFile(string fileName)
        {
            // Collects this method's own messages. They are appended after any message importData
            // put into the result.
            StringBuilder stbVstup = new StringBuilder();
            // Must be set before checkHeaderFile, which reads the file name from this field.
            this.mFileName = fileName;
            string message;
            string[] dbNumbers, dataBlocksName;
            int i = 0;
            COMResult headerResult;

            COMResult result = new COMResult();
            // This Description survives only on the error paths. On the success path result is
            // replaced by importData's own result object.
            result.Description = "CuzkVfk.KontrolaVfk";

            //kontrola hlavicky
            headerResult = (checkHeaderFile(out message));
            // A header problem stops the check here, and neither the block index nor the counting
            // pass is run.
            if (headerResult.State != EnResultState.Ok)
            {
                // The header messages, joined with newlines by checkHeaderFile, end up in
                // result.Message through stbVstup.
                stbVstup.AppendLine(headerResult.Message);

                result.State = EnResultState.ValidationError;
            }
            else
            {
                //najdi pozice datových bloků
                if (!GetPositionLine(fileName, ref message))
                {
                    // GetPositionLine returns true whenever it completes, so errors while indexing
                    // arrive as exceptions rather than through this branch.
                    stbVstup.AppendLine("Chyba při získání datových bloků:");
                    stbVstup.AppendLine(message);

                    result.State = EnResultState.UnspeciffiedError;
                }
                else
                {
                    // Rebuilding the play list here makes importData walk the blocks of this file,
                    // because importData builds the list only when it is null.
                    CreateListDataBlocksPlay();

                    i = 0;
                    // Counter cleared before the pass; importData resets it again when it
                    // finishes.
                    mObsahPocetNaRadku = 0;
                    try
                    {
                        // With plnitStruktury false, importData only counts the &D lines of each
                        // block. No ids are read, nothing is inserted and no RKN_EVID row is
                        // written, but mListDatovyBlok is refilled.
                        result = this.importData(mFileName, false, true);
                        // Both arrays are sized by the play list but filled from mListDatovyBlok,
                        // which holds only the blocks whose end was reached. Slots left unfilled
                        // stay null.
                        dbNumbers = new string[mListDataBlocksPlay.Count];
                        dataBlocksName = new string[mListDataBlocksPlay.Count];
                        foreach (CDatovyBlok obj in mListDatovyBlok)
                        {
                            // Counts go out as text, so a block with 1250 records yields the
                            // string 1250 at the same index as its key.
                            dbNumbers[i] = obj.PocetZaznamu.ToString();
                            dataBlocksName[i] = obj.Zkratka;
                            i++;
                        }

                        // Raised after the arrays are built, whatever state importData returned.
                        _TestCuzkEvent01(dataBlocksName, dbNumbers);
                    }
                    catch
                    {
                        // The catch rethrows as is, so failures in importData, including its
                        // wrapped exception, reach the caller unchanged.
                        throw;
                    }
                }
            }

            // Appends the collected messages after importData's message, with a newline between
            // them when both exist.
            if (!string.IsNullOrEmpty(stbVstup.ToString()))
            {
                if (!string.IsNullOrEmpty(result.Message))
                {
                    result.Message += Environment.NewLine;
                }
                result.Message += stbVstup.ToString();
            }

            return result;
        }

        /// <summary>
        /// Fills mListDataBlocksPlay with those keys from mDictDataBlocks whose name after the
        /// two-character &amp;B prefix is one of the 19 blocks importData can load, in the
        /// dictionary's enumeration order. Keys of any other block are left out, so those records
        /// are neither counted nor loaded.
        /// </summary>
        private void CreateListDataBlocksPlay()
        {
            // The list object is reused across calls. The capacity of 17 is only an initial size
            // and grows if all 19 names are present.
            if (mListDataBlocksPlay == null)
            {
                mListDataBlocksPlay = new List<string>(17);
            }
            else
            {
                mListDataBlocksPlay.Clear();
            }

            foreach (string item in mDictDataBlocks.Keys)
            {
                // Substring(2) drops the &B prefix, so &BKATUZE is matched as KATUZE. Keys come
                // from GetPositionLine, which stores only lines starting with &B, so there are
                // always two characters to drop.
                switch (item.Substring(2))
                {
                    case "OKRESY":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "OBCE":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "KATUZE":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "ZPOCHN":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "RZO":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "ZPVYPO":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "DRUPOZ":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "TYPRAV":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "ZDPAZE":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "ZPVYBU":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "TYPBUD":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "CASOBC":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "ZPURVY":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "PAR":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "BUD":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "TEL":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "OPSUB":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "VLA":
                        mListDataBlocksPlay.Add(item);
                        break;
                    case "UCEL":
                        mListDataBlocksPlay.Add(item);
                        break;
                    // Any other block name is ignored.
                    default:
                        break;
                }
            }
        }

        /// <summary>
        /// Reads the file named by mFileName while its lines start with &amp;H, fills hlavickaVFK
        /// and collects problems. Lines are checked by their position in the file. The first must
        /// be &amp;HVERZE, then &amp;HVYTVORENO, &amp;HPUVOD, &amp;HCODEPAGE, &amp;HSKUPINA,
        /// &amp;HJMENO, &amp;HPLATNOST and &amp;HZMENY, with &amp;HOSOBDATA tenth. Messages from
        /// several lines are joined with newlines, and State holds the value set by the last
        /// failing check. It also clears mDictDataBlocks and may set mEncodingSettings.
        /// </summary>
        private COMResult checkHeaderFile(out string message)
        {
            string strMistoChyby = string.Empty;
            string strHodnota = string.Empty;
            // State is assigned only when a check fails. A clean header returns whatever state the
            // COMResult constructor sets, and callers compare that with Ok.
            COMResult result = new COMResult();
            message = string.Empty;
            int cisloHod;

            // Counts every line read, including the short ones skipped below. The switch value is
            // therefore the line's position in the file, not the count of header lines seen, and a
            // blank line leaves its own position unchecked.
            int code = 0;
            var i = 0;
            var bytePositionInLine = 0;
            var lineCode = string.Empty;
            ToolFile.ToolTextFile.Line vfkReadLine;

            ToolFile.ToolTextFile vfkFile = null;

            try
            {
                // The file is opened with the current encoding before &HCODEPAGE is read, so the
                // code page line itself is decoded with the setting from initialization.
                vfkFile = new ToolFile.ToolTextFile(mFileName, mEncodingSettings);
                vfkFile.Open();

                // Clearing the block index here means that anything relying on mDictDataBlocks
                // must call GetPositionLine after this method. importData does so.
                mDictDataBlocks.Clear();

                while ((vfkReadLine = vfkFile.ReadLine()) != null)
                {
                    code++;
                    bytePositionInLine = 0;

                    // Parsed as kind H, which reads up to the first semicolon, CR or LF.
                    // &HVERZE;"6.0" yields &HVERZE and leaves bytePositionInLine at the start of
                    // the value.
                    lineCode = parseDataLine(vfkReadLine.Content, 'H', ref bytePositionInLine);
                    // Lines whose code is shorter than two characters, such as empty lines, are
                    // skipped but still counted.
                    if (lineCode.Trim().Length < 2)
                    {
                        continue;
                    }

                    // The first line that does not start with &H ends the scan. A header that
                    // stops early leaves the later expected lines unreported rather than marked as
                    // missing.
                    if (lineCode.Substring(0, 2) != "&H")
                    {
                        break;
                    }

                    // Cases are keyed by line position. Position 9 and positions above 10 fall to
                    // default and are not checked.
                    switch (code)
                    {
                        case 1:
                            if (lineCode == "&HVERZE")
                            {
                                // The loop makes exactly one pass, which parses the single version
                                // value.
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        hlavickaVFK.Verze = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                        if (hlavickaVFK.Verze.Length > 0)
                                        {                                            
                                            // The point is replaced by a comma and the text is
                                            // parsed with the current culture. An unparsable
                                            // version leaves fHodnota at 0, which the next check
                                            // rejects.
                                            float.TryParse(this.replacePointToComma(hlavickaVFK.Verze), out float fHodnota);
                                            // Versions below 6 are refused. Under a comma-decimal
                                            // culture, 5.1 becomes 5,1, parses to a value below 6
                                            // and gives ValidationError with the raw version in
                                            // the message.
                                            if (fHodnota < 6)
                                            {
                                                result.Message = "Chybná &HVERZE: " + hlavickaVFK.Verze;
                                                result.State = EnResultState.ValidationError;                                                
                                            }
                                        }
                                        else
                                        {
                                            // An empty version value is reported as Undefined
                                            // rather than ValidationError.
                                            result.Message = "Chybná definice &HVERZE";
                                            result.State = EnResultState.Undefined;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                // A different code on the first line sets Unfound, and the later
                                // lines are still checked and append their own messages.
                                result.Message = "&HVERZE nenalezena";
                                result.State = EnResultState.Unfound;
                            }

                            break;
                        case 2:
                            if (lineCode == "&HVYTVORENO")
                            {
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        // &HVYTVORENO is read as a date-kind field. Only its
                                        // presence is checked, not whether it parses as a date.
                                        hlavickaVFK.Vytvoreno = parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine);
                                        if (hlavickaVFK.Vytvoreno.Length == 0)
                                        {
                                            // A message is preceded by a newline when an earlier
                                            // line already reported one. State is overwritten, so
                                            // it ends up holding the most recent failure's state.
                                            if (!string.IsNullOrEmpty(result.Message))
                                            {
                                                result.Message += System.Environment.NewLine;
                                            }
                                            result.Message += "Chybná definice &HVYTVORENO";
                                            result.State = EnResultState.Undefined;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HVYTVORENO nenalezeno";
                                result.State = EnResultState.Unfound;
                            }

                            break;
                        case 3:
                            if (lineCode == "&HPUVOD")
                            {
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        // &HPUVOD only has to be non-empty, and a value made of
                                        // spaces passes. Its content is stored as is.
                                        hlavickaVFK.Puvod = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                        if (hlavickaVFK.Puvod.Length == 0)
                                        {
                                            if (!string.IsNullOrEmpty(result.Message))
                                            {
                                                result.Message += System.Environment.NewLine;
                                            }
                                            result.Message += "Chybná definice &HPUVOD";
                                            result.State = EnResultState.Undefined;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HPUVOD nenalezeno";
                                result.State = EnResultState.Unfound;
                            }
                            break;
                        case 4:
                            if (lineCode == "&HCODEPAGE")
                            {
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        // The code page is stored untrimmed in hlavickaVFK but
                                        // compared after trimming.
                                        hlavickaVFK.Codepage = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                        if (hlavickaVFK.Codepage.Trim().Length > 0)
                                        {
                                            // The comparison is case-sensitive, so only the text
                                            // UTF-8 is accepted; utf-8 or any other code page
                                            // gives ValidationError.
                                            if (hlavickaVFK.Codepage.Trim() == "UTF-8")
                                            {
                                                mEncodingSettings = ToolFile.EnEncodingSettings.UTF8;
                                            }
                                            else
                                            {
                                                if (!string.IsNullOrEmpty(result.Message))
                                                {
                                                    result.Message += System.Environment.NewLine;
                                                }
                                                result.Message += "Neznámá definice &HCODEPAGE";
                                                result.State = EnResultState.ValidationError;
                                            }
                                        }
                                        else
                                        {
                                            if (!string.IsNullOrEmpty(result.Message))
                                            {
                                                result.Message += System.Environment.NewLine;
                                            }
                                            result.Message += "Chybná definice &HCODEPAGE";
                                            result.State = EnResultState.Undefined;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HCODEPAGE nenalezeno";
                                result.State = EnResultState.Unfound;
                            }

                            break;
                        case 5:
                            if (lineCode == "&HSKUPINA")
                            {
                                // &HSKUPINA is not parsed or validated. Everything after the first
                                // semicolon is stored as raw text, including quotes and further
                                // semicolons.
                                hlavickaVFK.Skupina = vfkReadLine.Content.Substring(bytePositionInLine);
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HSKUPINA nenalezeno";
                                result.State = EnResultState.Unfound;
                            }

                            break;
                        case 6:
                            if (lineCode == "&HJMENO")
                            {
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        // &HJMENO is rejected when it is blank after trimming,
                                        // unlike &HPUVOD, where a value of spaces passes.
                                        hlavickaVFK.Jmeno = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                        if (hlavickaVFK.Jmeno.Trim().Length == 0)
                                        {
                                            if (!string.IsNullOrEmpty(result.Message))
                                            {
                                                result.Message += System.Environment.NewLine;
                                            }
                                            result.Message += "Chybná definice &HJMENO";
                                            result.State = EnResultState.Undefined;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HJMENO nenalezeno";
                                result.State = EnResultState.Unfound;
                            }
                            break;
                        case 7:
                            if (lineCode == "&HPLATNOST")
                            {
                                // &HPLATNOST carries two date fields read in sequence from the
                                // same line: the first fills PlatnostOd, the second PlatnostDo.
                                for (i = 1; i <= 2; ++i)
                                {
                                    switch (i)
                                    {
                                        case 1:
                                            hlavickaVFK.PlatnostOd = parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine);
                                            if (hlavickaVFK.PlatnostOd.Trim().Length == 0)
                                            {
                                                if (!string.IsNullOrEmpty(result.Message))
                                                {
                                                    result.Message += System.Environment.NewLine;
                                                }
                                                result.Message += "Chybná definice &HPLATNOST";
                                                result.State = EnResultState.Undefined;
                                            }
                                            break;
                                        case 2:
                                            hlavickaVFK.PlatnostDo = parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine);
                                            if (hlavickaVFK.PlatnostDo.Trim().Length == 0)
                                            {
                                                if (!string.IsNullOrEmpty(result.Message))
                                                {
                                                    result.Message += System.Environment.NewLine;
                                                }
                                                result.Message += "Chybná definice &HPLATNOST";
                                                result.State = EnResultState.Undefined;
                                            }
                                            break;
                                        default:
                                            break;
                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HPLATNOST nenalezeno";
                                result.State = EnResultState.Unfound;
                            }
                            break;
                        case 8:
                            if (lineCode == "&HZMENY")
                            {
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        // &HZMENY is read as kind N, so its value is the raw text
                                        // up to the next semicolon or line end, with no quote
                                        // handling.
                                        strHodnota = parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine);
                                        if (strHodnota.Trim().Length == 0)
                                        {
                                            if (!string.IsNullOrEmpty(result.Message))
                                            {
                                                result.Message += System.Environment.NewLine;
                                            }
                                            result.Message += "Chybná definice &HZMENY";
                                            result.State = EnResultState.Undefined;
                                        }
                                        else
                                        {
                                            // A non-numeric value such as 1a gives
                                            // ValidationError. An empty value has already been
                                            // reported as Undefined above.
                                            if (!int.TryParse(strHodnota.Trim(), out cisloHod))
                                            {
                                                if (!string.IsNullOrEmpty(result.Message))
                                                {
                                                    result.Message += System.Environment.NewLine;
                                                }
                                                result.Message += "Chybná definice &HZMENY";
                                                result.State = EnResultState.ValidationError;
                                            }
                                            else
                                            {
                                                hlavickaVFK.Zmeny = cisloHod;
                                                // Negative values are stored but skip the switch, so
                                                // -1, for example, passes without any message.
                                                if (hlavickaVFK.Zmeny >= 0)
                                                {
                                                    switch (hlavickaVFK.Zmeny)
                                                    {
                                                        case 0: //v pořádku, pokračuj dál
                                                            break;
                                                        // Value 1 marks a change file, which this import
                                                        // refuses with ValidationError.
                                                        case 1: //jedná se o změnový soubor, ukonči zpracování
                                                            if (!string.IsNullOrEmpty(result.Message))
                                                            {
                                                                result.Message += Environment.NewLine;
                                                            }
                                                            result.Message += "Jedná se o změnový soubor!";
                                                            result.State = EnResultState.ValidationError;
                                                     
                                                            break;
                                                        // Values of 2 or more are unknown and reported as
                                                        // Undefined.
                                                        default:
                                                            if (!string.IsNullOrEmpty(result.Message))
                                                            {
                                                                result.Message += Environment.NewLine;
                                                            }
                                                            result.Message += "Neznámá definice &HZMENY!";
                                                            result.State = EnResultState.Undefined;
                                                          
                                                            break;
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HZMENY nenalezeno";
                                result.State = EnResultState.Unfound;
                            }
                            break;
                        // &HOSOBDATA is expected at the tenth line. Whatever sits at the ninth is
                        // not examined.
                        case 10:
                            if (lineCode == "&HOSOBDATA")
                            {
                                for (i = 1; i <= 1; ++i)
                                {
                                    if (i == 1)
                                    {
                                        strHodnota = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                        if (strHodnota.Length == 0)
                                        {
                                            if (!string.IsNullOrEmpty(result.Message))
                                            {
                                                result.Message += System.Environment.NewLine;
                                            }
                                            result.Message += "Chybná definice &HOSOBDATA";
                                            result.State = EnResultState.Undefined;
                                        }
                                        else
                                        {
                                            // A value that parses is stored in Osobdata, which
                                            // every RKN_EVID row later copies.
                                            if (!int.TryParse(strHodnota, out cisloHod))
                                            {
                                                if (!string.IsNullOrEmpty(result.Message))
                                                {
                                                    result.Message += System.Environment.NewLine;
                                                }
                                                result.Message += "Chybná definice &HOSOBDATA";
                                                result.State = EnResultState.ValidationError;
                                            }
                                            else
                                            {
                                                hlavickaVFK.Osobdata = cisloHod;
                                            }
                                        }

                                    }
                                }
                            }
                            else
                            {
                                if (!string.IsNullOrEmpty(result.Message))
                                {
                                    result.Message += System.Environment.NewLine;
                                }
                                result.Message += "&HOSOBDATA nenalezeno";
                                result.State = EnResultState.Unfound;
                            }

                            break;
                        default:
                            break;
                    }
                }
            }
            finally
            {
                // The file is closed even when parsing throws, and the exception then reaches the
                // caller.
                if (vfkFile != null)
                {
                    vfkFile.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Returns the raw header lines of the file named by mFileName, so CheckFile, or another
        /// way of setting mFileName, must run first. Lines are read as UTF-8 while they start with
        /// &amp;H, and each is stored followed by a newline and a | character. A file with no
        /// leading &amp;H line gives Unfound with a fixed message. The out parameter is set to an
        /// empty string and never filled.
        /// </summary>
        public Result CopyHeaderFile(out string message)
        {

            Result result = new Result();
            string strMistoChyby = string.Empty;
            string strHodnota = string.Empty;
            message = string.Empty;


            System.IO.Stream fs = null;


            try
            {
                // Unlike the other readers in this class, it ignores mEncodingSettings and decodes
                // with UTF-8 through a plain StreamReader.
                fs = new System.IO.FileStream(this.mFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                using (System.IO.StreamReader srDekodovany = new System.IO.StreamReader(fs, System.Text.Encoding.UTF8))
                {
                    strMistoChyby = string.Empty;

                    int code = 0;
                    StringBuilder sbMessage = new StringBuilder();
                    // Reading stops at end of file or at the first line not starting with &H. A
                    // line shorter than two characters reached before that makes Substring throw.
                    while (((strHodnota = srDekodovany.ReadLine()) != null) && strHodnota.Substring(0, 2) == "&H")
                    {
                        code++;
                        // Two header lines A and B produce the text A, a newline, |B, a newline
                        // and a final |.
                        sbMessage.AppendLine(strHodnota);
                        sbMessage.Append("|");
                    }

                    // code counts the header lines copied. Zero means the very first line was not
                    // a header line.
                    if (code > 0)
                    {
                        result.Message = sbMessage.ToString();
                        result.State = EnResultState.Ok;
                    }
                    else
                    {
                        result.Message = "Soubor neobsahuje hlavičku!";
                        result.State = EnResultState.Unfound;
                    }
                }
            }
            finally
            {
                if (fs != null)
                {
                    // Also covers a failure before the StreamReader exists. Close on a FileStream
                    // that the reader has already closed does not throw.
                    fs.Close();
                }
            }

            return result;
        }


        /// <summary>
        /// Appends the value of one quoted field to strValue. It drops the enclosing quotes,
        /// undoubles quote pairs and keeps a line break only where a ¤ marks it. Because text is
        /// appended, callers must pass an initialised strValue. jeCrLfvTextu is passed by ref to
        /// carry the state from the CR to the LF. For example "a""b" gives a"b, and x followed by
        /// ¤, CR and LF gives x, CR, LF.
        /// </summary>
        private static void prepareString(string pomStr, ref string strValue, ref bool jeCrLfvTextu)
        {
            char chAktualni;

            // Inputs of two characters or fewer, such as the empty quoted field "", replace
            // strValue with an empty string instead of appending.
            if (pomStr.Length > 2)
            {
                //odstraní z obsahu uvozovky
                for (int i = 0; i <= pomStr.Length - 1; i++)
                {
                    chAktualni = pomStr[i];
                    // Only a quote at index 0 is dropped as the opening quote; any other first
                    // character is kept.
                    if (i == 0)
                    {
                        if (chAktualni != '\"')
                        {
                            strValue += chAktualni.ToString();
                        }
                    }
                    else
                    {
                        switch (chAktualni)
                        {
                            // The ¤ marker itself never reaches the output. It only tells the CR
                            // case below to keep the line break.
                            case '¤':
                                break;
                            case '\"':
                                // A quote in the last position is the closing quote and is
                                // dropped. A quote followed by another quote is dropped so that
                                // the second of the pair is kept, which turns "" into a single
                                // quote.
                                if (i == pomStr.Length - 1)
                                {

                                }
                                else
                                {
                                    if (pomStr[i + 1] == '\"')
                                    {

                                    }
                                    else
                                    {
                                        strValue += chAktualni.ToString();
                                    }
                                }

                                break;
                            // A CR is kept only when the character before it in pomStr is ¤, and
                            // keeping it sets the flag for the LF case. Other CRs are dropped.
                            case '\r':
                                //analyzuj text: vstřikujeme do textu "¤\r\n"
                                if (pomStr[i - 1] == '¤')
                                {
                                    jeCrLfvTextu = true;
                                    strValue += chAktualni.ToString();
                                }
                                else
                                {
                                    //nevstupuje cr do textu
                                }

                                break;
                            // An LF is kept only right after a kept CR, and keeping it clears the
                            // flag. Stray LFs are dropped.
                            case '\n':
                                //pokud je textu "¤\r\n",tak se jedná o pokračování textu sloupce
                                if (jeCrLfvTextu)
                                {
                                    strValue += chAktualni.ToString();
                                    jeCrLfvTextu = false;
                                }
                                else
                                {
                                    //nevstupuje do textu
                                }

                                break;
                            default:
                                strValue += chAktualni.ToString();
                                break;
                        }
                    }
                }
            }
            else
            {
                strValue = "";

            }
        }

        /// <summary>
        /// Returns a copy of str with every . replaced by a comma, so 6.0 becomes 6,0.
        /// checkHeaderFile uses it before parsing the version number with the current culture.
        /// </summary>
        private string replacePointToComma(string str)
        {
            var vystup = string.Empty;
            char chAktualni;

            //odstraní z obsahu tečku
            for (int i = 0; i <= str.Length - 1; i++)
            {
                chAktualni = str[i];
                if (chAktualni == '.')
                {
                    vystup = vystup + ",";
                }
                else
                {
                    vystup = vystup + chAktualni.ToString();
                }
            }

            return vystup;
        }

        /// <summary>
        /// Scans the whole file and records in mDictDataBlocks the position of the first line of
        /// each distinct &amp;B code. It then appends a listing of block codes and positions to
        /// message, separated from earlier text by a blank line. It returns true whenever it
        /// finishes; read errors propagate as exceptions after the file is closed.
        /// </summary>
        public bool GetPositionLine(string filename, ref string message)
        {
            var result = new StringBuilder();
            ToolFile.ToolTextFile vfkFile = null;

            try
            {
                // Uses the encoding current at call time, which checkHeaderFile may have just set
                // from the header.
                vfkFile = new ToolFile.ToolTextFile(filename, mEncodingSettings);
                vfkFile.Open();

                // The index is rebuilt from scratch, so positions from a previously read file
                // never mix with this one.
                mDictDataBlocks.Clear();

                //Získání datových bloků
                ToolFile.ToolTextFile.Line vfkReadLine;
                while ((vfkReadLine = vfkFile.ReadLine()) != null)
                {
                    // An empty line holds no block.
                    if (vfkReadLine.Content.StartsWith("&B"))
                    {
                        // Only the first line with a given code is kept, so a repeated &B line
                        // does not move the start of its block. A &B line without a semicolon
                        // makes IndexOf return -1 and Substring throw.
                        if (!mDictDataBlocks.ContainsKey(vfkReadLine.Content.Substring(0, vfkReadLine.Content.IndexOf(";"))))
                        {
                            // The stored value is the reader's Position for that line. importData
                            // and GetDictionaryPrimaryKey later pass it to Seek to jump straight
                            // to the block.
                            mDictDataBlocks.Add(vfkReadLine.Content.Substring(0, vfkReadLine.Content.IndexOf(";")), vfkReadLine.Position);
                        }
                    }
                }

                // Builds the listing from the dictionary just filled.
                getDataBlocks(result);

                // Existing text in message is kept, followed by two newlines before the new
                // listing.
                if (!string.IsNullOrEmpty(message))
                {
                    message = message + Environment.NewLine + Environment.NewLine;
                }
                message = message + result.ToString();
            }
            finally
            {
                if (vfkFile != null)
                {
                    vfkFile.Close();
                }
            }

            return true;
        }

        /// <summary>
        /// Získání datových bloků
        /// </summary>
        /// <param name="result">StringBuilder pro zápis nalezených datových souborů</param>
        private void getDataBlocks(StringBuilder result)
        {
            int vInt;
            string sPolozka = string.Empty;

            //mu se lepe pracuje s listem
            List<string> lBlocks = new List<string>(mDictDataBlocks.Keys);

            foreach (string vStr in lBlocks)
            {
                sPolozka = string.Empty;
                // TryGetValue cannot miss here, because the keys come from the same dictionary.
                mDictDataBlocks.TryGetValue(vStr, out vInt);
                // Each row is the key left-aligned in 10 characters, a space, then the position
                // right-aligned in 10. &BOKRESY at position 1234 becomes &BOKRESY, two pad spaces,
                // the separating space, six pad spaces and 1234.
                sPolozka = string.Format("{0,-10} {1,10}", vStr, vInt);
                result.AppendLine(sPolozka);
            }
        }

        /// <summary>
        /// Reads one semicolon-separated field of line, starting at positionInLine, and moves
        /// positionInLine to the start of the next field, so repeated calls walk a record left to
        /// right. Kinds D and T are handled alike, with quotes removed and doubled quotes
        /// undoubled. Every other kind, H and N included, takes the raw text up to the next
        /// semicolon, CR or LF. Any exception is swallowed and the text gathered so far is
        /// returned.
        /// </summary>
        public string parseDataLine(string line, char columnType, ref int positionInLine)
        {

            StringBuilder vOutput = new StringBuilder();
            char newChar;

            try
            {
                // Quoted kinds: a semicolon inside quotes belongs to the value, and the field ends
                // at the semicolon that follows the closing quote.
                if (columnType == 'D' || columnType == 'T')
                {
                    var dataStart = false;
                    var dataEnd = false;
                    var expectedDQuote = false;
                    // i is declared outside the loop because its final value sets the next field
                    // position below.
                    int i = positionInLine;
                    for (; i <= line.Length - 1; i++)
                    {
                        newChar = line[i];

                        if (newChar == '\"')
                        {
                            int j = i + 1;
                            // An empty quoted field "" followed by a semicolon is consumed whole:
                            // i moves onto that semicolon and an empty value is returned. If ""
                            // ends the line, reading line[j + 1] throws, and the swallowed
                            // exception leaves positionInLine unchanged.
                            if (!dataStart && line[j] == '\"' && line[j + 1] == ';')
                            {
                                i = j + 1;
                                break;
                            }
                            else if (!dataStart)
                            {
                                // The first quote of a field only opens it and is not copied.
                                dataStart = true;
                            }
                            else
                            {
                                // A quote on the last character closes the field at end of line,
                                // so "6.0" at the end of a header line yields 6.0.
                                if (dataStart && (i == line.Length - 1))
                                {
                                    dataStart = false;
                                    expectedDQuote = false;
                                    break;
                                }
                                else
                                {
                                    // A quote followed by a semicolon is the closing quote.
                                    // dataEnd makes the semicolon on the next pass end the field.
                                    if (dataStart && line[j] == ';')
                                    {
                                        dataEnd = true;
                                    }
                                    else if (dataStart && line[j] == '\"' && !expectedDQuote)
                                    {
                                        // A quote followed by another quote starts an escaped
                                        // pair, and the first quote of the pair is not copied.
                                        expectedDQuote = true;
                                    }
                                    else if (dataStart && expectedDQuote)
                                    {
                                        // The second quote of a pair is copied once, so the field
                                        // "a""b" yields a"b.
                                        vOutput.Append('\"');
                                        expectedDQuote = false;
                                    }
                                    else if (dataStart)
                                    {
                                        // Any other quote inside the value, neither closing nor
                                        // part of a pair, is dropped.
                                        continue;
                                    }
                                }
                            }
                        }
                        else if (newChar == ';')
                        {
                            // Inside a quoted value, a ';' ends the field only after a closing
                            // quote has set dataEnd; otherwise it is kept as part of the value.
                            // Before any quote, a ';' ends an empty field.
                            if (dataStart)
                            {
                                if (dataEnd)
                                {
                                    dataStart = false;
                                    dataEnd = false;
                                    break;
                                }
                                else
                                {
                                    _ = vOutput.Append(newChar);
                                    continue;
                                }
                            }
                            else
                            {
                                break;
                            }
                        }
                        else
                        {
                            // Any other character is copied. This also lets the quoted kinds read
                            // an unquoted value such as abc followed by a semicolon.
                            _ = vOutput.Append(newChar);
                            continue;
                        }
                    }

                    // positionInLine ends just past the terminating semicolon. For "ab";"cd" read
                    // from 0, the first call returns ab and sets 5, where the second field's quote
                    // starts. A closing quote at the end of the line leaves it at Length, and an
                    // unquoted value running to the end leaves it at Length + 1.
                    positionInLine = i + 1;
                }
                else
                {
                    // Raw kinds: there is no quote handling, so any quotes stay in the returned
                    // text.
                    int i = positionInLine;
                    for (; i <= line.Length - 1; i++)
                    {
                        newChar = line[i];
                        // Stops at CR (13), LF (10) or a semicolon. For &DOKRESY;12;... kind H
                        // returns &DOKRESY, and a following kind N call returns 12.
                        if (newChar == 13 || newChar == 10 || newChar == ';')
                        {
                            break;
                        }

                        _ = vOutput.Append(newChar); continue;
                    }

                    // Set past the stopping character, so the next call starts at the following
                    // field.
                    positionInLine = i + 1;
                }
            }
            catch
            {
            }
            // Also reached after a swallowed exception. In that case positionInLine was not
            // updated and the partial text is returned.
            return vOutput.ToString();
        }

        /// <summary>
        /// Načtení aktulálního klíče VFK. Metoda je synchronizovaná i v rámci více souboru VFK.
        /// </summary>
        /// <param name="tabulkaNazev"></param>
        /// <param name="klicSloupecNazev"></param>
        /// <param name="aktPocetDavka"></param>
        /// <returns>Vrací id+1 ve vybraně tabulce SQL</returns>
        private long GetActualId(string tabulkaNazev, string klicSloupecNazev, int aktPocetDavka)
        {
            //Výpočet se oproti původnínu řešení v Dataclass Firebird tohoto setavení pohání vstupním parametrem pro výpočet: aktPocetDavka+1
            return dbData.GetMaxId(tabulkaNazev, klicSloupecNazev) + aktPocetDavka + 1;
        }

        /// <summary>
        /// Provede smazání obsahu celé struktury RKN_
        /// </summary>
        private COMResult SmazatObsahTabulek()
        {

            // The Ok state is set only after every delete has run.
            COMResult outputResult = new COMResult();


            // 55 DELETE statements, one per RKN_ table, run in the listed order. rkn_evid and
            // rkn_umisteni are not in the list, so their log rows from earlier imports stay.
            List<string> listSQLText = new List<string>();
            listSQLText.Add("DELETE FROM rkn_bdpa");
            listSQLText.Add("DELETE FROM rkn_budo");
            listSQLText.Add("DELETE FROM rkn_char");
            listSQLText.Add("DELETE FROM rkn_cobc");
            listSQLText.Add("DELETE FROM rkn_drpo");
            listSQLText.Add("DELETE FROM rkn_kata");
            listSQLText.Add("DELETE FROM rkn_mapl");
            listSQLText.Add("DELETE FROM rkn_obce");
            listSQLText.Add("DELETE FROM rkn_okre");
            listSQLText.Add("DELETE FROM rkn_opsu");
            listSQLText.Add("DELETE FROM rkn_parc");
            listSQLText.Add("DELETE FROM rkn_rzo");
            listSQLText.Add("DELETE FROM rkn_tele");
            listSQLText.Add("DELETE FROM rkn_tprv");
            listSQLText.Add("DELETE FROM rkn_typb");
            listSQLText.Add("DELETE FROM rkn_vlas");
            listSQLText.Add("DELETE FROM rkn_zpaz");
            listSQLText.Add("DELETE FROM rkn_zpoc");
            listSQLText.Add("DELETE FROM rkn_zvyp");
            listSQLText.Add("DELETE FROM rkn_zurv");
            listSQLText.Add("DELETE FROM rkn_casb");
            listSQLText.Add("DELETE FROM rkn_kraj");
            listSQLText.Add("DELETE FROM rkn_zvyb");
            listSQLText.Add("DELETE FROM rkn_jedn");
            listSQLText.Add("DELETE FROM rkn_typj");
            listSQLText.Add("DELETE FROM rkn_zvyj");
            listSQLText.Add("DELETE FROM rkn_jpv");
            listSQLText.Add("DELETE FROM rkn_list");
            listSQLText.Add("DELETE FROM rkn_dul");
            listSQLText.Add("DELETE FROM rkn_ldu");
            listSQLText.Add("DELETE FROM rkn_typl");
            listSQLText.Add("DELETE FROM rkn_typr");
            listSQLText.Add("DELETE FROM rkn_rlis");
            listSQLText.Add("DELETE FROM rkn_typp");
            listSQLText.Add("DELETE FROM rkn_rizeni");
            listSQLText.Add("DELETE FROM rkn_preriz");
            listSQLText.Add("DELETE FROM rkn_objrizeni");
            listSQLText.Add("DELETE FROM rkn_ucastnici");
            listSQLText.Add("DELETE FROM rkn_adresy");
            listSQLText.Add("DELETE FROM rkn_typriz");
            listSQLText.Add("DELETE FROM rkn_typuca");
            listSQLText.Add("DELETE FROM rkn_rizeniku");
            listSQLText.Add("DELETE FROM rkn_ucastyp");
            listSQLText.Add("DELETE FROM rkn_obeslani");
            listSQLText.Add("DELETE FROM rkn_hp");
            listSQLText.Add("DELETE FROM rkn_nkraj");
            listSQLText.Add("DELETE FROM rkn_adrobj");
            listSQLText.Add("DELETE FROM rkn_budobj");
            listSQLText.Add("DELETE FROM rkn_sbp");
            listSQLText.Add("DELETE FROM rkn_sobr");
            listSQLText.Add("DELETE FROM rkn_obrp");
            listSQLText.Add("DELETE FROM rkn_ps");
            listSQLText.Add("DELETE FROM rkn_ucel");
            listSQLText.Add("DELETE FROM rkn_ru");
            listSQLText.Add("DELETE FROM rkn_rjpv");

            try
            {
                // Statements run one at a time through VykonejPrikaz. The first one that throws
                // stops the loop, and this method does not undo the deletes already run.
                foreach (string item in listSQLText)
                {
                    dbData.VykonejPrikaz(item);
                }
                outputResult.State = EnResultState.Ok;

            }
            catch (Exception ex)
            {
                // The message carries the full exception text, stack trace included, from
                // ex.ToString().
                outputResult.Message = "Nastala neočekávaná chyba při smazání obsahu tabulek:" + ex.ToString();
                outputResult.Description = "CuzkVfk.SmazatObsahTabulek";
                outputResult.State = EnResultState.UnspeciffiedError;
                // Because of the rethrow, a failing delete never returns the error result built
                // above; callers such as StateImport receive the exception instead.
                throw new Exception(outputResult.Message);
            }

            return outputResult;
        }

        /// <summary>
        /// Walks the play-list blocks of filename and handles each &amp;D record. With
        /// plnitStruktury false it only counts records per block. With true it parses each record
        /// into a model object, skips keys already in the block's register, assigns the next free
        /// id, inserts through DBData, queues the returned statement text and writes a RKN_EVID row
        /// for each finished block. It first rechecks the header of mFileName and rebuilds the
        /// block index. Errors during the walk are rethrown as a new Exception naming the block.
        /// </summary>
        private COMResult importData(string filename, bool plnitStruktury, bool jePrvniSoubor)
        {

            // Collects error text for the two early returns.
            StringBuilder strMistoChyb = new StringBuilder();
            string message = string.Empty;
            string strMistoChyby = string.Empty;
            ToolFile.ToolTextFile vfkFile = null;
            ToolFile.ToolTextFile.Line vfkReadLine;
            int bytePositionVfkStart;
            // Counts the &D records of the current block whether or not they are inserted. It is
            // reset at each &B line and after a block ends.
            int numRows = 0; //pocet řádků datového bloku
            int bytePositionInLine = 0;
            string lineCode;


            //Data do databazových struktur
            int vInt = 0; //obecný integer
            // Shared scratch values for the TryParse calls. Each assignment reads them right after
            // its own parse and uses a fallback when the parse fails, so no value carries from one
            // field to the next.
            DateTime vDateTime = ConstantsFxI.DefaultDatum; //obecný datetinme
            long vLong = 0;
            short vShort = 0; //obecný short
            decimal vDecimal; //obecný decimal

            //Řídící údaje pro import

            string dataBlockKey = string.Empty;
            string strPrikazSQL = string.Empty;
            // Passed to every data insert call and tested before queueing. It is not changed in
            // this method, so queueing runs after each &D record.
            var isDavkaSQL = false;
            string tableName = string.Empty;
            string tablePrimaryKey = string.Empty;
            CMEvid evidTable;
            // Statements waiting to be executed. Its Count also offsets new ids, because queued
            // rows are not yet visible to GetMaxId.
            List<string> listSQLDavka = new List<string>(100);
            COMResult outputResult = new COMResult();


            try
            {
                COMResult result = default(COMResult);

                //Kontrola hlavičky i na real-time
                result = this.checkHeaderFile(out message);
                // The header is checked again right before reading, which refreshes hlavickaVFK
                // and mEncodingSettings for this file. A bad header returns ValidationError before
                // the file is opened.
                if (result.State != EnResultState.Ok)
                {
                    strMistoChyb.AppendLine(result.Message);
                    outputResult.Message = strMistoChyb.ToString();
                    outputResult.State = EnResultState.ValidationError;
                    return outputResult;
                }



                // One reader serves all blocks; each block is reached with Seek instead of
                // reopening the file.
                vfkFile = new ToolFile.ToolTextFile(filename, mEncodingSettings);
                vfkFile.Open();

                // mListDatovyBlok is emptied in both modes, so after a run it holds only that
                // run's blocks.
                if (mListDatovyBlok == null)
                {
                    mListDatovyBlok = new List<CDatovyBlok>();
                }
                else
                {
                    mListDatovyBlok.Clear();
                }

                //najdi pozice datových bloků
                if (!GetPositionLine(filename, ref message))
                {
                    // GetPositionLine returns true when it finishes, so exceptions it raises land
                    // in the catch below rather than in this branch.
                    strMistoChyb.AppendLine("Chyba při získání datových bloků:");
                    strMistoChyb.AppendLine(message);
                    outputResult.Message = strMistoChyb.ToString();
                    outputResult.State = EnResultState.UnspeciffiedError;
                    return outputResult;
                }
                
                //Kanál pro zpracování datových bloků
                if (this.mListDataBlocksPlay == null)
                {
                    // Built only when missing. CheckFile normally rebuilds it just before, from
                    // the same file.
                    CreateListDataBlocksPlay();
                }

                // Blocks are processed one after another, and each ends at the first line that is
                // not one of its own &B or &D lines.
                foreach (string item in this.mListDataBlocksPlay)
                {
                    dataBlockKey = item;

                    // TryGetValue leaves 0 for a key the index lacks, and the check below treats 0
                    // as absent.
                    this.mDictDataBlocks.TryGetValue(dataBlockKey, out bytePositionVfkStart);

                    if (bytePositionVfkStart > 0)
                    {
                        //chodím na pozici bytu ze slovníku
                        vfkFile.Seek(bytePositionVfkStart);

                        // Reading continues from the block's &B line until the block ends or the
                        // file does.
                        while ((vfkReadLine = vfkFile.ReadLine()) != null)
                        {

                            // Each line is parsed from its first character.
                            bytePositionInLine = 0;

                            // Reading the code field, for example &DPAR, leaves bytePositionInLine
                            // at the first data column.
                            lineCode = parseDataLine(vfkReadLine.Content, 'H', ref bytePositionInLine);

                            //řádek patří do aktuálního datového bloku
                            bool jeAktualniBlok = lineCode.Length > 1 && lineCode.Substring(2) == dataBlockKey.Substring(2);

                            // jeAktualniBlok compares the codes after their two-character prefix,
                            // so &BPAR and &DPAR both belong to PAR. The block's own &B line
                            // resets the counter and announces the block.
                            if (jeAktualniBlok && vfkReadLine.Content.Substring(0, 2) == "&B")
                            {

                                if (plnitStruktury)
                                {
                                    // The progress text names the mode and the block without its
                                    // prefix.
                                    _CuzkEventCurrentDataBlock("Plním datový blok " + dataBlockKey.Substring(2) + "!");
                                }
                                else
                                {
                                    _CuzkEventCurrentDataBlock("Analytuji datový blok " + dataBlockKey.Substring(2) + "!");
                                }
                                numRows = 0;
                            }
                            else if (jeAktualniBlok && vfkReadLine.Content.Substring(0, 2) == "&D")
                            {
                             
                                // Dispatches on the block name without its prefix. The cases match
                                // the names CreateListDataBlocksPlay admits.
                                switch (dataBlockKey.Substring(2))
                                {
                                    //---Spuštění analýzy hlavních souborů
                                    case "OKRESY":
                                        // In analysis mode the record is not parsed at all, and
                                        // only numRows is counted below. Every block case follows
                                        // this pattern.
                                        if (plnitStruktury)
                                        {
                                            // Table and key column that GetMaxId uses to derive
                                            // the new row's id.
                                            tableName = "RKN_OKRE";
                                            tablePrimaryKey = "id_okre";
                                            // Created on first use. StateImport sets it to null
                                            // before the first file, so it spans one import.
                                            if (this.mListCMOkresy == null) { this.mListCMOkresy = new List<int>(); }
                                            CMOkresy analyzaOkresy = new CMOkresy();

                                            // Column 1 is the record code, already consumed, so
                                            // case 1 does nothing and cases 2 to 8 read the seven
                                            // data columns in file order.
                                            for (int i = 1; i <= 8; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        // An unparsable code becomes 0. Several such rows
                                                        // then share key 0, and only the first of them is
                                                        // inserted.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaOkresy.OkresKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaOkresy.OkresKod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        // Parsed as a short. A value outside -32768 to 32767
                                                        // fails TryParse and is stored as 0.
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaOkresy.RegionCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaOkresy.RegionCode = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        analyzaOkresy.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 5:
                                                        // Dates are parsed with the current culture. A value
                                                        // that does not parse, an empty field included, is
                                                        // stored as DefaultDatum, and DatumProSQL turns
                                                        // either one into SQL text.
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaOkresy.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaOkresy.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaOkresy.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaOkresy.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 7:
                                                        // An empty Nuts4 field is replaced by
                                                        // ConstantsFxI.DefaultString rather than stored
                                                        // empty.
                                                        this.strObsahImportAnalyzaRadek = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        if (!string.IsNullOrEmpty(this.strObsahImportAnalyzaRadek))
                                                        {
                                                            analyzaOkresy.Nuts4 = this.strObsahImportAnalyzaRadek;
                                                        }
                                                        else
                                                        {
                                                            analyzaOkresy.Nuts4 = ConstantsFxI.DefaultString;
                                                        }

                                                        break;
                                                    case 8:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaOkresy.NutsRegionCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaOkresy.NutsRegionCode = 0;
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }


                                            // Skips a district whose code this import has already
                                            // inserted, whether from this file or an earlier one.
                                            if (!this.mListCMOkresy.Contains(analyzaOkresy.OkresKod))
                                            {
                                                long maxIdAk = this.dbData.GetMaxId(tableName, tablePrimaryKey);
                                                // The id counts past the queued statements: with a
                                                // table maximum of 40 and 3 statements waiting, this
                                                // row gets 44.
                                                analyzaOkresy.Id = (int)(maxIdAk + listSQLDavka.Count + 1);
                                                // isDavkaSQL is passed through. strPrikazSQL is
                                                // whatever text the call hands back, and the code
                                                // after the switch queues it when it is not empty.
                                                this.dbData.InsertOkresy(analyzaOkresy, isDavkaSQL, out strPrikazSQL);
                                                // The key is registered after the insert call, so an
                                                // insert that throws leaves it unregistered.
                                                this.mListCMOkresy.Add(analyzaOkresy.OkresKod);
                                            }

                                            analyzaOkresy = null;
                                        }


                                        // numRows counts every &D record of the block, including
                                        // skipped duplicates and records in analysis mode.
                                        numRows++;

                                        break;
                                    case "OBCE":
                                        // Municipality rows follow the same pattern: parse the
                                        // record, skip known codes, take the id from the table
                                        // maximum plus the queued statements.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_OBCE";
                                            tablePrimaryKey = "id_obce";
                                            if (this.mListCMObce == null) { this.mListCMObce = new List<int>(); }
                                            CMObce analyzaObce = new CMObce();

                                            // Six positions: the record code, then municipality
                                            // code, district code, name and two validity dates.
                                            for (int i = 1; i <= 6; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaObce.ObecKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaObce.ObecKod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        // The district code is stored as read and is not
                                                        // checked against the OKRESY register.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaObce.OkresKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaObce.OkresKod = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        analyzaObce.NazevObec = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaObce.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaObce.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaObce.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaObce.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }

                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }


                                            // Duplicates are detected by ObecKod alone.
                                            if (!this.mListCMObce.Contains(analyzaObce.ObecKod))
                                            {
                                                long maxIdAk = this.dbData.GetMaxId(tableName, tablePrimaryKey);
                                                // For example, a maximum id_obce of 120 with an
                                                // empty queue gives 121.
                                                analyzaObce.IdObce = (int)(maxIdAk + listSQLDavka.Count + 1);
                                                this.dbData.InsertObce(analyzaObce, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMObce.Add(analyzaObce.ObecKod);
                                            }

                                            analyzaObce = null;
                                        }


                                        numRows++;

                                        break;
                                    case "KATUZE":
                                        // Same flow for KATUZE records, stored in RKN_KATA.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_KATA";
                                            tablePrimaryKey = "id_kata";
                                            if (this.mListCMKatUze == null) { this.mListCMKatUze = new List<int>(); }
                                            CMKatuze analyzaKatuze = new CMKatuze();

                                            // Eight positions, ending with two integer columns
                                            // stored in Cislo and CiselnaRada.
                                            for (int i = 1; i <= 8; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaKatuze.KatuzeKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaKatuze.KatuzeKod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaKatuze.ObecKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaKatuze.ObecKod = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        analyzaKatuze.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaKatuze.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaKatuze.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaKatuze.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaKatuze.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 7:
                                                        // Unparsable numbers in these trailing columns are
                                                        // stored as 0 rather than rejected.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaKatuze.Cislo = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaKatuze.Cislo = 0;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaKatuze.CiselnaRada = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaKatuze.CiselnaRada = 0;
                                                        }
                                                        break;

                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by KatuzeKod only.
                                            if (!this.mListCMKatUze.Contains(analyzaKatuze.KatuzeKod))
                                            {
                                                long maxIdAk = this.dbData.GetMaxId(tableName, tablePrimaryKey);
                                                // Computed inline like OKRESY and OBCE rather than
                                                // through GetActualId, with the same result: maximum
                                                // plus queued count plus one.
                                                analyzaKatuze.IdKata = (int)(maxIdAk + listSQLDavka.Count + 1);
                                                this.dbData.InsertKatuze(analyzaKatuze, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMKatUze.Add(analyzaKatuze.KatuzeKod);
                                            }

                                            analyzaKatuze = null;
                                        }

                                        numRows++;

                                        break;
                                    case "ZPOCHN":
                                        // ZPOCHN records go to RKN_ZPOC, keyed by their code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_ZPOC";
                                            tablePrimaryKey = "id_zpoc";
                                            if (this.mListCMZpOchN == null) { this.mListCMZpOchN = new List<int>(); }
                                            ConstructionTypeRecord analyzaZpochn = new ConstructionTypeRecord();

                                            // Ten positions. Dates here are read with kind T,
                                            // which parseDataLine handles exactly like D.
                                            for (int i = 1; i <= 10; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaZpochn.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaZpochn.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaZpochn.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpochn.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpochn.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpochn.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpochn.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        // Pozemek, Budova and Unit are kept as text with
                                                        // their quotes removed.
                                                        analyzaZpochn.Pozemek = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 7:
                                                        analyzaZpochn.Budova = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 8:
                                                        analyzaZpochn.Unit = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 9:
                                                        // Nemochr is a short; an empty or out-of-range value
                                                        // becomes 0.
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaZpochn.Nemochr = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaZpochn.Nemochr = 0;
                                                        }
                                                        break;
                                                    case 10:
                                                        analyzaZpochn.PravoStavby = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }


                                            // Keyed by Kod.
                                            if (!this.mListCMZpOchN.Contains(analyzaZpochn.Kod))
                                            {
                                                long maxIdAk = this.dbData.GetMaxId(tableName, tablePrimaryKey);
                                                // The id is cast to int when stored in
                                                // ConstructionTypeId.
                                                analyzaZpochn.ConstructionTypeId = (int)(maxIdAk + listSQLDavka.Count + 1);
                                                this.dbData.InsertZPOCHN(analyzaZpochn, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMZpOchN.Add(analyzaZpochn.Kod);
                                            }

                                            analyzaZpochn = null;
                                        }

                                        numRows++;

                                        break;
                                    case "RZO":
                                        // From this block on, ids come from GetActualId, which
                                        // applies the same maximum-plus-queue rule.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_RZO";
                                            tablePrimaryKey = "id_rzo";
                                            // Keys here are long ids rather than short codes.
                                            if (this.mListCMRzo == null) { this.mListCMRzo = new List<long>(); }
                                            ProtectionZoneRecord analyzaRzo = new ProtectionZoneRecord();

                                            // Thirteen positions: id, data state, two dates, then
                                            // numeric references, each stored as 0 when empty or
                                            // unparsable.
                                            for (int i = 1; i <= 13; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        // Unlike PAR or BUD, an unparsable id here becomes 0
                                                        // rather than -1.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.IdIskn = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.IdIskn = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaRzo.Sd = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.Sd = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaRzo.DatumVzniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.DatumVzniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaRzo.DatumZaniku = DatumProSQL(vDateTime);

                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.DatumZaniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaRzo.Pk = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.Pk = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.IdRizeniVzniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.IdRizeniVzniku = 0;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.IdRizeniZaniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.IdRizeniZaniku = 0;
                                                        }
                                                        break;
                                                    case 9:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaRzo.ZpochrKod = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.ZpochrKod = 0;
                                                        }
                                                        break;
                                                    case 10:
                                                        // References to parcel, building, unit and other
                                                        // records are stored as read and not checked against
                                                        // the other registers.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.IdPar = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.IdPar = 0;
                                                        }
                                                        break;
                                                    case 11:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.IdBud = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.IdBud = 0;
                                                        }
                                                        break;
                                                    case 12:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.UnitId = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.UnitId = 0;
                                                        }
                                                        break;
                                                    case 13:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaRzo.IdPs = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaRzo.IdPs = 0;
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by the record's own id, IdIskn.
                                            if (!this.mListCMRzo.Contains(analyzaRzo.IdIskn))
                                            {
                                                // For example, a maximum id_rzo of 500 with 99
                                                // queued statements gives 600.
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaRzo.ProtectionZoneId = (int)maxIdAk;
                                                this.dbData.InsertRZO(analyzaRzo, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMRzo.Add(analyzaRzo.IdIskn);
                                            }

                                            analyzaRzo = null;
                                        }

                                        numRows++;

                                        break;
                                    case "ZPVYPO":
                                        // ZPVYPO records go to RKN_ZVYP, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_ZVYP";
                                            tablePrimaryKey = "id_zvyp";
                                            if (this.mListCMZpVyPo == null) { this.mListCMZpVyPo = new List<int>(); }
                                            LandUseRecord analyzaZpvypo = new LandUseRecord();

                                            // Seven positions. LandUseKind sits between the two
                                            // validity dates, because values are taken by column
                                            // position, not by name.
                                            for (int i = 1; i <= 7; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaZpvypo.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvypo.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaZpvypo.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpvypo.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvypo.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        // A long kind value, 0 when empty or unparsable.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaZpvypo.LandUseKind = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvypo.LandUseKind = 0;
                                                        }
                                                        break;
                                                    case 6:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpvypo.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvypo.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }

                                                        break;
                                                    case 7:
                                                        analyzaZpvypo.Zkratka = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod; a record whose code is already
                                            // registered is counted but not inserted.
                                            if (!this.mListCMZpVyPo.Contains(analyzaZpvypo.Kod))
                                            {
                                                // GetActualId passes the queue length, so rows
                                                // queued earlier in this block push the id up by one
                                                // each.
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaZpvypo.LandUseId = (int)maxIdAk;
                                                this.dbData.InsertZPVYPO(analyzaZpvypo, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMZpVyPo.Add(analyzaZpvypo.Kod);
                                            }

                                            analyzaZpvypo = null;
                                        }

                                        numRows++;

                                        break;
                                    case "DRUPOZ":
                                        // DRUPOZ records go to RKN_DRPO, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_DRPO";
                                            tablePrimaryKey = "id_drpo";
                                            if (this.mListCMDruPoz == null) { this.mListCMDruPoz = new List<int>(); }
                                            LandTypeRecord analyzaDrupoz = new LandTypeRecord();

                                            // Nine positions. ZemedelskaKultura follows the name,
                                            // and the kind value sits between the two dates as in
                                            // ZPVYPO.
                                            for (int i = 1; i <= 9; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaDrupoz.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaDrupoz.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaDrupoz.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        analyzaDrupoz.ZemedelskaKultura = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaDrupoz.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaDrupoz.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        // LandTypeKind is a long, 0 when empty or
                                                        // unparsable.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaDrupoz.LandTypeKind = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaDrupoz.LandTypeKind = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaDrupoz.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaDrupoz.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }

                                                        break;
                                                    case 8:
                                                        analyzaDrupoz.Zkratka = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 9:
                                                        // StavebniParcela is kept as text, quotes removed.
                                                        analyzaDrupoz.StavebniParcela = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod, like the other code-list blocks.
                                            if (!this.mListCMDruPoz.Contains(analyzaDrupoz.Kod))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaDrupoz.IdDrpo = (int)maxIdAk;
                                                this.dbData.InsertDRUPOZ(analyzaDrupoz, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMDruPoz.Add(analyzaDrupoz.Kod);
                                            }

                                            analyzaDrupoz = null;
                                        }


                                        numRows++;

                                        break;
                                    case "TYPRAV":
                                        // TYPRAV records go to RKN_TPRV and are keyed by text
                                        // rather than by a number.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_TPRV";
                                            tablePrimaryKey = "id_tprv";
                                            // A register of strings, because this block is keyed
                                            // by its text code.
                                            if (this.mListCMTypRav == null) { this.mListCMTypRav = new List<string>(); }
                                            RightTypeRecord analyzaTyprav = new RightTypeRecord();

                                            // Fifteen positions, most kept as text. Only
                                            // RightTypeCode, OwnershipRelation and the two dates
                                            // are converted.
                                            for (int i = 1; i <= 15; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        // The code is kept as text with quotes removed, so
                                                        // spaces inside the quotes are part of the key.
                                                        analyzaTyprav.Code = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 3:
                                                        //struktura
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaTyprav.RightTypeCode = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaTyprav.RightTypeCode = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        analyzaTyprav.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 5:
                                                        analyzaTyprav.Vlastnictvi = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 6:
                                                        analyzaTyprav.ForPerson = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 7:
                                                        analyzaTyprav.ProNemovitost = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 8:
                                                        analyzaTyprav.KNemovitosti = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 9:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaTyprav.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaTyprav.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 10:
                                                        analyzaTyprav.Sekce = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 11:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaTyprav.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaTyprav.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }

                                                        break;
                                                    case 12:
                                                        // OwnershipRelation is a short, 0 when empty or out
                                                        // of range.
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaTyprav.OwnershipRelation = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaTyprav.OwnershipRelation = 0;
                                                        }
                                                        break;
                                                    case 13:
                                                        analyzaTyprav.ToPerson = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 14:
                                                        analyzaTyprav.PodilVeritele = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 15:
                                                        analyzaTyprav.Poradi = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by the text Code, compared exactly.
                                            if (!this.mListCMTypRav.Contains(analyzaTyprav.Code))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaTyprav.RightTypeId = (int)maxIdAk;
                                                this.dbData.InsertTYPRAV(analyzaTyprav, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMTypRav.Add(analyzaTyprav.Code);
                                            }

                                            analyzaTyprav = null;
                                        }

                                        numRows++;

                                        break;
                                    case "ZDPAZE":
                                        // ZDPAZE records go to RKN_ZPAZ, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_ZPAZ";
                                            tablePrimaryKey = "id_zpaz";
                                            if (this.mListCMZdpaze == null) { this.mListCMZdpaze = new List<int>(); }
                                            ZdpazeCode analyzaZdpaze = new ZdpazeCode();

                                            // Six positions: code, name, two dates read with kind
                                            // T, and Zkratka.
                                            for (int i = 1; i <= 6; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaZdpaze.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaZdpaze.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaZdpaze.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZdpaze.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZdpaze.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZdpaze.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZdpaze.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }

                                                        break;
                                                    case 6:
                                                        analyzaZdpaze.Zkratka = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod.
                                            if (!this.mListCMZdpaze.Contains(analyzaZdpaze.Kod))
                                            {
                                                // For example, a maximum id_zpaz of 7 with 2 queued
                                                // statements gives 10.
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaZdpaze.ZdpazeId = (int)maxIdAk;
                                                this.dbData.InsertZDPAZE(analyzaZdpaze, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMZdpaze.Add(analyzaZdpaze.Kod);
                                            }

                                            analyzaZdpaze = null;
                                        }

                                        numRows++;

                                        break;
                                    case "ZPVYBU":
                                        // ZPVYBU records go to RKN_ZVYB with the same six-position
                                        // shape as ZDPAZE.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_ZVYB";
                                            tablePrimaryKey = "id_zvyb";
                                            if (this.mListCMZpVyBu == null) { this.mListCMZpVyBu = new List<int>(); }
                                            BuildingUseRecord analyzaZpvybu = new BuildingUseRecord();

                                            // Code, name, two dates and Zkratka after the skipped
                                            // record code.
                                            for (int i = 1; i <= 6; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaZpvybu.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvybu.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaZpvybu.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpvybu.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvybu.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpvybu.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpvybu.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        analyzaZpvybu.Zkratka = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod.
                                            if (!this.mListCMZpVyBu.Contains(analyzaZpvybu.Kod))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaZpvybu.BuildingUseId = (int)maxIdAk;
                                                this.dbData.InsertZPVYBU(analyzaZpvybu, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMZpVyBu.Add(analyzaZpvybu.Kod);
                                            }

                                            analyzaZpvybu = null;
                                        }

                                        numRows++;

                                        break;
                                    case "TYPBUD":
                                        // TYPBUD records go to RKN_TYPB, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_TYPB";
                                            tablePrimaryKey = "id_typb";
                                            if (this.mListCMTypBud == null) { this.mListCMTypBud = new List<int>(); }
                                            BuildingTypeRecord analyzaTypbud = new BuildingTypeRecord();

                                            // Seven positions, with ZadaniCD between the dates and
                                            // Zkratka.
                                            for (int i = 1; i <= 7; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaTypbud.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaTypbud.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaTypbud.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaTypbud.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaTypbud.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaTypbud.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaTypbud.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        // ZadaniCD is kept as text, not interpreted.
                                                        analyzaTypbud.ZadaniCD = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 7:
                                                        analyzaTypbud.Zkratka = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod.
                                            if (!this.mListCMTypBud.Contains(analyzaTypbud.Kod))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaTypbud.IdTypb = (int)maxIdAk;
                                                this.dbData.InsertTYPBUD(analyzaTypbud, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMTypBud.Add(analyzaTypbud.Kod);
                                            }

                                            analyzaTypbud = null;
                                        }

                                        numRows++;

                                        break;
                                    case "CASOBC":
                                        // CASOBC records go to RKN_COBC, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_COBC";
                                            tablePrimaryKey = "id_cobc";
                                            if (this.mListCMCasObc == null) { this.mListCMCasObc = new List<int>(); }
                                            MunicipalPartRecord analyzaCasobc = new MunicipalPartRecord();

                                            // Six positions: own code, municipality code, name and
                                            // two dates.
                                            for (int i = 1; i <= 6; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCasobc.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCasobc.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        // The municipality code is stored as read, with no
                                                        // check against the OBCE register.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCasobc.KodObce = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCasobc.KodObce = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        analyzaCasobc.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaCasobc.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaCasobc.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaCasobc.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaCasobc.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod only.
                                            if (!this.mListCMCasObc.Contains(analyzaCasobc.Kod))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaCasobc.IdCobc = (int)maxIdAk;
                                                this.dbData.InsertCASOBC(analyzaCasobc, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMCasObc.Add(analyzaCasobc.Kod);
                                            }

                                            analyzaCasobc = null;
                                        }

                                        numRows++;

                                        break;
                                    case "ZPURVY":
                                        // ZPURVY records go to RKN_ZURV, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_ZURV";
                                            tablePrimaryKey = "id_zurv";
                                            if (this.mListCMZpUrVy == null) { this.mListCMZpUrVy = new List<int>(); }
                                            AreaDeterminationRecord analyzaZpUrvy = new AreaDeterminationRecord();

                                            // Five positions, the shortest record: code, name and
                                            // two dates.
                                            for (int i = 1; i <= 5; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaZpUrvy.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaZpUrvy.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaZpUrvy.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpUrvy.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpUrvy.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaZpUrvy.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaZpUrvy.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod.
                                            if (!this.mListCMZpUrVy.Contains(analyzaZpUrvy.Kod))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaZpUrvy.AreaDeterminationId = (int)maxIdAk;
                                                this.dbData.InsertZPURVY(analyzaZpUrvy, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMZpUrVy.Add(analyzaZpUrvy.Kod);
                                            }

                                            analyzaZpUrvy = null;
                                        }

                                        numRows++;

                                        break;
                                    case "PAR":
                                        // Parcels go to RKN_PARC. With 32 positions this is the
                                        // second longest record after OPSUB.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_PARC";
                                            tablePrimaryKey = "id_parc";
                                            // Parcel keys are long ids.
                                            if (this.mListCMPar == null) { this.mListCMPar = new List<long>(); }
                                            ParcelRecord analyzaPar = new ParcelRecord();

                                            for (int i = 1; i <= 32; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        // A missing or unparsable parcel id becomes -1.
                                                        // Since that is the dedupe key, only the first such
                                                        // record is inserted.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.Idiskn = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.Idiskn = -1;
                                                        }
                                                        break;
                                                    case 3:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.StatusCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.StatusCode = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaPar.DatumVzniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.DatumVzniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaPar.DatumZaniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.DatumZaniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.ProcessCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.ProcessCode = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.IdRizeniVzniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            // Reference ids in this record fall back to -1 when
                                                            // empty or unparsable.
                                                            analyzaPar.IdRizeniVzniku = -1;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.IdRizeniZaniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.IdRizeniZaniku = -1;
                                                        }
                                                        break;
                                                    case 9:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.ParcelDetailId = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.ParcelDetailId = -1;
                                                        }
                                                        break;
                                                    case 10:
                                                        analyzaPar.ParType = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 11:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaPar.Katuze = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.Katuze = 0;
                                                        }
                                                        break;
                                                    case 12:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaPar.CadastralAreaPartCode = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.CadastralAreaPartCode = 0;
                                                        }
                                                        break;
                                                    case 13:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.NumberTypeCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.NumberTypeCode = 0;
                                                        }
                                                        break;
                                                    case 14:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaPar.Kcispar = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.Kcispar = 0;
                                                        }
                                                        break;
                                                    case 15:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.CountryCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.CountryCode = 0;
                                                        }
                                                        break;
                                                    case 16:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.Podpar = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.Podpar = 0;
                                                        }
                                                        break;
                                                    case 17:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.PartCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.PartCode = 0;
                                                        }
                                                        break;
                                                    case 18:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            // Maplis falls back to 0, unlike the -1 of most
                                                            // other reference ids in this record.
                                                            analyzaPar.Maplis = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.Maplis = 0;
                                                        }
                                                        break;
                                                    case 19:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.AreaDeterminationMethod = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.AreaDeterminationMethod = 0;
                                                        }
                                                        break;
                                                    case 20:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.LandTypeCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.LandTypeCode = 0;
                                                        }
                                                        break;
                                                    case 21:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.AreaDeterminationCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.AreaDeterminationCode = 0;
                                                        }
                                                        break;
                                                    case 22:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaPar.CountryTypeCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.CountryTypeCode = 0;
                                                        }
                                                        break;
                                                    case 23:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            // Vymera is an int; an empty field gives 0.
                                                            analyzaPar.Vymera = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.Vymera = 0;
                                                        }
                                                        break;
                                                    case 24:
                                                        // Parsed with the current culture's number format.
                                                        // Text it cannot read is stored as 0.
                                                        if (decimal.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vDecimal))
                                                        {
                                                            analyzaPar.CenaNem = vDecimal;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.CenaNem = 0;
                                                        }
                                                        break;
                                                    case 25:
                                                        analyzaPar.DefinitionPoint = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 26:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.StructureId = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.StructureId = -1;
                                                        }
                                                        break;
                                                    case 27:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.ParcelRefId = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.ParcelRefId = -1;
                                                        }
                                                        break;
                                                    case 28:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            // BuildingRefId falls back to 0, while StructureId
                                                            // and ParcelRefId fall back to -1.
                                                            analyzaPar.BuildingRefId = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.BuildingRefId = 0;
                                                        }
                                                        break;
                                                    case 29:
                                                        analyzaPar.Identbod = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 30:
                                                        analyzaPar.Soucasti = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 31:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaPar.SheetId = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaPar.SheetId = -1;
                                                        }
                                                        break;
                                                    case 32:
                                                        analyzaPar.IdentPs = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by Idiskn across all files of the
                                            // import.
                                            if (!this.mListCMPar.Contains(analyzaPar.Idiskn))
                                            {
                                                // For example, a maximum id_parc of 10000 with 50
                                                // queued statements gives 10051.
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaPar.IdParc = (int)maxIdAk;
                                                this.dbData.InsertPAR(analyzaPar, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMPar.Add(analyzaPar.Idiskn);
                                            }

                                            analyzaPar = null;
                                        }

                                        numRows++;

                                        break;
                                    case "BUD":
                                        // Buildings go to RKN_BUDO, keyed by their long id.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_BUDO";
                                            tablePrimaryKey = "id_budo";
                                            if (this.mListCMBud == null) { this.mListCMBud = new List<long>(); }
                                            BuildingRecord analyzaBud = new BuildingRecord();

                                            // Seventeen positions: id, state, two dates, process
                                            // fields, type and part codes, house number, price,
                                            // use code, references and two text flags.
                                            for (int i = 1; i <= 17; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        // An unparsable building id becomes -1 and is then
                                                        // treated as one shared key.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaBud.IdIskn = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.IdIskn = -1;
                                                        }
                                                        break;
                                                    case 3:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaBud.Sd = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.Sd = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaBud.DatumVzniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.DatumVzniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaBud.DatumZaniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.DatumZaniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaBud.Pk = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.Pk = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaBud.IdRizeniVzniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.IdRizeniVzniku = -1;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaBud.IdRizeniZaniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.IdRizeniZaniku = -1;
                                                        }
                                                        break;
                                                    case 9:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaBud.BuildingTypeCode = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.BuildingTypeCode = 0;
                                                        }
                                                        break;
                                                    case 10:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaBud.CastObceKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.CastObceKod = 0;
                                                        }
                                                        break;
                                                    case 11:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaBud.Cisdom = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.Cisdom = 0;
                                                        }
                                                        break;
                                                    case 12:
                                                        // The price is read with the current culture and
                                                        // stored as 0 when it cannot be parsed.
                                                        if (decimal.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vDecimal))
                                                        {
                                                            analyzaBud.CenaNem = vDecimal;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.CenaNem = 0;
                                                        }
                                                        break;
                                                    case 13:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaBud.BuildingUseCode = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.BuildingUseCode = 0;
                                                        }
                                                        break;
                                                    case 14:
                                                        // The reference IdTel falls back to -1 when empty.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaBud.IdTel = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.IdTel = -1;
                                                        }
                                                        break;
                                                    case 15:
                                                        analyzaBud.DocasnaStavba = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 16:
                                                        analyzaBud.JeSoucasti = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 17:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaBud.IdPs = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaBud.IdPs = -1;
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by IdIskn.
                                            if (!this.mListCMBud.Contains(analyzaBud.IdIskn))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaBud.IdBudo = (int)maxIdAk;
                                                this.dbData.InsertBUD(analyzaBud, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMBud.Add(analyzaBud.IdIskn);
                                            }

                                            analyzaBud = null;
                                        }

                                        numRows++;

                                        break;
                                    case "UCEL":
                                        // UCEL records go to RKN_UCEL, keyed by their integer
                                        // code.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_UCEL";
                                            tablePrimaryKey = "id_ucel";
                                            if (this.mListCMUcel == null) { this.mListCMUcel = new List<int>(); }
                                            CMUcel analyzaUcel = new CMUcel();

                                            // Five positions: code, name and two dates read with
                                            // kind T.
                                            for (int i = 1; i <= 5; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaUcel.Kod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaUcel.Kod = 0;
                                                        }
                                                        break;
                                                    case 3:
                                                        analyzaUcel.Nazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaUcel.PlatnostOd = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaUcel.PlatnostOd = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaUcel.PlatnostDo = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaUcel.PlatnostDo = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }

                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Keyed by Kod.
                                            if (!this.mListCMUcel.Contains(analyzaUcel.Kod))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaUcel.IdUcel = (int)maxIdAk;
                                                this.dbData.InsertUCEL(analyzaUcel, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMUcel.Add(analyzaUcel.Kod);
                                            }

                                            analyzaUcel = null;
                                        }

                                        numRows++;

                                        break;
                                    case "TEL":
                                        // TEL records go to RKN_TELE, keyed by their long id.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_TELE";
                                            tablePrimaryKey = "id_tele";
                                            if (this.mListCMTel == null) { this.mListCMTel = new List<long>(); }
                                            StructureRecord analyzaTel = new StructureRecord();

                                            // Ten positions, ending with KatuzeKod and CisloTel as
                                            // integers.
                                            for (int i = 1; i <= 10; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaTel.IdIskn = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.IdIskn = -1;
                                                        }
                                                        break;
                                                    case 3:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaTel.Sd = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.Sd = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaTel.DatumVzniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.DatumVzniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaTel.DatumZaniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.DatumZaniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaTel.Pk = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.Pk = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaTel.IdRizeniVzniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.IdRizeniVzniku = -1;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaTel.IdRizeniZaniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.IdRizeniZaniku = -1;
                                                        }
                                                        break;
                                                    case 9:
                                                        // KatuzeKod is stored as read, with no check against
                                                        // the KATUZE register.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaTel.KatuzeKod = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.KatuzeKod = 0;
                                                        }
                                                        break;
                                                    case 10:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaTel.CisloTel = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaTel.CisloTel = 0;
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by IdIskn; an unparsable id shares key
                                            // -1.
                                            if (!this.mListCMTel.Contains(analyzaTel.IdIskn))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaTel.IdTele = (int)maxIdAk;
                                                this.dbData.InsertTEL(analyzaTel, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMTel.Add(analyzaTel.IdIskn);
                                            }

                                            analyzaTel = null;
                                        }

                                        numRows++;

                                        break;
                                    case "OPSUB":
                                        // OPSUB records go to RKN_OPSU and are keyed by their id
                                        // as text.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_OPSU";
                                            tablePrimaryKey = "id_opsu";
                                            // String register, matching the text id below.
                                            if (this.mListCMOpSub == null) { this.mListCMOpSub = new List<string>(); }
                                            OperatingSubjectVfkRecord analyzaCOpSubVfk = new OperatingSubjectVfkRecord();

                                            // 38 positions, the longest record in this import.
                                            for (int i = 1; i <= 38; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        // The id is kept as text, so it keeps its exact
                                                        // characters, leading zeros included.
                                                        analyzaCOpSubVfk.IdIskn = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 3:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaCOpSubVfk.StavDat = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.StavDat = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaCOpSubVfk.DatumVzniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.DatumVzniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaCOpSubVfk.DatumZaniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.DatumZaniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCOpSubVfk.PriznKontex = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.PriznKontex = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        // Converted from long to decimal, which is exact. An
                                                        // unparsable value gives -1.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaCOpSubVfk.RizeniIdVzni = Convert.ToDecimal(vLong);
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.RizeniIdVzni = -1;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaCOpSubVfk.RizeniIdZani = Convert.ToDecimal(vLong);
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.RizeniIdZani = -1;
                                                        }
                                                        break;
                                                    case 9:
                                                        analyzaCOpSubVfk.IdJe1BSM = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 10:
                                                        analyzaCOpSubVfk.IdJe2BSM = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 11:
                                                        analyzaCOpSubVfk.IdZdroj = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 12:
                                                        analyzaCOpSubVfk.OpSubType = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 13:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaCOpSubVfk.CharOS = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.CharOS = 0;
                                                        }
                                                        break;
                                                    case 14:
                                                        // Parsed as an int, so leading zeros are lost:
                                                        // 00012345 is stored as 12345.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCOpSubVfk.ICO = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.ICO = 0;
                                                        }
                                                        break;
                                                    case 15:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCOpSubVfk.DoplICO = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.DoplICO = 0;
                                                        }
                                                        break;
                                                    case 16:
                                                        analyzaCOpSubVfk.ObchNazev = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 17:
                                                        analyzaCOpSubVfk.ObchNazevU = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 18:
                                                        // Kept as text, so its formatting stays exactly as
                                                        // in the file.
                                                        analyzaCOpSubVfk.RodneCislo = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 19:
                                                        analyzaCOpSubVfk.TitulyPred = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 20:
                                                        analyzaCOpSubVfk.Jmeno = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 21:
                                                        analyzaCOpSubVfk.JmenoU = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 22:
                                                        analyzaCOpSubVfk.Prijmeni = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 23:
                                                        analyzaCOpSubVfk.PrijmeniU = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 24:
                                                        analyzaCOpSubVfk.TitulyZa = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 25:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCOpSubVfk.CisDomovni = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.CisDomovni = 0;
                                                        }
                                                        break;
                                                    case 26:
                                                        analyzaCOpSubVfk.CisOrient = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 27:
                                                        analyzaCOpSubVfk.NazevUlice = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 28:
                                                        analyzaCOpSubVfk.CastObce = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 29:
                                                        analyzaCOpSubVfk.Obec = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 30:
                                                        analyzaCOpSubVfk.Okres = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 31:
                                                        analyzaCOpSubVfk.Stat = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 32:
                                                        // PSC is parsed as an int, so leading zeros are lost
                                                        // and a value with a space fails and becomes 0.
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCOpSubVfk.PSC = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.PSC = 0;
                                                        }
                                                        break;
                                                    case 33:
                                                        analyzaCOpSubVfk.MestskaCast = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 34:
                                                        if (int.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vInt))
                                                        {
                                                            analyzaCOpSubVfk.CPCE = vInt;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.CPCE = 0;
                                                        }
                                                        break;
                                                    case 35:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaCOpSubVfk.DatumVzniku2 = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.DatumVzniku2 = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 36:
                                                        // RizeniIdVzni2 follows the same long-to-decimal
                                                        // rule with -1 as the fallback.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaCOpSubVfk.RizeniIdVzni2 = Convert.ToDecimal(vLong);
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.RizeniIdVzni2 = -1;
                                                        }
                                                        break;
                                                    case 37:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            // KodAdrm falls back to 0 rather than -1.
                                                            analyzaCOpSubVfk.KodAdrm = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaCOpSubVfk.KodAdrm = 0;
                                                        }
                                                        break;
                                                    case 38:
                                                        analyzaCOpSubVfk.IdNadrizenePo = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by the text id, compared exactly.
                                            if (!this.mListCMOpSub.Contains(analyzaCOpSubVfk.IdIskn))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaCOpSubVfk.Id = (int)maxIdAk;
                                                this.dbData.InsertOPSUB(analyzaCOpSubVfk, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMOpSub.Add(analyzaCOpSubVfk.IdIskn);
                                            }

                                            analyzaCOpSubVfk = null;
                                        }

                                        numRows++;

                                        break;
                                    case "VLA":
                                        // VLA records go to RKN_VLAS, keyed by their long id.
                                        if (plnitStruktury)
                                        {
                                            tableName = "RKN_VLAS";
                                            tablePrimaryKey = "id_vlas";
                                            if (this.mListCMVla == null) { this.mListCMVla = new List<long>(); }
                                            OwnershipRecord analyzaVla = new OwnershipRecord();

                                            // Nineteen positions: id, state, dates, process ids,
                                            // subject and right-type references, two share numbers
                                            // and further references.
                                            for (int i = 1; i <= 19; ++i)
                                            {
                                                switch (i)
                                                {
                                                    case 1:
                                                        break;
                                                    case 2:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdIskn = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdIskn = -1;
                                                        }
                                                        break;
                                                    case 3:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaVla.Sd = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.Sd = 0;
                                                        }
                                                        break;
                                                    case 4:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaVla.DatumVzniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.DatumVzniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 5:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaVla.DatumZaniku = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.DatumZaniku = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 6:
                                                        if (short.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vShort))
                                                        {
                                                            analyzaVla.Pk = vShort;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.Pk = 0;
                                                        }
                                                        break;
                                                    case 7:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdRizeniVzniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdRizeniVzniku = -1;
                                                        }
                                                        break;
                                                    case 8:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdRizeniZaniku = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdRizeniZaniku = -1;
                                                        }
                                                        break;
                                                    case 9:
                                                        // IdOpsub is kept as text, the same form in which
                                                        // OPSUB stores its key.
                                                        analyzaVla.IdOpsub = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 10:
                                                        analyzaVla.RightTypeCode = parseDataLine(vfkReadLine.Content, 'T', ref bytePositionInLine);
                                                        break;
                                                    case 11:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdTel = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdTel = -1;
                                                        }
                                                        break;
                                                    case 12:
                                                        // PodilCitatel and PodilJmenovatel are longs that
                                                        // fall back to 0 when empty.
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.PodilCitatel = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.PodilCitatel = 0;
                                                        }
                                                        break;
                                                    case 13:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.PodilJmenovatel = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.PodilJmenovatel = 0;
                                                        }
                                                        break;
                                                    case 14:
                                                        if (DateTime.TryParse(parseDataLine(vfkReadLine.Content, 'D', ref bytePositionInLine), out vDateTime))
                                                        {
                                                            analyzaVla.CreationDate2 = DatumProSQL(vDateTime);
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.CreationDate2 = DatumProSQL(ConstantsFxI.DefaultDatum);
                                                        }
                                                        break;
                                                    case 15:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdRizeniVzniku2 = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdRizeniVzniku2 = -1;
                                                        }
                                                        break;
                                                    case 16:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdPar = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdPar = -1;
                                                        }
                                                        break;
                                                    case 17:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdBud = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdBud = -1;
                                                        }
                                                        break;
                                                    case 18:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdJed = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdJed = -1;
                                                        }
                                                        break;
                                                    case 19:
                                                        if (long.TryParse(parseDataLine(vfkReadLine.Content, 'N', ref bytePositionInLine), out vLong))
                                                        {
                                                            analyzaVla.IdPs = vLong;
                                                        }
                                                        else
                                                        {
                                                            analyzaVla.IdPs = -1;
                                                        }
                                                        break;
                                                    default:
                                                        break;
                                                }
                                            }

                                            // Deduplicated by IdIskn.
                                            if (!this.mListCMVla.Contains(analyzaVla.IdIskn))
                                            {
                                                long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, listSQLDavka.Count);
                                                analyzaVla.IdVlas = (int)maxIdAk;
                                                this.dbData.InsertVLA(analyzaVla, isDavkaSQL, out strPrikazSQL);
                                                this.mListCMVla.Add(analyzaVla.IdIskn);
                                            }

                                            analyzaVla = null;
                                        }

                                        numRows++;

                                        break;
                                    // Unlisted names do nothing here, but the queueing code below
                                    // still runs for the line.
                                    default:
                                        break;
                                }

                                // Queueing follows each &D line of the block. strPrikazSQL holds
                                // this line's insert text, or is empty when nothing was inserted.
                                if (!isDavkaSQL)
                                {
                                    // At most one statement is added per record, so the count
                                    // reaches exactly 100. The flush happens before the current
                                    // statement is queued.
                                    if (listSQLDavka.Count == 100)
                                    {
                                        // SaveSQLBatch runs the 100 queued statements as one BEGIN
                                        // ... END block.
                                        COMResult batchResult = this.SaveSQLBatch(listSQLDavka);
                                        if (batchResult.State == EnResultState.Ok)
                                        {
                                            // Reports progress with the block's running record
                                            // count.
                                            this._CuzkEventNumberRecordsDataBlock(numRows);
                                            listSQLDavka.Clear();
                                            if (!string.IsNullOrEmpty(strPrikazSQL))
                                            {
                                                // The current record's statement starts the new
                                                // batch. Its id was computed with the 100 queued
                                                // rows counted, which matches the table maximum once
                                                // they are saved.
                                                listSQLDavka.Add(strPrikazSQL);
                                                strPrikazSQL = String.Empty;
                                            }
                                        }
                                        else
                                        {
                                            // A failed batch ends the import with the batch's
                                            // state and message, and the queued statements are not
                                            // retried.
                                            outputResult.Message = "Nastala neočekávaná chyba při ukládání dávky SQL příkazů!" + Environment.NewLine + batchResult.Message;
                                            outputResult.Description = batchResult.Description;
                                            outputResult.State = batchResult.State;
                                            return outputResult;
                                        }
                                    }
                                    else
                                    {
                                        // Below 100 the statement is simply queued, and
                                        // strPrikazSQL is emptied so it cannot be queued twice.
                                        if (!string.IsNullOrEmpty(strPrikazSQL))
                                        {
                                            listSQLDavka.Add(strPrikazSQL);
                                            strPrikazSQL = String.Empty;
                                        }
                                    }
                                }
                            }
                            else if (jeAktualniBlok)
                            {
                                // A line carrying this block's code that is neither &B nor &D
                                // stops the block without the end-of-block handling, so no
                                // CDatovyBlok or RKN_EVID row is written for it.
                                break;
                            }
                            else
                            {
                                // Any other line, such as the next block's &B line, ends the
                                // current block. If the file ends first, the while loop simply
                                // stops and this handling is skipped.
                                if (dataBlockKey != string.Empty) //konec datového bloku
                                {
                                    // Records the block and its count for CheckFile's event
                                    // arrays.
                                    CDatovyBlok analyzaDatovyBlok = new CDatovyBlok();
                                    analyzaDatovyBlok.Zkratka = item;
                                    analyzaDatovyBlok.PocetZaznamu = numRows;
                                    this.mListDatovyBlok.Add(analyzaDatovyBlok);

                                    // Flushes the rest of the queue, so the next block starts with
                                    // an empty queue and its ids are not offset by this block's
                                    // statements.
                                    if (listSQLDavka.Count > 0)
                                    {
                                        //zapíše do DB aktuální dávku příkazů
                                        COMResult batchResult = this.SaveSQLBatch(listSQLDavka);
                                        if (batchResult.State == EnResultState.Ok)
                                        {
                                            this._CuzkEventNumberRecordsDataBlock(numRows);
                                            listSQLDavka.Clear();
                                            if (!string.IsNullOrEmpty(strPrikazSQL))
                                            {
                                                listSQLDavka.Add(strPrikazSQL);
                                                strPrikazSQL = String.Empty;
                                            }
                                        }
                                        else
                                        {
                                            outputResult.Message = "Nastala neočekávaná chyba při ukládání dávky SQL příkazů!" + Environment.NewLine + batchResult.Message;
                                            outputResult.Description = batchResult.Description;
                                            outputResult.State = batchResult.State;
                                            return outputResult;
                                        }
                                    }

                                    // In fill mode a RKN_EVID row records the header values and
                                    // how many records of this block were read.
                                    if (plnitStruktury)
                                    {
                                        //evid
                                        string strSqlPrikaz = string.Empty;
                                        tableName = "RKN_EVID";
                                        tablePrimaryKey = "id_evid";
                                        evidTable = new CMEvid();

                                        // Offset 0 is right because the queue is empty after the
                                        // flush above, so the id is the table maximum plus one.
                                        long maxIdAk = this.GetActualId(tableName, tablePrimaryKey, 0);
                                        evidTable.Id = (int)maxIdAk;
                                        evidTable.Verze = this.hlavickaVFK.Verze;
                                        evidTable.Vytvoreno = this.hlavickaVFK.Vytvoreno;
                                        evidTable.Puvod = this.hlavickaVFK.Puvod;
                                        evidTable.Jmeno = this.hlavickaVFK.Jmeno;
                                        evidTable.PlatnostOd = this.hlavickaVFK.PlatnostOd;
                                        evidTable.PlatnostDo = this.hlavickaVFK.PlatnostDo;
                                        evidTable.Zm = this.hlavickaVFK.Zmeny;
                                        evidTable.Osobdata = this.hlavickaVFK.Osobdata;
                                        // Cteno counts all &D records of the block, duplicates
                                        // included.
                                        evidTable.Cteno = numRows;
                                        // Uziv receives the block name without its prefix, for
                                        // example PAR.
                                        evidTable.Uziv = analyzaDatovyBlok.Zkratka.Substring(2);
                                        evidTable.DatAktual = DatumProSQL(DateTime.Today);
                                        // This call passes true, while the data inserts pass
                                        // isDavkaSQL. The returned statement text is not queued.
                                        this.dbData.InsertEvid(evidTable, true, out strSqlPrikaz);
                                    }
                                    numRows = 0;
                                    // Reports zero, so listeners see the finished block's counter
                                    // reset.
                                    this._CuzkEventNumberRecordsDataBlock(numRows);
                                    // Leaves the read loop and moves to the next play-list block,
                                    // which seeks to its own position.
                                    break;
                                }
                                else
                                {
                                    break;
                                }
                            }
                        }
                    }
                }

                string netNaimportovaneZaznamy = string.Empty;
                // Cleared only when the walk finishes without an exception. The early returns
                // above skip this.
                this.strObsahImportAnalyzaRadek = string.Empty;
                this.mObsahPocetNaRadku = 0;
            }
            catch (Exception exception)
            {
                // Rethrown as a plain Exception whose message names the block and embeds the
                // original exception text. outputResult is not returned on this path.
                outputResult.Message = "CuzkVfk.importData(), DataBlock:" + dataBlockKey + Environment.NewLine + exception.ToString();
                outputResult.State = EnResultState.UnspeciffiedError;
                throw new Exception(outputResult.Message);
            }
            finally
            {
                if (vfkFile != null)
                {
                    // The reader is closed on every path, including the early returns and the
                    // rethrow.
                    vfkFile.Close();
                }
            }

            // On success State is never assigned on this path, so callers get the state the
            // COMResult constructor sets.
            return outputResult;
        }

        /// <summary>
        /// Projde záznamy zadaného datového bloku.
        /// </summary>
        /// <param name="filename"></param>
        /// <param name="blockname"></param>
        /// <param name="message"></param>
        /// <returns></returns>
        public bool GetDictionaryPrimaryKey(string filename, string blockname, ref string message)
        {
            // Walks the records of one block without storing them. It looks blockname up in
            // mDictDataBlocks, seeks there and reads lines until a code is too short or does not
            // match. For PAR records it parses the 31 data columns and discards the values,
            // clearing mDictCadastralArea at the &BPAR line. Any exception gives false with the
            // exception text in message.
            StringBuilder result = new StringBuilder();

            int vInt;
            int positionInLine = 0;
            string lineCode;

            ToolFile.ToolTextFile vfkFile = null;
            ToolFile.ToolTextFile.Line vfkReadLine;


            try
            {
                // Relies on mDictDataBlocks having been filled by GetPositionLine for this file
                // beforehand.
                vfkFile = new ToolFile.ToolTextFile(filename, mEncodingSettings);
                vfkFile.Open();

                // A missing key leaves vInt at 0, nothing is read, and the method still returns
                // true.
                mDictDataBlocks.TryGetValue(blockname, out vInt);

                if (vInt > 0)
                {
                    //chodím na pozici bytu ze slovníku
                    vfkFile.Seek(vInt);

                    while ((vfkReadLine = vfkFile.ReadLine()) != null)
                    {

                        positionInLine = 0;

                        lineCode = parseDataLine(vfkReadLine.Content, 'H', ref positionInLine);

                        // A line whose code is shorter than two characters, such as an empty line,
                        // ends the walk.
                        if (lineCode.Length <= 1)
                        {
                            break;
                        }
                        if (lineCode.Substring(2) != blockname)
                        {
                            break;
                        }

                        if (vfkReadLine.Content.Substring(0, 2) == "&B")
                        {
                            // The &BPAR definition line clears mDictCadastralArea.
                            if (lineCode == "&BPAR")
                            {
                                mDictCadastralArea.Clear();
                            }

                        }
                        else if (vfkReadLine.Content.Substring(0, 2) == "&D")
                        {

                            // Only PAR records are walked field by field. The &D lines of other
                            // blocks are read and ignored.
                            switch (blockname.Substring(2))
                            {
                                case "PAR":

                                    // The 31 parses cover the same columns, with the same kinds,
                                    // as importData's PAR cases 2 to 32, because here the first
                                    // call already reads the first data column.
                                    for (int i = 1; i <= 31; ++i)
                                    {
                                        switch (i)
                                        {
                                            case 1:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 2:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 3:
                                                parseDataLine(vfkReadLine.Content, 'D', ref positionInLine);
                                                break;
                                            case 4:
                                                parseDataLine(vfkReadLine.Content, 'D', ref positionInLine);
                                                break;
                                            case 5:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 6:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 7:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 8:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 9:
                                                parseDataLine(vfkReadLine.Content, 'T', ref positionInLine);
                                                break;
                                            case 10:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 11:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 12:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 13:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 14:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 15:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 16:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 17:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 18:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 19:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 20:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 21:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 22:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 23:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 24:
                                                parseDataLine(vfkReadLine.Content, 'T', ref positionInLine);
                                                break;
                                            case 25:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 26:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 27:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 28:
                                                parseDataLine(vfkReadLine.Content, 'T', ref positionInLine);
                                                break;
                                            case 29:
                                                parseDataLine(vfkReadLine.Content, 'T', ref positionInLine);
                                                break;
                                            case 30:
                                                parseDataLine(vfkReadLine.Content, 'N', ref positionInLine);
                                                break;
                                            case 31:
                                                parseDataLine(vfkReadLine.Content, 'T', ref positionInLine);
                                                break;
                                            default:
                                                break;
                                        }
                                    }
                                    break;
                                default:
                                    break;
                            }
                        }
                        else
                        {
                            // A line that is neither &B nor &D ends the walk.
                            break;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors are returned as false with the full exception text rather than thrown.
                message = ex.ToString();
                return false;
            }
            finally
            {
                if (vfkFile != null)
                {
                    vfkFile.Close();
                }
            }
            return true;
        }

        /// <summary>
        ///  Metoda provede import zadaných souborů VFK do databáze.
        /// </summary>
        /// <param name="arrFiles">Pole souborů VFK</param>
        public COMResult StateImport(ref String[] arrFiles)
        {
            // Imports the given files in order. Each file is checked, announced, logged in
            // rkn_umisteni and loaded, and the first file also empties the RKN_ tables and the
            // duplicate registers. The loop stops at the first file whose check, delete or import
            // does not end Ok, and files loaded before it stay loaded. UpdateEvidUziv is called
            // with the user name only after every file imported Ok.
            string strMistoChyby = string.Empty;
            List<string> listVfkFiles;
            bool jePrvniSoub = true;
            String strSeznamVfk = string.Empty;
            COMResult outputResult = null;

            // A null array gives ValidationError without touching the database.
            if (arrFiles == null)
            {

                if (outputResult == null) { outputResult = new COMResult(); }
                outputResult.Message = "Parametr arrVfkFiles je NULL!";
                outputResult.State = EnResultState.ValidationError;
            }
            else
            {
                listVfkFiles = arrFiles.ToList();
                //sestaví řetězec plných jmen VFK
                foreach (string strVfkJmeno in listVfkFiles)
                {
                    // The names are joined with an asterisk: a.vfk and b.vfk give a.vfk*b.vfk,
                    // which is logged for the first file.
                    if (!string.IsNullOrEmpty(strSeznamVfk))
                    {
                        strSeznamVfk = strSeznamVfk + "*";
                    }

                    strSeznamVfk = strSeznamVfk + strVfkJmeno;

                }

                //Cyklus na veškeré VFK
                foreach (String strVfkJmeno in listVfkFiles)
                {
                    //kontrola
                    outputResult = CheckFile(strVfkJmeno);
                    // CheckFile runs a full counting pass and sets mFileName, which importData's
                    // header check relies on later. A non-Ok result stops the import and is
                    // returned as is, apart from its Description.
                    if (outputResult.State != EnResultState.Ok)
                    {
                        break;
                    }

                    //Event pro odchytávání hodnoty
                    _CuzkEventFileNameVfk(strVfkJmeno);

                    //Zápis informací do tabulky UMISTENI
                    CMUmisteni logUmisteni = new CMUmisteni();

                    // Tables are emptied only once per call, before the first file's rows, so
                    // later files add to the data of the first.
                    if (jePrvniSoub) //Smazat obsah struktur RKN_
                    {
                        outputResult = this.SmazatObsahTabulek();

                        // SmazatObsahTabulek throws on a failing delete, so this check only sees
                        // the result it returns.
                        if ((outputResult != null) && (outputResult.State != EnResultState.Ok))
                        {
                            break;
                        }

                        // The registers are reset together with the tables, so keys inserted by an
                        // earlier StateImport call do not block inserting them again.
                        this.mListCMBud = null;
                        this.mListCMZdpaze = null;
                        this.mListCMPar = null;
                        this.mListCMOkresy = null;
                        this.mListCMObce = null;
                        this.mListCMKatUze = null;
                        this.mListCMZpOchN = null;
                        this.mListCMRzo = null;
                        this.mListCMZpVyPo = null;
                        this.mListCMDruPoz = null;
                        this.mListCMZpVyBu = null;
                        this.mListCMTypBud = null;
                        this.mListCMTypRav = null;
                        this.mListCMCasObc = null;
                        this.mListCMZpUrVy = null;
                        this.mListCMTel = null;
                        this.mListCMOpSub = null;
                        this.mListCMVla = null;
                        this.mListCMUcel = null;
                    }

                    // The log row takes the table maximum plus one, read fresh for each row.
                    logUmisteni.IdUmisteni = (int)(this.dbData.GetMaxId("rkn_umisteni", "id_umisteni") + 1);
                    // DateTime.Today has no time part, so the logged text ends in 00:00:00.
                    logUmisteni.DatumCas = DatumProSQL(DateTime.Today);
                    // The user name is stored with a leading &.
                    logUmisteni.User = "&" + jmenoUziv;
                    // The first file's row lists every file of the call; later files log only
                    // their own name.
                    if (jePrvniSoub)
                    {
                        logUmisteni.Umisteni = strSeznamVfk;
                    }
                    else
                    {
                        logUmisteni.Umisteni = strVfkJmeno;
                    }

                    this.dbData.InsertUmisteni(logUmisteni);

                    // Fill-mode import of the file whose header CheckFile has just validated.
                    outputResult = this.importData(strVfkJmeno, true, jePrvniSoub);
                    if (outputResult.State == EnResultState.Ok)
                    {
                        // jePrvniSoub is cleared only after the first file imports Ok.
                        if (jePrvniSoub)
                        {
                            jePrvniSoub = false;
                        }
                    }
                    else
                    {
                        break;
                    }

                    // After a file imports Ok, a second row with an empty location is written,
                    // reusing the same object with a fresh id.
                    logUmisteni.IdUmisteni = (int)(this.dbData.GetMaxId("rkn_umisteni", "id_umisteni") + 1);
                    logUmisteni.DatumCas = DatumProSQL(DateTime.Today);
                    logUmisteni.User = "&" + jmenoUziv;
                    logUmisteni.Umisteni = String.Empty;

                    this.dbData.InsertUmisteni(logUmisteni);
                }

                // UpdateEvidUziv runs only when the last result is Ok, and its result replaces the
                // import's.
                if (outputResult.State == EnResultState.Ok)
                {
                    outputResult = dbData.UpdateEvidUziv(jmenoUziv);
                }

            }

            // The Description is overwritten on every path, including results that came from
            // CheckFile or importData.
            outputResult.Description = "CuzkVfk.StateImport";
            return outputResult;
        }


        /// <summary>
        /// Wraps the queued statements with CreateSQLBatch and runs them in one VykonejPrikaz call.
        /// The returned result gets a State only on failure; on success it carries the COMResult
        /// default, which importData compares with Ok.
        /// </summary>
        private COMResult SaveSQLBatch(List<string> aListSQL)
        {
            COMResult outputResult = new COMResult();
            string davkaSQL;
            COMResult result;

            result = this.CreateSQLBatch(aListSQL, out davkaSQL);

            // CreateSQLBatch never sets State either, so this test also depends on that default
            // state.
            if (result.State == EnResultState.Ok)
            {
                // An empty batch text is reported as ValidationError.
                if (string.IsNullOrEmpty(davkaSQL))
                {
                    outputResult.State = EnResultState.ValidationError;
                    outputResult.Message = "Nastala neočekávaná chyba při ukládání dávky SQL.";
                    outputResult.Description = "SQL dávka je prázdná.";

                }
                else
                {
                    // An exception from the database call is not caught here and propagates to
                    // importData's catch.
                    this.dbData.VykonejPrikaz(davkaSQL);
                }
            }
            else
            {
                // The Description then holds the batch text that was built.
                outputResult.State = EnResultState.UnspeciffiedError;
                outputResult.Message = "Nastala neočekávaná chyba při ukládání dávky SQL.";
                outputResult.Description = davkaSQL;
            }

            return outputResult;
        }

        /// <summary>
        /// Puts the statements one per line between BEGIN and END;, so two inserts become four
        /// lines and run as one T-SQL block. An empty list still yields BEGIN and END;.
        /// </summary>
        private COMResult CreateSQLBatch(List<string> aListSQL, out string aDavkaSQL)
        {
            COMResult outputResult = new COMResult();
            aDavkaSQL = string.Empty;
            StringBuilder davkaSQL = new StringBuilder();

            davkaSQL.AppendLine("BEGIN");

            foreach (string item in aListSQL)
            {
                davkaSQL.AppendLine(item);
            }

            davkaSQL.AppendLine("END;");

            aDavkaSQL = davkaSQL.ToString();

            return outputResult;
        }

        /// <summary>
        /// Metoda převede DateTime do formátu SQL yyy-MM-dd HH:mm:ss
        /// </summary>
        /// <param name="vstup"></param>
        /// <returns></returns>
        private static string DatumProSQL(DateTime vstup)
        {
            // In .NET custom formats the colon stands for the culture's time separator, while the
            // hyphen is literal. The result therefore has the shape yyyy-MM-dd HH:mm:ss with that
            // separator, and HH gives a 24-hour clock.
            return vstup.ToString("yyyy-MM-dd HH:mm:ss");
        }

        /// <summary>
        /// Metoda které vráció JE/NENÍ přetypovatelný na číslo
        /// </summary>
        /// <param name="retezec"></param>
        /// <param name="numRetezec"></param>
        /// <returns></returns>
        private bool isNumeric(string retezec, out long numRetezec)
        {
            // Trims before parsing, so surrounding spaces are accepted. On failure numRetezec is
            // 0, and a null string makes Trim throw.
            return long.TryParse(retezec.Trim(), out numRetezec);
        }
    }
}
