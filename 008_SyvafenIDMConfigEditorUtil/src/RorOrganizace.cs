/*
 * Loads, lists, saves and deletes organisation records for the ROR web service, and mirrors each
 * one in a key/value table. That table is sau_uziv_nast through DataConnector, or lcs.ror_konfig
 * through ServiceGate requests when jePNT is set. In either table an organisation is five items:
 * ror_org_id_, ror_orgnadr_id_, ror_org_nazev_, ror_org_ic_ and ror_org_delitel_. All five share
 * one numeric suffix, kept in KlicRadek, where 0 means not stored yet. The constructors load one
 * record by service id, IČ or suffix. The save and delete methods call the service first, then the
 * table. OrgWsdlRor must hold the service address before any service call.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.ConfigEditorUtil.Properties;
using Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Net;
using System.Text;
using System.Web.Services.Protocols;
using System.Windows.Forms;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Each instance is one organisation. Its fields mirror the service's organisation record
    /// (addresses, CFG entries, titles, publish flag, logo) plus the table suffix. Instance methods
    /// act on this object's own fields. SeznamOrganizaciWsRor and SeznamOrganizaci return new
    /// instances and do not fill this one, so a list call only needs OrgWsdlRor set on the object
    /// it runs on.
    /// </summary>
    public class RorOrganizace
    {
        /// <summary>
        /// Service id as text, without the leading minus that a stored table value may carry. The
        /// constructors strip that minus and set _jeNadrizena when they do.
        /// </summary>
        private string _orgId;
        /// <summary>
        /// Service id of the parent organisation as text. The value "0" marks a top-level
        /// organisation. The insert paths and both service writes send "0" when this is empty.
        /// </summary>
        private string _orgIdNadrizena;  
        private string _orgNazev;
        /// <summary>
        /// IČ as text. The duplicate checks compare its trimmed form with the values of ror_org_ic_
        /// items.
        /// </summary>
        private string _orgIco;
        private string _orgMainTitle;
        private string _orgMainTitleStyle;
        /// <summary>
        /// True for an organisation whose parent id is "0". The constructors also set it from a
        /// leading minus on the stored id, but the string constructor then recomputes it from the
        /// parent item.
        /// </summary>
        private bool _jeNadrizena;
        /// <summary>
        /// Publish flag, mapped from the service's PublishFlg text. UlozitZmenaZaznamWsRor sends it
        /// back as "1" or "0", while a new organisation is sent with "1" whatever this holds.
        /// </summary>
        private bool _orgPublikovat;
        /// <summary>
        /// Base64 text of the logo as exchanged with GetLogo and SetLogo. NacistLogoBase64 fills
        /// it, and UlozitLogoBase64Ws sends it or skips the call when it is empty.
        /// </summary>
        private string _orgLogoBase64;
        private byte[] _orgLogoBase64Array;
        private byte[] _orgLogo;
        /// <summary>
        /// Value of the ror_org_delitel_ item, kept as text. The string constructor resets it to an
        /// empty string before reading. The insert paths call ToString on it, so it must not be
        /// null when a new record is saved.
        /// </summary>
        private string _orgDelitel;
        /// <summary>
        /// Address assigned to the Url of every ROR proxy created here. It is also appended to
        /// error details, and several handlers call Trim on it, so it needs a value before any
        /// service method runs.
        /// </summary>
        private string _orgWsdlRor;
        /// <summary>
        /// Numeric suffix shared by this organisation's five table items, e.g. 42 for ror_org_id_42
        /// and ror_org_ic_42. Zero means no stored record: Ulozit then inserts instead of updating,
        /// and Smazat refuses to delete.
        /// </summary>
        private int _klicRadek;
        /// <summary>
        /// Addresses sent as Address with AddOrganization and SetOrganization. The parameterless
        /// constructor allocates two blank entries, and SeznamOrganizaciWsRor copies service
        /// addresses into those slots.
        /// </summary>
        private GetOrganizationsResponseOrganizationAddress[] _orgAdresy;
        private GetOrganizationsResponseOrganizationCFG _orgCfg;
        /// <summary>
        /// Configuration entries sent as CFG to AddOrganization and SetOrganization. The
        /// parameterless constructor creates six entries, and UlozitNovyZaznamWsRor refuses to save
        /// while the first entry's ZalozkaName is null.
        /// </summary>
        private GetOrganizationsResponseOrganizationCFG[] _orgConfigArr;
        /// <summary>
        /// SmazatZaznamWsRor, UlozitNovyZaznamWsRor and SeznamOrganizaciWsRor set this to true on
        /// entry. Only SeznamOrganizaciWsRor sets it to false, in its connection-test WebException
        /// handler and its outer WebException and SoapException handlers. A SoapHeaderException
        /// therefore leaves it true.
        /// </summary>
        private bool _testPripojeniWs;

        public byte[] OrgLogoBase64Array { get => _orgLogoBase64Array; set => _orgLogoBase64Array = value; }

        public string OrgLogoBase64 { get => _orgLogoBase64; set => _orgLogoBase64 = value; }
        public bool OrgPublikovat { get => _orgPublikovat; set => _orgPublikovat = value; }
        public string OrgMainTitle { get => _orgMainTitle; set => _orgMainTitle = value; }
        public string OrgMainTitleStyle { get => _orgMainTitleStyle; set => _orgMainTitleStyle = value; }
        public GetOrganizationsResponseOrganizationCFG[] OrgConfigArr { get => _orgConfigArr; set => _orgConfigArr = value; }
        public GetOrganizationsResponseOrganizationCFG OrgCfg { get => _orgCfg; set => _orgCfg = value; }
        public byte[] OrgLogo { get => _orgLogo; set => _orgLogo = value; }
        public GetOrganizationsResponseOrganizationAddress[] OrgAdresy { get => _orgAdresy; set => _orgAdresy = value; }
        public bool TestPripojeniWs { get => _testPripojeniWs; set { } }
        public string OrgWsdlRor { get => _orgWsdlRor; set => _orgWsdlRor = value; }
        public string OrgId { get => _orgId; set => _orgId = value; }
        public string OrgIdNadrizena { get => _orgIdNadrizena; set => _orgIdNadrizena = value; }
        public string OrgIco { get => _orgIco; set => _orgIco = value; }
        public string OrgNazev { get => _orgNazev; set => _orgNazev = value; }
        public int KlicRadek { get => _klicRadek; set => _klicRadek = value; }
        public bool JeNadrizena { get => _jeNadrizena; set => _jeNadrizena = value; }
        public string OrgDelitel { get => _orgDelitel; set => _orgDelitel = value; }


        /// <summary>
        /// Vrací seznam organizací, které jsou k dispozici v konfiguračním souboru webové služby.
        /// </summary>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        /// <returns></returns>
        public List<RorOrganizace> SeznamOrganizaciWsRor(bool jePNT = false, MainWindow hlavniOkno = null)
        {
            // Runs in three stages. A TestConnection call checks that the address answers. One
            // GetOrganizations call is made with no IdsArr set. A loop then turns each returned
            // organisation into a new RorOrganizace and joins it with its table record. Every
            // failure shows a dialog and returns null, and so does a reply with no organisations.
            // Callers must treat null as both "error" and "nothing found"; only success returns a
            // list.
            _testPripojeniWs = true;
            // Hint text appended to most dialogs below. The service address is added so the user
            // sees which endpoint failed.
            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            zpravaWsAdr = zpravaWsAdr + "Adresa webové služby: " + _orgWsdlRor;
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.TestConnection testConn = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.TestConnection();
            testConn.USER_NAME = "neco";
            testConn.USER_PWD = "neco_pwd";
            try
            {
                // A separate proxy exists only for this probe. Its reply is discarded, and only
                // the exception type decides the outcome. A SoapHeaderException and a WebException
                // both end the method with null, but only the WebException clears
                // _testPripojeniWs.
                new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR() { Url = _orgWsdlRor }.TestConnection(testConn);
            }
            catch (SoapHeaderException txex)
            {
                string info = "Test přístupu k webové službě ROR nebyl úspěšný (SoapHeaderException)." + Environment.NewLine;
                // The cursor is reset to the default before each dialog, so any busy cursor is
                // cleared while the message box is shown. The same step precedes every dialog in
                // this class.
                Cursor.Current = Cursors.Default;
                // ShowInformation receives the short text with the hint, the details with the
                // exception message and address, an icon style and a caption. Every handler below
                // passes the same shape.
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, txex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return null;
            }
            catch (WebException ex)
            {
                _testPripojeniWs = false;
                string info = "Test přístupu k webové službě konfigurace ROR nebyl úspěšný." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Testu přístupu k webové službě konfigurace ROR");
                return null;
            }
            List<RorOrganizace> seznOrg = new List<RorOrganizace>();
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR rorWs = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR();
            rorWs.Url = _orgWsdlRor;
            GetOrganizations getOrganizations = new GetOrganizations();
            getOrganizations.USER_NAME = "neco";
            getOrganizations.USER_PWD = "neco_pwd";
            // Pro všechny organizace
            GetOrganizationsResponse rorResultWs = null;
            try
            {
                try
                {
                    // Any exception from the call itself, SOAP faults and transport errors
                    // included, is caught by the handler right below. The outer WebException and
                    // SoapException handlers therefore see only what is thrown after this call.
                    rorResultWs = rorWs.GetOrganizations(getOrganizations);
                }
                catch (Exception ex)
                {
                    string info = "Parsování organizací poskytnutých webovou službou (vyjímka 0)." + Environment.NewLine;
                    Cursor.Current = Cursors.Default;
                    // The inner exception's message, when there is one, is added to the details on
                    // its own line. Otherwise an empty string is added.
                    string mezivyj = ex.InnerException != null ? ex.InnerException.Message : "";
                    msgBoxWithDetails.ShowInformation(info, ex.Message + Environment.NewLine + mezivyj + Environment.NewLine + "Adresa:" + _orgWsdlRor.Trim(), msgBoxWithDetails.enIconStyle.Chyba, "Seznam organizací z webové služby konfigurace ROR");
                    return null;
                }

                // A null reply, a null array and an empty array are treated alike. They return
                // null without any dialog, unlike the error paths above.
                if (rorResultWs == null || rorResultWs.OrganizationsArr == null || rorResultWs.OrganizationsArr.Length == 0)
                {
                    return null;
                }
                try
                {
                    // Reading the first element's Id works as a probe: a null first element throws
                    // a NullReferenceException here. That exception reaches the generic handler
                    // below before any object is built.
                    _ = rorResultWs.OrganizationsArr[0].Id;
                    if (rorResultWs == null)
                    {
                        return null;
                    }
                    for (int i = 0; i <= rorResultWs.OrganizationsArr.Length - 1; i++)
                    {
                        // Each organisation starts from the parameterless constructor, which
                        // preallocates two address objects and six CFG entries; the copies below
                        // overwrite those slots. A reply with more than two addresses or more than
                        // six CFG entries throws IndexOutOfRangeException. The generic handler
                        // below reports it, and the whole list is dropped.
                        RorOrganizace orgKlic = new RorOrganizace();
                        orgKlic._orgId = rorResultWs.OrganizationsArr[i].Id;
                        orgKlic._orgIco = rorResultWs.OrganizationsArr[i].Ic;
                        orgKlic._orgNazev = rorResultWs.OrganizationsArr[i].Name;
                        orgKlic._orgIdNadrizena = rorResultWs.OrganizationsArr[i].IdOrganization;
                        orgKlic._orgMainTitle = rorResultWs.OrganizationsArr[i].MainTitle;
                        orgKlic._orgMainTitleStyle = rorResultWs.OrganizationsArr[i].MainTitleStyle;
                        // PublishFlg is compared in lower case: "1" and "true" publish, "0" and
                        // "false" do not. Any other value leaves the default false. A null
                        // PublishFlg throws on ToLower and ends the whole listing through the
                        // generic handler.
                        switch (rorResultWs.OrganizationsArr[i].PublishFlg.ToLower())
                        {
                            case "0":
                                orgKlic._orgPublikovat = false;
                                break;
                            case "false":
                                orgKlic._orgPublikovat = false;
                                break;
                            case "1":
                                orgKlic._orgPublikovat = true;
                                break;
                            case "true":
                                orgKlic._orgPublikovat = true;
                                break;
                        }
                        if (rorResultWs.OrganizationsArr[i].Address != null)
                        {
                            orgKlic._orgAdresy[0] = rorResultWs.OrganizationsArr[i].Address[0];
                            for (int ia = 0; ia < rorResultWs.OrganizationsArr[i].Address.Length; ia++)
                            {
                                orgKlic._orgAdresy[ia] = rorResultWs.OrganizationsArr[i].Address[ia];
                            }
                        }

                        if (rorResultWs.OrganizationsArr[i].CFG != null)
                        {
                            for (int ia = 0; ia < rorResultWs.OrganizationsArr[i].CFG.Length; ia++)
                            {
                                orgKlic._orgConfigArr[ia] = rorResultWs.OrganizationsArr[i].CFG[ia];
                            }
                        }
                        // Only a parent id of exactly "0" marks a top-level organisation; an empty
                        // or null parent id does not. For example, IdOrganization "0" gives
                        // JeNadrizena true and "17" gives false.
                        orgKlic.JeNadrizena = orgKlic._orgIdNadrizena == "0" ? true : false;
                        // A second object is loaded from the table by the service id only to
                        // borrow its suffix and divider. That constructor shows a "not found"
                        // dialog for an organisation missing from the table, and KlicRadek then
                        // stays 0 for this entry. In the jePNT case a failed query there ends the
                        // process.
                        RorOrganizace klicOrg = new RorOrganizace(orgKlic._orgId, jePNT, hlavniOkno);
                        // orgKlic comes straight from the parameterless constructor, which does
                        // not set the divider. This test therefore always passes, and the divider
                        // is always taken from the table record.
                        if (string.IsNullOrEmpty(orgKlic._orgDelitel))
                        {
                            orgKlic._orgDelitel = klicOrg.OrgDelitel;
                        }
                        orgKlic.KlicRadek = klicOrg.KlicRadek;
                        // The entry is added even when the table lookup found nothing. The list
                        // therefore holds every organisation the service returned, some possibly
                        // with KlicRadek 0.
                        seznOrg.Add(orgKlic);
                    }
                }
                catch (WebException ex)
                { 
                    string info = "Parsování organizací poskytnutých webovou službou (vyjímka 1)." + Environment.NewLine;
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor.Trim(), msgBoxWithDetails.enIconStyle.Chyba, "Seznam organizací z webové služby konfigurace ROR");
                    return null;
                }
                catch (Exception ex)
                {
                    // Any other exception in the mapping loop ends up here and yields null, e.g. a
                    // null field, a null first element or an overflowing preallocated array. The
                    // dialog points the user at the structure of the service's data file.
                    string info = "Parsování organizací poskytnutých webovou službou (vyjímka 2)." + Environment.NewLine + "Prověřte strukturu souboru ROR.XML na serveru webové služby.";
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor.Trim(), msgBoxWithDetails.enIconStyle.Chyba, "Seznam organizací z webové služby konfigurace ROR");
                    return null;
                }
            }
            catch (WebException ex)
            {
                _testPripojeniWs = false;
                string info = "Chyba při získání seznamu organizací pro ROR od webové služby." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return null;
            }
            catch (SoapException ex)
            {
                _testPripojeniWs = false;
                string info = "Chyba při získání seznamu organizací pro ROR od webové služby." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return null;
            }
            // Success sets the flag to true again and returns the list.
            _testPripojeniWs = true;
            return seznOrg;
        }

        /// <summary>
        /// Vrací seznam organizací, které jsou k dispozici v tabulce sau_uziv_nast.
        /// </summary>
        /// <returns></returns>
        public List<RorOrganizace> SeznamOrganizaci()
        {
            // Builds the list from sau_uziv_nast alone. Every ror_org_id_ item is read in name
            // order, and the suffix after its last underscore is parsed. Each positive suffix is
            // loaded through the key constructor. No rows gives null rather than an empty list.
            // Any failure is wrapped in a DataException instead of being shown.
            List<RorOrganizace> seznOrg = new List<RorOrganizace>();
            int klicOrg = 0;
            try
            {
                DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                OleDbCommand dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@idAgenda", OleDbType.VarChar).Value = "ror_org";
                // The ordering is by item name as text, so suffix 10 sorts before suffix 2. The
                // list follows that order, not numeric order.
                dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky LIKE 'ror_org_id%' ORDER BY nazev_polozky";
                DataTable dataTbl = dataConn.GetData(dataCmd);
                if (dataTbl.Rows.Count == 0)
                {
                    return null;
                }
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    // Example: "ror_org_id_42" has its last underscore at index 10, so Substring
                    // gives "42" and klicOrg becomes 42. A suffix that does not parse, or parses
                    // to 0 or less, is skipped without a message.
                    int i = Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).LastIndexOf("_");
                    if (i > 0)
                    {
                        if (int.TryParse(Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).Substring(i + 1), out klicOrg))
                        {
                            if (klicOrg > 0)
                            {
                                // With arguments (int, bool), both int constructors apply. C#
                                // prefers the one that needs no default for a missing parameter,
                                // so this binds to RorOrganizace(int klicOrg, bool param), which
                                // loads by suffix. It does not bind to the IČ constructor.
                                RorOrganizace org = new RorOrganizace(klicOrg, false);
                                seznOrg.Add(org);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání seznamu organizací pro ROR", ex);
            }

            return seznOrg;
        }

        /// <summary>
        /// Smazat organizaci v Pantheonu
        /// </summary>
        /// <param name="hlavniOkno"></param>
        public void SmazatOrganizacePantheon(MainWindow hlavniOkno)
        {
            // Removes this organisation's five items from lcs.ror_konfig in one DeleteRequest.
            // Each record carries only the item name, declared as the identifying key through
            // KeyDataItems, plus the class, folder and cislo_poradace values used by every
            // ServiceGate record in this class. It relies on _klicRadek, so it must run on an
            // object loaded from that table. Smazat calls it only after checking that the suffix
            // is non-zero.
            string polozkaNazev = string.Empty;

            //Smazání organizace v konfiguraci Pantheonu
            if (!hlavniOkno.ucRorKonfig.HegPripojeni()) return;
            // Requests run inside a LogOnScope built from the connection's SGC and LogonInfo.
            // HegPripojeni must succeed first; otherwise the method returns without deleting
            // anything.
            using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
            {
                // With _klicRadek 42 the five names are ror_org_id_42, ror_org_nazev_42,
                // ror_org_ic_42, ror_orgnadr_id_42 and ror_org_delitel_42. The five records differ
                // only in this name.
                polozkaNazev = "ror_org_id_" + _klicRadek.ToString();
                Noris.WS.ServiceGate.DataRecord dataRec1 = new Noris.WS.ServiceGate.DataRecord();
                dataRec1.ClassId = 3800225;
                dataRec1.FolderId = 3800262;
                dataRec1.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec1.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec1.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");

                polozkaNazev = "ror_org_nazev_" + _klicRadek.ToString();
                Noris.WS.ServiceGate.DataRecord dataRec2 = new Noris.WS.ServiceGate.DataRecord();
                dataRec2.ClassId = 3800225;
                dataRec2.FolderId = 3800262;
                dataRec2.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec2.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec2.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");

                polozkaNazev = "ror_org_ic_" + _klicRadek.ToString();
                Noris.WS.ServiceGate.DataRecord dataRec3 = new Noris.WS.ServiceGate.DataRecord();
                dataRec3.ClassId = 3800225;
                dataRec3.FolderId = 3800262;
                dataRec3.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec3.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec3.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");

                polozkaNazev = "ror_orgnadr_id_" + _klicRadek.ToString();
                Noris.WS.ServiceGate.DataRecord dataRec4 = new Noris.WS.ServiceGate.DataRecord();
                dataRec4.ClassId = 3800225;
                dataRec4.FolderId = 3800262;
                dataRec4.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec4.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec4.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");

                polozkaNazev = "ror_org_delitel_" + _klicRadek.ToString();
                Noris.WS.ServiceGate.DataRecord dataRec5 = new Noris.WS.ServiceGate.DataRecord();
                dataRec5.ClassId = 3800225;
                dataRec5.FolderId = 3800262;
                dataRec5.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec5.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec5.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");
                Noris.WS.ServiceGate.DeleteRequest deleteRequest = new Noris.WS.ServiceGate.DeleteRequest();
                deleteRequest.Records.Add(dataRec1);
                deleteRequest.Records.Add(dataRec2);
                deleteRequest.Records.Add(dataRec3);
                deleteRequest.Records.Add(dataRec4);
                deleteRequest.Records.Add(dataRec5);
                try
                {
                    // All five deletions go in one request. The returned records are not
                    // inspected, so only an exception counts as failure. An exception shows the
                    // error and ends the process with exit code 1.
                    var deleteResult = deleteRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Records;
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při mazání záznamu ROR v konfigurační tabulce (PNT).");
                    System.Environment.Exit(1);
                }
            }
        }

        /// <summary>
        /// Smaže údaje organizace.
        /// </summary>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        public void Smazat(bool jePNT = false, MainWindow hlavniOkno = null)
        {
            // Deletes from the table chosen by jePNT. Without a stored suffix it only warns. With
            // jePNT it hands over to SmazatOrganizacePantheon. Otherwise it deletes the five
            // sau_uziv_nast items inside one DataConnector transaction. It touches neither the web
            // service nor this object's fields; SmazatZaznamWsRor removes the service record
            // separately.
            string polozkaNazev = string.Empty;
            if (_klicRadek == 0)
            {
                // The warning names the store according to jePNT; nothing is deleted in this case.
                string info = jePNT ? "PNT" : "Fenix";
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Klíč organizace v db " + info + " nemá hodnotu.", "Klíč organizace.", msgBoxWithDetails.enIconStyle.Upozorneni, "Smazání organizace");
                return;
            }
            if (jePNT)
            {
                SmazatOrganizacePantheon(hlavniOkno);
                return;
            }
            try
            {
                DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                OleDbCommand dataCmd = dataConn.GetNewCommand();
                // One transaction covers the five DELETEs. A failing statement shows its error,
                // rolls back the deletions already run and returns. Each statement gets a fresh
                // command from GetNewCommand, and the previous one is disposed first.
                dataConn.BeginTrans();
                //uživatelská nastavení
                polozkaNazev = "ror_org_id_" + _klicRadek.ToString();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                // OLE DB binds parameters by position, so the @polozkaNazev name is only a label
                // and the single ? receives its value. The four statements below follow the same
                // pattern.
                dataCmd.CommandText = "DELETE FROM sau_uziv_nast WHERE nazev_polozky =?";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při smazání organizace v tabulce sau_uziv_nast (id organizace).");
                    dataConn.RollbackTrans();
                    return;
                }
                dataCmd.Dispose();

                polozkaNazev = "ror_org_nazev_" + _klicRadek.ToString();
                dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "DELETE FROM sau_uziv_nast WHERE nazev_polozky =?";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při smazání organizace v tabulce sau_uziv_nast (název).");
                    dataConn.RollbackTrans();
                    return;
                }
                dataCmd.Dispose();

                polozkaNazev = "ror_org_ic_" + _klicRadek.ToString();
                dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "DELETE FROM sau_uziv_nast WHERE nazev_polozky =?";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při smazání organizace v tabulce sau_uziv_nast (IČ).");
                    dataConn.RollbackTrans();
                    return;
                }
                dataCmd.Dispose();
                polozkaNazev = "ror_orgnadr_id_" + _klicRadek.ToString();
                dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "DELETE FROM sau_uziv_nast WHERE nazev_polozky =?";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při smazání organizace v tabulce sau_uziv_nast (ID nadř. organizace).");
                    dataConn.RollbackTrans();
                    return;
                }
                dataCmd.Dispose();
                polozkaNazev = "ror_org_delitel_" + _klicRadek.ToString();
                dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "DELETE FROM sau_uziv_nast WHERE nazev_polozky =?";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při smazání organizace v tabulce sau_uziv_nast (hodnota dělitele).");
                    dataConn.RollbackTrans();
                    return;
                }
                // The commit happens only after all five DELETEs ran. The user is then told the
                // organisation was deleted.
                dataConn.CommitTrans();
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Organizace byla smazána.", "Organizace byla smazána.", msgBoxWithDetails.enIconStyle.Upozorneni, "Smazání organizace");
            }
            catch (Exception ex)
            {
                // Exceptions outside the per-statement handlers, e.g. from GetInstance or
                // BeginTrans, are wrapped in a DataException and rethrown to the caller.
                throw new DataException("Chyba při mazání údajů organizace v tabulce sau_uziv_nast", ex);
            }
        }

        /// <summary>
        /// Načte z webové služby ROR base64 hodnotu obrázku loga organizace
        /// </summary>
        /// <returns></returns>
        public bool NacistLogoBase64(string idOrg)
        {
            // Fetches the logo of the organisation with service id idOrg and stores it in
            // _orgLogoBase64. It returns false with a dialog on a SOAP header fault, a transport
            // error, ERROR_CODE "1" or an empty image. It returns true only after the text has
            // been stored. Other exception types are not caught here and reach the caller.
            bool vysledek = true;

            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR rorWs = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR();
            rorWs.Url = _orgWsdlRor;
            GetLogo getLogo = new GetLogo();
            getLogo.USER_NAME = "neco";
            getLogo.USER_PWD = "neco_pwd";
            getLogo.Id = idOrg;
            GetLogoResponse rorResultWs = new GetLogoResponse();
            try
            {
                rorResultWs = rorWs.GetLogo(getLogo);
            }
            catch (SoapHeaderException txex)
            {
                string info = "Chyba při získání obrázku loga webovou službou (SoapHeaderException)." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, txex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return false;
            }
            catch (WebException ex)
            {
                string info = "Chyba při získání obrázku loga webovou službou (WebException)." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                vysledek = false;
                return vysledek;
            }
            // Only ERROR_CODE "1" is treated as "no logo". Any other code falls through to the
            // image check below.
            if (rorResultWs.Result.ERROR_CODE == "1")
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Organizace nemá logo.", "Organizace buď nemá dosud pořízené logo nebo nastala chyba při načítání obrázku loga pro organizaci s id= " + idOrg, msgBoxWithDetails.enIconStyle.Upozorneni, "Načtení obrázku loga organizace");
                return false;
            }

            if (rorResultWs.LogoImg == null || rorResultWs.LogoImg.Length == 0)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Obrazová data pro obrázek nejsou naplněna, obrázek loga nelze zobrazit.", "Obrazová data pro obrázek loga nejsou naplněna pro organizaci s id= " + idOrg, msgBoxWithDetails.enIconStyle.Upozorneni, "Načtení obrázku loga organizace");
                return false;
            }
            string base64OrgLogoHodnota = string.Empty;
            // Each element of LogoImg becomes one character, so the bytes are read back as the
            // text of the base64 string that UlozitLogoBase64Ws sent as UTF-8. For example, the
            // values 65 and 66 become "AB".
            foreach (int itmInt in rorResultWs.LogoImg)
            {
                base64OrgLogoHodnota = base64OrgLogoHodnota + Convert.ToChar(itmInt).ToString();
            }
            _orgLogoBase64 = base64OrgLogoHodnota;
            return vysledek;
        }



        /// <summary>
        /// Uloží z webové služby ROR base64 hodnotu obrázku loga organizace
        /// </summary>
        /// <returns></returns>
        public bool UlozitLogoBase64Ws(string idOrg)
        {
            // Sends _orgLogoBase64 to SetLogo for service id idOrg. An empty or null logo returns
            // true without any call, so callers see "nothing to upload" as success. A code other
            // than "0", a SOAP header fault or a transport error returns false after a dialog.
            bool vysledek = true;

            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            if (string.IsNullOrEmpty(_orgLogoBase64) || _orgLogoBase64.Length == 0)
            {
                return true;
            }
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR rorWs = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR();
            rorWs.Url = _orgWsdlRor;
            SetLogo setLogo = new SetLogo();
            setLogo.USER_NAME = "neco";
            setLogo.USER_PWD = "neco_pwd";
            setLogo.Id = idOrg;
            // The base64 text is sent as its UTF-8 bytes. Base64 uses only ASCII characters, so
            // each character becomes one byte, and NacistLogoBase64 reverses this character by
            // character.
            setLogo.LogoImg = Encoding.UTF8.GetBytes(_orgLogoBase64);
            SetLogoResponse rorResultWs = new SetLogoResponse();
            try
            {
                rorResultWs = rorWs.SetLogo(setLogo);
                // Only ERROR_CODE "0" counts as success. Any other code is shown together with
                // ERROR_MSG, and false is returned.
                if (rorResultWs.Result.ERROR_CODE != "0")
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Zápis obrázku loga webovou službou vrací kód operace: " + rorResultWs.Result.ERROR_CODE, "Návratový stav: " + rorResultWs.Result.ERROR_MSG, msgBoxWithDetails.enIconStyle.Upozorneni, "Upozornění");
                    return false;
                }
            }
            catch (SoapHeaderException txex)
            {
                string info = "Chyba při ukládání obrázku loga webovou službou (SoapHeaderException)." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, txex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return false;
            }
            catch (WebException ex)
            {
                string info = "Chyba při ukládání obrázku loga webovou službou (WebException)." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                vysledek = false;
                return vysledek;
            }
            return vysledek;
        }


        /// <summary>
        /// Smaže záznam určené organizace
        /// </summary>
        /// <param name="idOrg"></param>
        /// <returns></returns>
        public bool SmazatZaznamWsRor(string idOrg)
        {
            // Deletes the organisation with service id idOrg through DelOrganization. ERROR_CODE
            // "0" is the only success value; any other code shows the code and ERROR_MSG and
            // returns false. A WebException also returns false. Other exceptions, SOAP faults
            // included, reach the caller. Table items are left alone; Smazat deletes those.
            bool vysledek = true;

            _testPripojeniWs = true;
            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            zpravaWsAdr = zpravaWsAdr + "Adresa webové služby: " + _orgWsdlRor;
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR rorWs = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR();
            rorWs.Url = _orgWsdlRor;
            DelOrganization delOrganization = new DelOrganization();
            delOrganization.USER_NAME = "neco";
            delOrganization.USER_PWD = "neco_pwd";
            delOrganization.Id = idOrg;
            try
            {
                DelOrganizationResponse rorResultWs = rorWs.DelOrganization(delOrganization);
                if (rorResultWs.Result.ERROR_CODE != "0")
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Smazání organizace webovou službou vrací kód operace: " + rorResultWs.Result.ERROR_CODE, "Návratový stav: " + rorResultWs.Result.ERROR_MSG, msgBoxWithDetails.enIconStyle.Upozorneni, "Upozornění");
                    return false;
                }
            }
            catch (WebException ex)
            {
                string info = "Chyba při mazání organizace ROR webovou službou." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                vysledek = false;
                return vysledek;
            }
            return vysledek;
        }

        /// <summary>
        /// Uloží nový záznam o  organizaci na server webové služby
        /// </summary>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        /// <returns></returns>
        public bool UlozitNovyZaznamWsRor(bool jePNT, MainWindow hlavniOkno = null)
        {
            // Creates a new organisation in the service and then in the table chosen by jePNT. The
            // order is: IČ duplicate check in that table, CFG check, AddOrganization, logo upload,
            // then UlozitNovy. The service assigns the id that UlozitNovy stores, so the table
            // write must follow AddOrganization. True is returned once the service has accepted
            // the record, even when the logo upload returns false or the table write stops with a
            // dialog.
            if (!jePNT)
            {
                // The duplicate check runs before any service call. ExistujeIcoOrganizace also
                // answers true when it cannot count, so an unreadable count blocks the save too.
                if (ExistujeIcoOrganizace(this._orgIco))
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Organizace s tímto IČ už existuje. Organizaci nelze uložit.", "Organizaci nelze uložit.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
                    return false;
                }
            }
            else
            {
                // For jePNT the duplicate check queries lcs.ror_konfig, and a failure of that
                // query ends the process.
                if (ExistujeIcoOrganizacePantheon(this.OrgIco, hlavniOkno))
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Organizace s tímto IČ už existuje. Organizaci nelze uložit (PNT).", "Organizaci nelze uložit.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
                    return false;
                }
            }

            _testPripojeniWs = true;
            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            zpravaWsAdr = zpravaWsAdr + "Adresa webové služby: " + _orgWsdlRor;
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR rorWs = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR();
            rorWs.Url = _orgWsdlRor;

            // A null ZalozkaName on the first CFG entry is taken to mean the other parameters were
            // never configured. In that case nothing is sent and false is returned.
            if (this._orgConfigArr[0].ZalozkaName == null)
            {
                string infoPom = "Nebyla provedena konfigurace ostatních parametrů organizace (tlačítko Konfigurace)." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(infoPom, "Proveďte nastavení dalších parametrů organizace (tlačítko Konfigurace).", msgBoxWithDetails.enIconStyle.Chyba, "Uložení nové organizace pro ROR");
                return false;
            }
            
            AddOrganization addOrganization = new AddOrganization();
            addOrganization.USER_NAME = "neco";
            addOrganization.USER_PWD = "neco_pwd";
            AddOrganizationOrganization aoOrg = new AddOrganizationOrganization();
            // An empty parent id is sent as "0", the top-level marker read back into JeNadrizena.
            aoOrg.IdOrganization = string.IsNullOrEmpty(this._orgIdNadrizena) ? "0" : _orgIdNadrizena;
            aoOrg.Ic = this._orgIco;
            aoOrg.Name = this._orgNazev;
            // Logo is sent as a new six-byte array of zeros. The image itself is uploaded
            // afterwards through UlozitLogoBase64Ws, using the id returned by this call.
            aoOrg.Logo = new byte[6];
            aoOrg.Address = this._orgAdresy;
            aoOrg.CFG = this._orgConfigArr;
            // Empty titles fall back to the RorMainTitle and RorMainTitleStyle resources, and
            // given values are trimmed. UlozitZmenaZaznamWsRor sends the two titles exactly as
            // they are held.
            aoOrg.MainTitle = string.IsNullOrEmpty(this._orgMainTitle) ? Resources.RorMainTitle : this._orgMainTitle.Trim();
            aoOrg.MainTitleStyle = string.IsNullOrEmpty(this._orgMainTitleStyle) ? Resources.RorMainTitleStyle : this._orgMainTitleStyle.Trim();
            aoOrg.PublishFlg = "1"; //false do akceptace administrátorem ROR (správce organizace), true zveřejněno.
            addOrganization.Organization = aoOrg;
            try
            {
                // Only a WebException is handled around this call; a SOAP fault from
                // AddOrganization reaches the caller.
                AddOrganizationResponse rorResultWs = rorWs.AddOrganization(addOrganization);
                if (rorResultWs.Result.ERROR_CODE != "0")
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Zápis nové organizace webovou službou vrací kód operace: " + rorResultWs.Result.ERROR_CODE, "Návratový stav: " + rorResultWs.Result.ERROR_MSG, msgBoxWithDetails.enIconStyle.Upozorneni, "Upozornění");
                    return false;
                }
                // The id assigned by the service replaces OrgId here. The logo upload and
                // UlozitNovy below both use it.
                this.OrgId = rorResultWs.OrganizationId;
            }
            catch (WebException ex)
            {
                string info = "Chyba při ukládání nové organizace ROR webovou službou." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, ex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return false;
            }
            // Po uložení organizace vložíme i logo
            UlozitLogoBase64Ws(this.OrgId);
            UlozitNovy(jePNT, hlavniOkno);
           
            return true;
        }



        /// <summary>
        /// Změna záznamu o organizaci na server webové služby
        /// </summary>
        /// <param name="iDOrg"></param>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        /// <returns></returns>
        public bool UlozitZmenaZaznamWsRor(string iDOrg, bool jePNT = false, MainWindow hlavniOkno = null)
        {
            // Updates an existing service record and then the table record. It first reads the
            // current record with GetOrganizations limited to iDOrg; that read is outside any try
            // block and needs at least one organisation in the reply. After SetOrganization
            // succeeds, the logo is uploaded and Ulozit writes the table. True is returned even if
            // those later steps report a problem.
            bool vysledek = true;

            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            zpravaWsAdr = zpravaWsAdr + "Adresa webové služby: " + _orgWsdlRor;
            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR rorWs = new Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR();
            rorWs.Url = _orgWsdlRor;
            GetOrganizations getOrganization = new GetOrganizations();
            getOrganization.USER_NAME = "neco";
            getOrganization.USER_PWD = "neco_pwd";
            getOrganization.IdsArr = new string[1];
            getOrganization.IdsArr[0] = iDOrg;
            GetOrganizationsResponse rorResultWs = rorWs.GetOrganizations(getOrganization);
            SetOrganization setOrganization = new SetOrganization();
            setOrganization.USER_NAME = "neco";
            setOrganization.USER_PWD = "neco_pwd";
            SetOrganizationOrganization aoOrg = new SetOrganizationOrganization();
            aoOrg.Address = this._orgAdresy;
            aoOrg.CFG = this._orgConfigArr;
            aoOrg.Id = iDOrg;
            aoOrg.IdOrganization = _orgIdNadrizena;
            aoOrg.IdOrganization = string.IsNullOrEmpty(this._orgIdNadrizena) ? "0" : _orgIdNadrizena;
            aoOrg.Name = this._orgNazev;
            aoOrg.Ic = this._orgIco;
            // Logo, CreateDate and EndDate are copied from the record just read, not from this
            // object, which does not hold them. All other fields come from this object.
            aoOrg.Logo = rorResultWs.OrganizationsArr[0].Logo;
            aoOrg.MainTitle = this._orgMainTitle;
            aoOrg.MainTitleStyle = this._orgMainTitleStyle;
            // The publish flag goes out as "1" or "0". SeznamOrganizaciWsRor maps both forms back
            // when reading.
            aoOrg.PublishFlg = _orgPublikovat ? "1" : "0";
            aoOrg.CreateDate = rorResultWs.OrganizationsArr[0].CreateDate;
            aoOrg.EndDate = rorResultWs.OrganizationsArr[0].EndDate;
            setOrganization.Organization = aoOrg;
            try
            {
                SetOrganizationResponse rorWsResult = rorWs.SetOrganization(setOrganization);
                if (rorWsResult.Result.ERROR_CODE != "0")
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Změna organizace webovou službou vrací kód operace: " + rorWsResult.Result.ERROR_CODE, "Návratový stav: " + rorWsResult.Result.ERROR_MSG, msgBoxWithDetails.enIconStyle.Upozorneni, "Upozornění");
                    return false;
                }
            }
            catch (SoapHeaderException txex)
            {
                string info = "Chyba při ukládání změny organizace ROR webovou službou." + Environment.NewLine;
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, txex.Message + Environment.NewLine + "Adresa:" + _orgWsdlRor, msgBoxWithDetails.enIconStyle.Chyba, "Přístup k webové službě konfigurace ROR");
                return false;
            }

            // Po uložení organizace vložíme i logo
            UlozitLogoBase64Ws(aoOrg.Id);
  
            // Ulozit falls back to UlozitNovy when _klicRadek is 0. An organisation missing from
            // the table is therefore inserted there rather than updated.
            Ulozit(jePNT, hlavniOkno);
            return vysledek;
        }

        /// <summary>
        /// Uloží polozka organizace v db Fenix
        /// </summary>
        /// <param name="dataConn"></param>
        /// <param name="polozkaNazev"></param>
        /// <param name="polozkaHodnota"></param>
        /// <returns></returns>
        private bool UlozitNovyPolozka(DataConnector dataConn, string polozkaNazev, string polozkaHodnota)
        {
            // Inserts one item row into sau_uziv_nast on the caller's connector and leaves commit
            // or rollback to the caller. Each row gets its own id_nastaveni from ZiskatMaximalniId
            // (MAX plus one), with id_login and id_apl set to 0. A failed id lookup (0) returns
            // false. A failed INSERT returns false after showing the error.
            bool vysledek = true;

            try
            {
                OleDbCommand dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                int idNastaveni = ZiskatMaximalniId();
                if (idNastaveni == 0)
                {
                    return false;
                }
                dataCmd.Parameters.Add("@idNastaveni", OleDbType.Integer).Value = idNastaveni;
                dataCmd.Parameters.Add("@idLogin", OleDbType.Integer).Value = 0;
                dataCmd.Parameters.Add("@idApl", OleDbType.Integer).Value = 0;
                dataCmd.Parameters.Add("@nazev_polozky", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = polozkaHodnota;
                // Values bind by position in the order the parameters were added: id_nastaveni,
                // id_login, id_apl, nazev_polozky, hodnota_polozky.
                dataCmd.CommandText = "INSERT INTO sau_uziv_nast (id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky) Values (?, ?, ?, ?, ?)";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při vložení údajů organizace do tabulky sau_uziv_nast ");
                    return false;
                }
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při ukládání dat do tabulky sau_uziv_nast");
                return false;
            }
            return vysledek;
        }

        /// <summary>
        /// Uloží data organizace v Pantheonu
        /// </summary>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        public void UlozitNovyOrganizacePantheon(bool jePNT, MainWindow hlavniOkno = null)
        {
            // Inserts a new organisation's five items into lcs.ror_konfig. With jePNT true, as
            // UlozitNovy passes it, the suffix is the next id_nastaveni of that table. All five
            // records carry that same id_nastaveni, so row id and name suffix agree: with MAX 41
            // the items run from ror_org_id_42 to ror_org_delitel_42, each with id_nastaveni 42. A
            // zero id or an existing IČ stops with a dialog. A failed request ends the process.
            int idNastaveni = ZiskatMaximalniId(jePNT, hlavniOkno);

            if (idNastaveni == 0)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Nelze získat idenifikátor řádku. Organizaci nelze uložit.", "Organizaci nelze uložit.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
                return;
            }
            // The IČ check is done here too, after the id has been taken, so direct calls to
            // UlozitNovy with jePNT are also guarded.
            if (ExistujeIcoOrganizacePantheon(OrgIco, hlavniOkno))
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Organizace s tímto IČ už existuje. Organizaci nelze uložit.", "Organizaci nelze uložit.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
                return;
            }

            //Uložení do Pantheonu
            hlavniOkno.ucRorKonfig.HegPripojeni();
            using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
            {
                Noris.WS.ServiceGate.DataRecord dataRec1 = new Noris.WS.ServiceGate.DataRecord();
                dataRec1.ClassId = 3800225;
                dataRec1.FolderId = 3800262;
                dataRec1.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec1.Master.SetAttribute("nazev_polozky", "ror_org_id_" + idNastaveni.ToString());
                dataRec1.Master.SetAttribute("hodnota_polozky", OrgId);
                dataRec1.Master.SetAttribute("id_nastaveni", idNastaveni);

                Noris.WS.ServiceGate.DataRecord dataRec2 = new Noris.WS.ServiceGate.DataRecord();
                dataRec2.ClassId = 3800225;
                dataRec2.FolderId = 3800262;
                dataRec2.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec2.Master.SetAttribute("nazev_polozky", "ror_orgnadr_id_" + idNastaveni.ToString());
                // An empty parent id is stored as "0", the top-level marker.
                dataRec2.Master.SetAttribute("hodnota_polozky", string.IsNullOrEmpty(OrgIdNadrizena) ? "0" : OrgIdNadrizena);
                dataRec2.Master.SetAttribute("id_nastaveni", idNastaveni);

                Noris.WS.ServiceGate.DataRecord dataRec3 = new Noris.WS.ServiceGate.DataRecord();
                dataRec3.ClassId = 3800225;
                dataRec3.FolderId = 3800262;
                dataRec3.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec3.Master.SetAttribute("nazev_polozky", "ror_org_nazev_" + idNastaveni.ToString());
                dataRec3.Master.SetAttribute("hodnota_polozky", OrgNazev);
                dataRec3.Master.SetAttribute("id_nastaveni", idNastaveni);

                Noris.WS.ServiceGate.DataRecord dataRec4 = new Noris.WS.ServiceGate.DataRecord();
                dataRec4.ClassId = 3800225;
                dataRec4.FolderId = 3800262;
                dataRec4.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec4.Master.SetAttribute("nazev_polozky", "ror_org_ic_" + idNastaveni.ToString());
                dataRec4.Master.SetAttribute("hodnota_polozky", OrgIco);
                dataRec4.Master.SetAttribute("id_nastaveni", idNastaveni);

                Noris.WS.ServiceGate.DataRecord dataRec5 = new Noris.WS.ServiceGate.DataRecord();
                dataRec5.ClassId = 3800225;
                dataRec5.FolderId = 3800262;
                dataRec5.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec5.Master.SetAttribute("nazev_polozky", "ror_org_delitel_" + idNastaveni.ToString());
                // ToString is called on OrgDelitel, so it must be non-null here. The empty string
                // set by the string constructor is accepted.
                dataRec5.Master.SetAttribute("hodnota_polozky", OrgDelitel.ToString());
                dataRec5.Master.SetAttribute("id_nastaveni", idNastaveni);

                Noris.WS.ServiceGate.InsertUpdateRequest insertRequest = new Noris.WS.ServiceGate.InsertUpdateRequest();
                // Unlike the update and delete requests, these records set no KeyDataItems and
                // carry their own id_nastaveni. They go out with the action InsertForceNew.
                insertRequest.Action = Noris.WS.ServiceGate.InsertUpdateAction.InsertForceNew;
                insertRequest.Records.Add(dataRec1);
                insertRequest.Records.Add(dataRec2);
                insertRequest.Records.Add(dataRec3);
                insertRequest.Records.Add(dataRec4);
                insertRequest.Records.Add(dataRec5);
                try
                {
                    var updateResult = insertRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Records;
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při vložení dat ROR do konfigurační tabulky (PNT).");
                    System.Environment.Exit(1);
                }
                }
            }

        /// <summary>
        /// Uloží data nového záznamu organizace do db.
        /// </summary>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        public void UlozitNovy(bool jePNT = false, MainWindow hlavniOkno = null)
        {
            // Writes a new organisation's five items to the table chosen by jePNT. The local path
            // takes the next id_nastaveni once and uses it as the shared suffix, then checks the
            // IČ for duplicates. It then inserts the items in one transaction through
            // UlozitNovyPolozka, rolling back on the first failure. The service id comes from
            // OrgId, which AddOrganization fills when the call comes from UlozitNovyZaznamWsRor.
            if (jePNT)
            {
                UlozitNovyOrganizacePantheon(true, hlavniOkno);
                return;
            }

            string polozkaNazev = string.Empty;
            string hodnota = string.Empty;
            // The suffix is fixed here, before the inserts. For example, MAX(id_nastaveni) 41
            // gives 42, and the items become ror_org_id_42 and so on. Each row's own id_nastaveni
            // is fetched again inside UlozitNovyPolozka.
            int idNastaveni = ZiskatMaximalniId(jePNT,hlavniOkno);
            if (idNastaveni == 0)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Nelze získat idenifikátor řádku. Organizaci nelze uložit.", "Organizaci nelze uložit.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
                return;
            }
            if (ExistujeIcoOrganizace(OrgIco))
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Organizace s tímto IČ už existuje. Organizaci nelze uložit.", "Organizaci nelze uložit.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
                return;
            }
            try
            {
                DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                // One transaction spans the five inserts. UlozitNovyPolozka works on this
                // connector without committing, and each failure rolls back everything inserted so
                // far.
                dataConn.BeginTrans();
                //nastavení na úrovní agendy - pro všechny uživatele společně
                polozkaNazev = "ror_org_id_" + idNastaveni.ToString();
                hodnota = OrgId;
                if (!this.UlozitNovyPolozka(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_orgnadr_id_" + idNastaveni.ToString();
                hodnota = string.IsNullOrEmpty(OrgIdNadrizena) ? "0" : OrgIdNadrizena;
                if (!this.UlozitNovyPolozka(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_org_nazev_" + idNastaveni.ToString();
                hodnota = this.OrgNazev;
                if (!this.UlozitNovyPolozka(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_org_ic_" + idNastaveni.ToString();
                hodnota = this._orgIco;
                if (!UlozitNovyPolozka(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_org_delitel_" + idNastaveni.ToString();
                hodnota = OrgDelitel.ToString();
                if (!this.UlozitNovyPolozka(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                // After the commit the user is told the organisation was saved. This object's
                // _klicRadek is not changed to the new suffix.
                dataConn.CommitTrans();
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Organizace byla uložena.", "Organizace byla uložena.", msgBoxWithDetails.enIconStyle.Upozorneni, "Uložení organizace");
            }
            catch (Exception ex)
            {
                // Errors outside the insert helper, e.g. from GetInstance or BeginTrans, are
                // wrapped in a DataException and rethrown.
                throw new DataException("Chyba při ukládání dat do tabulky sau_uziv_nast", ex);
            }
        }
        
        /// <summary>
        /// Ověří, zda již v db existuje záznam s daným IČO organizace.
        /// </summary>
        /// <param name="icoOrg"></param>
        /// <returns>Vrací true jestliže záanam existuje.</returns>
        private bool ExistujeIcoOrganizace(string icoOrg)
        {
            // Counts ror_org_ic_ items whose value equals the trimmed IČ; any count other than 0
            // means the IČ is taken. On Oracle the table is qualified with the connector's DBUser
            // schema; elsewhere it is unqualified. A null scalar shows a warning and returns true,
            // so an unreadable count blocks the save. icoOrg must not be null, since Trim is
            // called on it.
            DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
            OleDbCommand dataCmd = dataConn.GetNewCommand();
            dataCmd.CommandType = CommandType.Text;
            int? idNastaveni = 0;
            dataCmd.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = icoOrg.Trim();
            if (dataConn.Database.DatabaseType == Syvafen.Data.SupportedDatabases.Oracle)
            {
                dataCmd.CommandText = "SELECT count(*) from " + dataConn.Database.DBUser + ".sau_uziv_nast WHERE nazev_polozky LIKE 'ror_org_ic%' AND hodnota_polozky = ?";
            }
            else
            {
                dataCmd.CommandText = "SELECT count(*) from sau_uziv_nast WHERE nazev_polozky LIKE 'ror_org_ic%' AND hodnota_polozky = ?";
            };
            idNastaveni = dataConn.GetScalar(dataCmd);
            if (idNastaveni == null)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Nelze zjistit duplicitu hodnoty IČ Organizace.", "Duplicita IČ.", msgBoxWithDetails.enIconStyle.Upozorneni, "Uložení organizace");
                return true;
            }
            return idNastaveni != 0;
        }

        /// <summary>
        /// Kontroluje na serveru db Pantheon zda již neexistuje záznam o dané organizaci.
        /// </summary>
        /// <param name="icoOrg"></param>
        /// <param name="hlavniOkno"></param>
        /// <returns>Vrací true jestliže záanam existuje.</returns>
        private bool ExistujeIcoOrganizacePantheon(string icoOrg, MainWindow hlavniOkno)
        {
            // Queries lcs.ror_konfig through ServiceGate for ror_org_ic_ items with the trimmed
            // IČ. Single quotes in the IČ are doubled so the value stays inside the SQL literal,
            // e.g. O'1 becomes O''1. Only the first row decides: a non-null cislo_nonsubjektu
            // returns true and a null one returns false. Any failure shows the error and ends the
            // process.
            hlavniOkno.ucRorKonfig.HegPripojeni();
            using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
            {
                try
                {
                    Noris.WS.ServiceGate.QuerySelectRequest querySelectRequest = new Noris.WS.ServiceGate.QuerySelectRequest();
                    querySelectRequest.SelectCommand = "SELECT cislo_nonsubjektu FROM lcs.ror_konfig WHERE nazev_polozky LIKE 'ror_org_ic%' AND hodnota_polozky = '" + icoOrg.Trim().Replace("'", "''") + "'";

                    querySelectRequest.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Values;
                    // ResultType Values returns the rows as a DataTable. The query selects one
                    // column, which is read below as ItemArray[0].
                    var table = querySelectRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Table;
                    foreach (DataRow currentRow in table.Rows)
                    {
                        return currentRow.ItemArray[0].GetType() == typeof(System.DBNull) ? false : true;
                    }
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Nelze zjistit duplicitu hodnoty IČ Organizace (db PNT).", Array.Empty<object>()));
                    System.Environment.Exit(1);
                }
            }
            // Reached when the query returns no rows, so an unknown IČ counts as free.
            return false;
        }

        /// <summary>
        /// Nastavuje si ostatní organizace, které mají vazbu na editovanu organizaci jako nadřízenou. 
        /// Jedná se o organizace, které mají zadáno ID organizace v tabulc sau_uziv_nast s minusem (např. -100)
        /// Po uložení nemínusové hodnoty (např. 100) v editované organizaci jim pak avazba obnoví.)
        /// </summary>
        private bool NastavitOstatniOrganizaceRorJakoPodrizene(DataConnector dataConn)
        {
            // Turns each ror_org_id_ value in sau_uziv_nast that starts with a minus into its
            // positive form, e.g. "-100" becomes "100". The updates run in one transaction on the
            // caller's connector. An empty table returns true without starting a transaction. A
            // row whose suffix does not give a non-zero key stops with a dialog and returns false.
            // A failed UPDATE rolls back the updates made so far and returns false.
            string polozkaNazev = string.Empty;
            string hodnota = string.Empty;
            int klicOrg = 0;
            try
            {
                //nastavení na úrovní agendy - pro všechny uživatele společně
                OleDbCommand dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                // No parameters are needed: every ror_org_id_ item is read, whatever its value.
                dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky LIKE 'ror_org_id%'";
                DataTable dataTbl = dataConn.GetData(dataCmd);

                if (dataTbl.Rows.Count == 0)
                {
                    return true;
                }
                // The transaction starts only after the read, so it covers just the UPDATEs below.
                dataConn.BeginTrans();
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    // The key is reset for each row, so a row whose name cannot be parsed is not
                    // given the previous row's key.
                    klicOrg = 0;
                    int i = Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).LastIndexOf("_");
                    if (i > 0)
                    {
                        // The suffix after the last underscore is the key. When it is missing or
                        // not a number, klicOrg stays 0, which the check below rejects.
                        int.TryParse(Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).Substring(i + 1), out klicOrg);
                    }
                    if (klicOrg == 0)
                    {
                        Cursor.Current = Cursors.Default;
                        msgBoxWithDetails.ShowInformation("Nelze určit hodnotu klíče organizace. Organizace nelze ukládat.", "Nelze určit hodnotu klíče organizace.", msgBoxWithDetails.enIconStyle.Chyba, "Změny nadřízenosti");
                        return false;
                    }
                    string idOrg = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    if (idOrg.IndexOf("-") == 0)
                    {
                        int idOrgTmp = 0;
                        int.TryParse(idOrg.Trim(), out idOrgTmp);
                        // int.TryParse keeps the sign, so "-100" parses to -100, and multiplying
                        // by -1 gives "100". A value that does not parse becomes 0 and is written
                        // as "0".
                        string noveIdOrg =   (-1*idOrgTmp).ToString().Trim();

                        polozkaNazev = "ror_org_id_" + klicOrg.ToString();
                        hodnota = noveIdOrg;
                        dataCmd = dataConn.GetNewCommand();
                        dataCmd.CommandType = CommandType.Text;
                        dataCmd.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = hodnota;
                        dataCmd.Parameters.Add("@nazev_polozky", OleDbType.VarChar).Value = polozkaNazev;
                        dataCmd.CommandText = "UPDATE sau_uziv_nast SET hodnota_polozky = ? WHERE nazev_polozky = ?";
                        try
                        {
                            dataConn.ExecuteNonQuery(dataCmd);
                        }
                        catch (Exception ex)
                        {
                            Cursor.Current = Cursors.Default;
                            msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při změně údajů organizace (nadřízenost). Změny nebyly provedeny.");
                            dataConn.RollbackTrans();
                            return false;
                        }
                    }
                }
                // All negative ids are rewritten before this single commit.
                dataConn.CommitTrans();
                return true;
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při nastavení nadřízenosti organiací pro ROR.", ex);
            }
        }

        /// <summary>
        /// Uloží polozku organizace do db
        /// </summary>
        /// <param name="dataConn"></param>
        /// <param name="polozkaNazev"></param>
        /// <param name="polozkaHodnota"></param>
        /// <returns></returns>
        private bool UlozitPolozkaOrganizace(DataConnector dataConn, string polozkaNazev, string polozkaHodnota)
        {
            // Updates the value of one existing item by name on the caller's connector and leaves
            // commit or rollback to the caller. Nothing here checks how many rows the UPDATE
            // changed. That is why Ulozit checks whether the divider item exists before choosing
            // between this method and an insert. Returns false when ZiskatMaximalniId yields 0 or
            // when the statement throws.
            bool vysledek = true;

            try
            {
                OleDbCommand dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                int idNastaveni = ZiskatMaximalniId();
                if (idNastaveni == 0)
                {
                    return false;
                }
                dataCmd.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = polozkaHodnota;
                dataCmd.Parameters.Add("@nazev_polozky", OleDbType.VarChar).Value = polozkaNazev;
                // Parameters bind by position: the value for SET first, then the name for WHERE,
                // matching the order they were added.
                dataCmd.CommandText = "UPDATE sau_uziv_nast SET hodnota_polozky = ? WHERE nazev_polozky = ?";
                try
                {
                    dataConn.ExecuteNonQuery(dataCmd);
                }
                catch (Exception ex)
                {
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při uložení údajů organizace do tabulky sau_uziv_nast ");
                    return false;
                }
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při ukládání dat organizace do tabulky sau_uziv_nast");
                return false;
            }
            return vysledek;
        }
        
        /// <summary>
        /// Uloží položku organizace do Pantheonu
        /// </summary>
        /// <param name="polozkaNazev"></param>
        /// <param name="polozkaHodnota"></param>
        /// <param name="hlavniOkno"></param>
        /// <returns></returns> 
        private bool UlozitPolozkaOrganizacePantheon(string polozkaNazev, string polozkaHodnota, MainWindow hlavniOkno = null)
        {
            // Stores one item through the configuration control. ExistujePolozkaHodnotaPantheon
            // reports on the item, and its result is passed to UlozitNovyPantheon with the name
            // and value. Any exception shows an error and returns false. hlavniOkno must be
            // supplied even though it defaults to null.
            bool vysledek = true;

            try
            {
                int exInfo = hlavniOkno.ucRorKonfig.ExistujePolozkaHodnotaPantheon(polozkaNazev, polozkaHodnota);
                hlavniOkno.ucRorKonfig.UlozitNovyPantheon(polozkaNazev, polozkaHodnota, exInfo);
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při uložení údajů organizace do db Pantheon");
                return false;
            }
            return vysledek;
        }

        /// <summary>
        /// Uloží záznam organizace.
        /// </summary>
        /// <param name="hlavniOkno"></param>
        public void UlozitPantheon(MainWindow hlavniOkno = null)
        {
            // Overwrites this organisation's five existing lcs.ror_konfig items in one request.
            // Each record is identified by its nazev_polozky with the _klicRadek suffix: with
            // suffix 42, the item ror_org_ic_42 receives the current OrgIco. Returns without
            // writing when HegPripojeni fails, and ends the process when the request throws.
            // Unlike the insert path, an empty parent id is written as it is rather than as "0".
            // hlavniOkno must be supplied.
            string polozkaNazev = string.Empty;
            string hodnota = string.Empty;
            hlavniOkno.ucRorKonfig.ExistujePolozkaHodnotaPantheon(polozkaNazev, hodnota);
            //Uložení do Pantheonu
            if (!hlavniOkno.ucRorKonfig.HegPripojeni()) return;
            using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
            {
                polozkaNazev = "ror_org_id_" + _klicRadek.ToString();
                hodnota = OrgId;
                Noris.WS.ServiceGate.DataRecord dataRec1 = new Noris.WS.ServiceGate.DataRecord();
                dataRec1.ClassId = 3800225;
                dataRec1.FolderId = 3800262;
                dataRec1.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec1.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec1.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");
                dataRec1.Master.SetAttribute("hodnota_polozky", hodnota);

                polozkaNazev = "ror_orgnadr_id_" + _klicRadek.ToString();
                hodnota = OrgIdNadrizena;
                Noris.WS.ServiceGate.DataRecord dataRec2 = new Noris.WS.ServiceGate.DataRecord();
                dataRec2.ClassId = 3800225;
                dataRec2.FolderId = 3800262;
                dataRec2.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec2.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec2.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");
                dataRec2.Master.SetAttribute("hodnota_polozky", hodnota);

                polozkaNazev = "ror_org_nazev_" + _klicRadek.ToString();
                hodnota = this._orgNazev;
                Noris.WS.ServiceGate.DataRecord dataRec3 = new Noris.WS.ServiceGate.DataRecord();
                dataRec3.ClassId = 3800225;
                dataRec3.FolderId = 3800262;
                dataRec3.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec3.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec3.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");
                dataRec3.Master.SetAttribute("hodnota_polozky", hodnota);

                polozkaNazev = "ror_org_ic_" + _klicRadek.ToString();
                hodnota = this._orgIco;
                Noris.WS.ServiceGate.DataRecord dataRec4 = new Noris.WS.ServiceGate.DataRecord();
                dataRec4.ClassId = 3800225;
                dataRec4.FolderId = 3800262;
                dataRec4.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec4.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec4.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");
                dataRec4.Master.SetAttribute("hodnota_polozky", hodnota);

                polozkaNazev = "ror_org_delitel_" + _klicRadek.ToString();
                hodnota = this.OrgDelitel;
                Noris.WS.ServiceGate.DataRecord dataRec5 = new Noris.WS.ServiceGate.DataRecord();
                dataRec5.ClassId = 3800225;
                dataRec5.FolderId = 3800262;
                dataRec5.Master.SetAttribute("cislo_poradace", 3800262);
                dataRec5.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRec5.IdentifierSettings.KeyDataItems = new Noris.WS.ServiceGate.KeyDataItemList("nazev_polozky");
                dataRec5.Master.SetAttribute("hodnota_polozky", hodnota);

                Noris.WS.ServiceGate.InsertUpdateRequest insertRequest = new Noris.WS.ServiceGate.InsertUpdateRequest();
                // The five existing items are updated, found by nazev_polozky as the identifying
                // key (a new organisation's items are inserted by UlozitNovyOrganizacePantheon).
                insertRequest.Action = Noris.WS.ServiceGate.InsertUpdateAction.Update;
                insertRequest.Records.Add(dataRec1);
                insertRequest.Records.Add(dataRec2);
                insertRequest.Records.Add(dataRec3);
                insertRequest.Records.Add(dataRec4);
                insertRequest.Records.Add(dataRec5);
                try
                {
                    // Only an exception counts as failure; the returned records are not inspected.
                    var updateResult = insertRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Records;
                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při změně dat organizace ROR v konfigurační tabulce (PNT).");
                    System.Environment.Exit(1);
                }
            }
        }

        /// <summary>
        /// Uloží záznam organizace.
        /// </summary>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        public void Ulozit(bool jePNT = false, MainWindow hlavniOkno = null)
        {
            // Saves this organisation to the table chosen by jePNT. A zero _klicRadek means no
            // stored record, so the call becomes UlozitNovy. With jePNT it becomes UlozitPantheon.
            // Otherwise the four fixed items are updated, and the divider is updated or inserted,
            // inside one transaction that rolls back on the first failed update. Exceptions
            // outside those steps are wrapped in a DataException.
            string polozkaNazev = string.Empty;
            string hodnota = string.Empty;
            if (_klicRadek == 0)
            {
                UlozitNovy(jePNT, hlavniOkno);
                return;
            }

            if (jePNT)
            {
                UlozitPantheon(hlavniOkno);
                return;
            }
            // Fenix
            try
            {
                DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                // The transaction covers the five writes. Each helper works on dataConn without
                // committing.
                dataConn.BeginTrans();
                polozkaNazev = "ror_org_id_" + _klicRadek.ToString();
                hodnota = this.OrgId;
                if (!UlozitPolozkaOrganizace(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_orgnadr_id_" + _klicRadek.ToString();
                hodnota = this.OrgIdNadrizena;
                if (!UlozitPolozkaOrganizace(dataConn, polozkaNazev, hodnota))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_org_nazev_" + _klicRadek.ToString();
                if (!UlozitPolozkaOrganizace(dataConn, polozkaNazev, this._orgNazev))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_org_ic_" + _klicRadek.ToString();
                if (!UlozitPolozkaOrganizace(dataConn, polozkaNazev, this._orgIco))
                {
                    dataConn.RollbackTrans();
                    return;
                }
                polozkaNazev = "ror_org_delitel_" + _klicRadek.ToString();
                // kontrola zda existuje hodnota pro dělitel v db (správné = nevytvoří se, jinak se vytvoří)
                if (ExistujePolozkaOrganizace(polozkaNazev))
                {
                    if (!UlozitPolozkaOrganizace(dataConn, polozkaNazev, OrgDelitel.ToString()))
                    {
                        dataConn.RollbackTrans();
                        return;
                    }
                }
                else
                {
                    this.UlozitNovyPolozka(dataConn, polozkaNazev, OrgDelitel.ToString());
                }
                dataConn.CommitTrans();
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Organizace byla uložena.", "Organizace byla uložena.", msgBoxWithDetails.enIconStyle.Upozorneni, "Uložení organizace");
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat organizace do tabulky sau_uziv_nast", ex);
            }
        }

        /// <summary>
        /// Ověří zda již hodnota existuje.
        /// </summary>
        /// <param name="polozkaNazev"></param>
        /// <returns></returns>
        private static bool ExistujePolozkaOrganizace(string polozkaNazev)
        {
            // Looks up the id_nastaveni of the item with the given name and answers true when the
            // scalar is not null. On Oracle the table is qualified with the connector's DBUser;
            // elsewhere it uses the fixed schema fenix. A query error is shown and returns false,
            // the same answer as "not found".
            int? idNastaveni = 0;
            string sqlDotaz = string.Empty;

            DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
            OleDbCommand dataCmd = dataConn.GetNewCommand();
            dataCmd.CommandType = CommandType.Text;
            dataCmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = polozkaNazev;
           
            if (dataConn.Database.DatabaseType == Syvafen.Data.SupportedDatabases.Oracle)
            {
                sqlDotaz = "SELECT id_nastaveni FROM " + dataConn.Database.DBUser + ".sau_uziv_nast WHERE nazev_polozky = ?";
            }
            else
            {
                sqlDotaz = "SELECT id_nastaveni FROM fenix.sau_uziv_nast WHERE nazev_polozky = ?";
            }
            
            try
            {
                dataCmd.CommandText = sqlDotaz;
                idNastaveni = dataConn.GetScalar(dataCmd);
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při ověření existence hodnoty v tabulce sau_uziv_nast pro organizaci");
                return false;
            }
            return idNastaveni != null ? true : false;
        }

        /// <summary>
        /// Returns the next free id_nastaveni (the current maximum plus one), or 0 when it cannot.
        /// With jePNT it queries MAX(id_nastaveni) of lcs.ror_konfig over ServiceGate. A failed
        /// HegPripojeni returns 0, and a query error ends the process. Otherwise it queries
        /// sau_uziv_nast and returns the maximum plus one, e.g. 41 gives 42. Any error there is
        /// shown and yields 0; if the scalar is null, the int cast throws, so that case also yields
        /// 0.
        /// </summary>
        private int ZiskatMaximalniId(bool jePNT = false,MainWindow hlavniOkno = null)
        {
            int idNastaveni = 0;
            // u Pantheonu jiné rozhraní k db
            if (jePNT)
            {
                if (!hlavniOkno.ucRorKonfig.HegPripojeni()) return 0;
                using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
                {
                    try
                    {
                        Noris.WS.ServiceGate.QuerySelectRequest querySelectRequest = new Noris.WS.ServiceGate.QuerySelectRequest();
                        // The maximum is taken over the whole table, so all items in it share one
                        // id counter, not only the organisation items.
                        querySelectRequest.SelectCommand = "SELECT MAX(id_nastaveni) FROM lcs.ror_konfig";
                        querySelectRequest.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Values;
                        var table = querySelectRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Table;
                        foreach (DataRow currentRow in table.Rows)
                        {
                            // The first row holds the maximum. DBNull, as for an empty table,
                            // gives 1; otherwise the value plus one, e.g. 41 gives 42. Unboxing
                            // requires a boxed int, so any other numeric type throws here and ends
                            // the process through the handler below.
                            idNastaveni = currentRow.ItemArray[0].GetType() == typeof(System.DBNull) ? 1 : (int)currentRow.ItemArray[0] + 1;
                            return idNastaveni; // Zde dojde k prvnímu nalezení z pole
                        }
                    }
                    catch (Exception ex)
                    {
                        Cursor.Current = Cursors.Default;
                        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba získání max. hodnoty id_nastaveni z třídy pro konfiguraci ROR", Array.Empty<object>()));
                        System.Environment.Exit(1);
                    }
                }
            }
            //Fenix
            string sqlDotaz = string.Empty;
            DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
            OleDbCommand dataCmd = dataConn.GetNewCommand();
            dataCmd.CommandType = CommandType.Text;
            if (dataConn.Database.DatabaseType == Syvafen.Data.SupportedDatabases.Oracle)
            {
                // As in the ServiceGate branch, the maximum covers every item in the table, not
                // only organisation items.
                sqlDotaz = "SELECT MAX(id_nastaveni) FROM " + dataConn.Database.DBUser + ".sau_uziv_nast";
            }
            else
            {
                sqlDotaz = "SELECT MAX(id_nastaveni) FROM fenix.sau_uziv_nast";
            }
            try
            {
                dataCmd.CommandText = sqlDotaz;
                idNastaveni = (int)dataConn.GetScalar(dataCmd);
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při získání hodnoty Id z tabulky sau_uziv_nast");
                return 0;
            }
            return idNastaveni + 1;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="idOrg"></param>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        public RorOrganizace(string idOrg, bool jePNT = false, MainWindow hlavniOkno = null)
        {
            // Loads the organisation with service id idOrg from the table chosen by jePNT. It
            // finds the ror_org_id_ item holding idOrg or its negated form and takes the suffix
            // from that item's name. It then reads the IČ, parent id, name and divider items with
            // the same suffix. Missing data shows a dialog and returns early, and other errors are
            // shown rather than thrown. _klicRadek is set only after the try block, so every early
            // return leaves it at 0.
            int klicOrg = 0;
            string polozkaNazev = string.Empty;
            DataTable dataTbl = null;
            OleDbCommand dataCmd = null;
            DataConnector dataConn = null;
            try
            {
                if (!jePNT)
                {
                    dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    // A null idOrg searches for an empty value and for "-" alone, since
                    // concatenating null with "-" gives "-".
                    dataCmd.Parameters.Add("@idOrg", OleDbType.VarChar).Value = idOrg ?? string.Empty;
                    dataCmd.Parameters.Add("@idOrgMinus", OleDbType.VarChar).Value = "-" + idOrg;
                    // Both forms are matched because a stored id may carry a leading minus. For
                    // idOrg "100", the values "100" and "-100" both qualify.
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky LIKE 'ror_org_id%' AND (hodnota_polozky=? OR hodnota_polozky=?)";
                    dataTbl = dataConn.GetData(dataCmd);
                }
                else
                {
                    hlavniOkno.ucRorKonfig.HegPripojeni();
                    using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
                    {
                        try
                        {
                            // Single quotes are doubled so the id stays inside the SQL literal.
                            // The same text is used for the plain form and the minus form.
                            string idOrgSql = (idOrg ?? string.Empty).Replace("'", "''");
                            Noris.WS.ServiceGate.QuerySelectRequest querySelectRequest = new Noris.WS.ServiceGate.QuerySelectRequest();
                            querySelectRequest.SelectCommand = "SELECT * FROM lcs.ror_konfig WHERE nazev_polozky LIKE 'ror_org_id%' AND (hodnota_polozky='" + idOrgSql + "' OR hodnota_polozky='-" + idOrgSql + "')";
                            querySelectRequest.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Values;
                            dataTbl = querySelectRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Table;
                        }
                        catch (Exception ex)
                        {
                            Cursor.Current = Cursors.Default;
                            msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba získání údajů organizace z db PNT položky pro id = {0}", idOrg));
                            System.Environment.Exit(1);
                        }
                    }
                }
                if (dataTbl.Rows.Count == 0)
                {
                    Cursor.Current = Cursors.Default;
                    if (jePNT)
                    {
                        msgBoxWithDetails.ShowInformation("Nenalezena organizace v db Pantheon podle ID = " + idOrg, "Nenalezena organizace.", msgBoxWithDetails.enIconStyle.Upozorneni, "Vyhledání organizace");
                    }
                    else
                    {
                        msgBoxWithDetails.ShowInformation("Nenalezena organizace v db Fenix podle ID = " + idOrg, "Nenalezena organizace.", msgBoxWithDetails.enIconStyle.Upozorneni, "Vyhledání organizace");
                    }
                    return;
                }
                // Příznak nadřízenosti organizace je realizován tím, že je zadán minus k Id nadřízené organizace.
                // Proto je nutné odečíst id minus když je zadáno
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    // When several rows match, the last row processed sets both the suffix and the
                    // id. Example: item ror_org_id_7 with value "-100" gives klicOrg 7, _orgId
                    // "100" and _jeNadrizena true.
                    int i = Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).LastIndexOf("_");
                    if (i > 0)
                    {
                        int.TryParse(Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).Substring(i + 1), out klicOrg);
                    }
                    string idOrgTmp = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    _orgId = idOrgTmp;
                    if (idOrgTmp.IndexOf("-") == 0)
                    {
                        _jeNadrizena = true;
                        int idOrgInt = 0;
                        int.TryParse(idOrgTmp.Trim(), out idOrgInt);
                        _orgId = (-1 * idOrgInt).ToString().Trim();
                    }
                }
                // A suffix of 0 means no item name with a parsable number was found. The object is
                // left without a key.
                if (klicOrg == 0)
                {
                    string info = jePNT ? "PNT" : "Fenix";
                    Cursor.Current = Cursors.Default;
                    msgBoxWithDetails.ShowInformation("Nenalezen klíč organizace v db " + info + " podle ID = ." + idOrg, "Nenalezen klíč organizace.", msgBoxWithDetails.enIconStyle.Upozorneni, "Vyhledání organizace v db Fenix");
                    return;
                }
                if (!jePNT)
                {
                    // Fenix
                    dataCmd.Dispose();
                }
                dataTbl.Dispose();

                //********** načtení IČ **********
                polozkaNazev = "ror_org_ic_" + klicOrg.ToString();
                if (!jePNT)
                {
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                    dataTbl = dataConn.GetData(dataCmd);
                    if (dataTbl.Rows.Count == 0)
                    {
                        Cursor.Current = Cursors.Default;
                        msgBoxWithDetails.ShowInformation("Nenalezena hodnota pro IČ organizace v db Fenix podle klíče = ." + klicOrg.ToString(), "Nenalezena hodnota IČ.", msgBoxWithDetails.enIconStyle.Upozorneni, "Vyhledání organizace v db Fenix");
                        // A missing IČ item clears _orgId as well, so the partly loaded object has
                        // neither an id nor a key.
                        _orgId = null;
                        return;
                    }
                    for (int row = 0; row < dataTbl.Rows.Count; row++)
                    {
                        _orgIco = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    }
                    dataCmd.Dispose();
                    dataTbl.Dispose();
                }
                else //Pantheon
                {
                    // In the jePNT branch each item is read by name through
                    // VratitPolozkuKonfiguraceRorPantheon instead of by a query here.
                    _orgIco = hlavniOkno.ucRorKonfig.VratitPolozkuKonfiguraceRorPantheon(polozkaNazev);
                }
                //****** načtení ID nadřízené organizace ***********
                polozkaNazev = "ror_orgnadr_id_" + klicOrg.ToString();
                if (!jePNT)   //Fenix
                {
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                    dataTbl = dataConn.GetData(dataCmd);
                    for (int row = 0; row < dataTbl.Rows.Count; row++)
                    {
                        _orgIdNadrizena = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    }
                    // This replaces the flag set from a minus sign above. After loading,
                    // JeNadrizena is true exactly when the parent item holds "0", and false when
                    // the item is missing.
                    _jeNadrizena = _orgIdNadrizena == "0" ? true : false;
                    dataCmd.Dispose();
                    dataTbl.Dispose();
                }
                else //Pantheon
                {
                    // The jePNT branch sets only the flag from the parent item's value and leaves
                    // _orgIdNadrizena unset.
                    _jeNadrizena = hlavniOkno.ucRorKonfig.VratitPolozkuKonfiguraceRorPantheon(polozkaNazev) == "0" ? true : false;
                }
                //********** načtení Nazev **********
                polozkaNazev = "ror_org_nazev_" + klicOrg.ToString();
                if (!jePNT)  //Fenix
                {
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                    dataTbl = dataConn.GetData(dataCmd);
                    for (int row = 0; row < dataTbl.Rows.Count; row++)
                    {
                        _orgNazev = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    }
                    dataCmd.Dispose();
                    dataTbl.Dispose();
                }
                else //Pantheon
                {
                    _orgNazev = hlavniOkno.ucRorKonfig.VratitPolozkuKonfiguraceRorPantheon(polozkaNazev);
                }
                //********** načtení hodnoty delitele **********
                _orgDelitel = "";
                polozkaNazev = "ror_org_delitel_" + klicOrg.ToString();
                if (!jePNT)  //Fenix
                {
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                    dataTbl = dataConn.GetData(dataCmd);
                    for (int row = 0; row < dataTbl.Rows.Count; row++)
                    {
                        _orgDelitel = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    }
                }
                else //Pantheon
                {
                    _orgDelitel = hlavniOkno.ucRorKonfig.VratitPolozkuKonfiguraceRorPantheon(polozkaNazev);
                }
            }
            catch (Exception ex)
            {
                // Errors are shown rather than rethrown. Callers such as SeznamOrganizaciWsRor
                // receive a partly filled object instead of an exception, and _klicRadek keeps
                // whatever suffix was found before the error.
                string info = jePNT ? "PNT" : "Fenix";
                Cursor.Current = Cursors.Default;
                msgBoxWithDetails.ShowInformation("Chyba při načtení hodnot pro organizaci z db " + info + ".", ex.Message, msgBoxWithDetails.enIconStyle.Chyba, "Načtení hodnot pro organizaci");
            }
            _klicRadek = klicOrg;
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="icoIntOrg">IČ cílové organizace</param>
        /// <param name="jePNT"></param>
        /// <param name="hlavniOkno"></param>
        public RorOrganizace(int icoIntOrg, bool jePNT = false,MainWindow hlavniOkno = null)
        {
            // Loads the organisation whose ror_org_ic_ item equals the given IČ, then reads the id
            // and name items with the same suffix. The IČ arrives as an int, so the search text
            // has no leading zeros: 1234567 matches a stored "1234567" but not "01234567". It
            // shows no dialog for missing data and rethrows other errors as DataException. _orgIco
            // and _klicRadek are set only after the try block, so every early return leaves them
            // null and 0.
            string polozkaNazev = string.Empty;
            string icoOrg = icoIntOrg.ToString().Trim();
            int klicOrg = 0;
            _jeNadrizena = false;
            DataTable dataTbl = null;
            OleDbCommand dataCmd = null;
            DataConnector dataConn = null;

            try
            {
                if (!jePNT)
                {
                    dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaHodnota", OleDbType.VarChar).Value = icoOrg;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky LIKE 'ror_org_ic%' AND hodnota_polozky=?";
                    dataTbl = dataConn.GetData(dataCmd);
                }
                else
                {
                    hlavniOkno.ucRorKonfig.HegPripojeni();
                    using (new Noris.Clients.ServiceGate.LogOnScope(hlavniOkno.ucRorKonfig.HGConnection.SGC, hlavniOkno.ucRorKonfig.HGConnection.LogonInfo))
                    {
                        try
                        {
                            Noris.WS.ServiceGate.QuerySelectRequest querySelectRequest = new Noris.WS.ServiceGate.QuerySelectRequest();
                            querySelectRequest.SelectCommand = "SELECT * FROM lcs.ror_konfig WHERE nazev_polozky LIKE 'ror_org_ic%' AND (hodnota_polozky='" + icoOrg + "')";
                            querySelectRequest.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Values;
                            dataTbl = querySelectRequest.Process(hlavniOkno.ucRorKonfig.HGConnection.SGC).Table;
                        }
                        catch (Exception ex)
                        {
                            Cursor.Current = Cursors.Default;
                            msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba získání údajů organizace z db PNT položky pro IČ = {0}", icoOrg));
                            System.Environment.Exit(1);
                        }
                    }
                }
                // No row for the IČ leaves the object empty with key 0, and no dialog is shown.
                if (dataTbl.Rows.Count == 0)
                {
                    return;
                }
                // When several rows match, the suffix of the last one is kept.
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    int i = Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).LastIndexOf("_");
                    if (i > 0)
                    {
                        int.TryParse(Convert.ToString(dataTbl.Rows[row]["nazev_polozky"]).Substring(i + 1), out klicOrg);
                    }
                }
                if (klicOrg == 0)
                {
                    return;
                }

                //********** načtení ID **********
                polozkaNazev = "ror_org_id_" + klicOrg.ToString();
                if (!jePNT)  //Fenix
                {
                    dataCmd.Dispose();
                    dataTbl.Dispose();
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                    dataTbl = dataConn.GetData(dataCmd);
                    if (dataTbl.Rows.Count == 0)
                    {
                        return;
                    }
                    for (int row = 0; row < dataTbl.Rows.Count; row++)
                    {
                        _orgId = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                        // A leading minus is handled as in the string constructor: "-100" becomes
                        // "100", with _jeNadrizena true.
                        if (_orgId.IndexOf("-") == 0)
                        {
                            _jeNadrizena = true;
                            int idOrgInt = 0;
                            int.TryParse(_orgId.Trim(), out idOrgInt);
                            _orgId = (-1 * idOrgInt).ToString().Trim();
                        }
                    }
                }
                else //Pantheon
                {
                    _orgId = hlavniOkno.ucRorKonfig.VratitPolozkuKonfiguraceRorPantheon(polozkaNazev);
                    // In the jePNT branch, an empty id or name ends loading early; the local
                    // branch uses its row-count checks for the same purpose.
                    if (string.IsNullOrEmpty(_orgId)) { return; }
                    if (_orgId.IndexOf("-") == 0)
                    {
                        _jeNadrizena = true;
                        int idOrgInt = 0;
                        int.TryParse(_orgId.Trim(), out idOrgInt);
                        _orgId = (-1 * idOrgInt).ToString().Trim();
                    }
                }
                //********** načtení Nazev **********
                polozkaNazev = "ror_org_nazev_" + klicOrg.ToString();
                if (!jePNT)  //Fenix
                {
                    dataCmd.Dispose();
                    dataTbl.Dispose();
                    dataCmd = dataConn.GetNewCommand();
                    dataCmd.CommandType = CommandType.Text;
                    dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                    dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                    dataTbl = dataConn.GetData(dataCmd);
                    if (dataTbl.Rows.Count == 0)
                    {
                        return;
                    }
                    for (int row = 0; row < dataTbl.Rows.Count; row++)
                    {
                        _orgNazev = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    }
                }
                else //Pantheon
                {
                    _orgNazev = hlavniOkno.ucRorKonfig.VratitPolozkuKonfiguraceRorPantheon(polozkaNazev);
                    if (string.IsNullOrEmpty(_orgNazev)) { return; }
                }
            }
            catch (Exception ex)
            {
                string info = jePNT ? "PNT" : "Fenix";
                throw new DataException("Chyba při načtení dat z konfigurace ROR (" + info + ").", ex);
            }
            _orgIco = icoOrg;
            _klicRadek = klicOrg;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="klicOrg"></param>
        /// <param name="param"></param>
        public RorOrganizace(int klicOrg, bool param = false)
        {
            // Loads the id, IČ and name items with the given suffix from sau_uziv_nast only; the
            // parent and divider items are not read. Example: klicOrg 42 reads ror_org_id_42,
            // ror_org_ic_42 and ror_org_nazev_42. A missing item returns early and leaves
            // _klicRadek at 0, and SeznamOrganizaci still adds such an object to its list. Other
            // errors are rethrown as DataException.
            string polozkaNazev = string.Empty;
            _jeNadrizena = false;
            try
            {
                DataConnector dataConn = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.Sdruzeny);
                OleDbCommand dataCmd = dataConn.GetNewCommand();

                //********** načtení ID **********
                polozkaNazev = "ror_org_id_" + klicOrg.ToString();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky = ?";
                DataTable dataTbl = dataConn.GetData(dataCmd);
                if (dataTbl.Rows.Count == 0)
                {
                    return;
                }
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    _orgId = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                    // JeNadrizena comes only from a leading minus on the stored id. For example,
                    // "-100" gives _orgId "100" and true.
                    if (_orgId.IndexOf("-") == 0)
                    {
                        _jeNadrizena = true;
                        int idOrgInt = 0;
                        int.TryParse(_orgId.Trim(), out idOrgInt);
                        _orgId = (-1 * idOrgInt).ToString().Trim();
                    }
                }
                dataCmd.Dispose();
                dataTbl.Dispose();
                //********** načtení IČ **********
                polozkaNazev = "ror_org_ic_" + klicOrg.ToString();
                dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                dataTbl = dataConn.GetData(dataCmd);
                if (dataTbl.Rows.Count == 0)
                {
                    return;
                }
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    _orgIco = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                }
                dataCmd.Dispose();
                dataTbl.Dispose();
                //********** načtení Nazev **********
                polozkaNazev = "ror_org_nazev_" + klicOrg.ToString();
                dataCmd = dataConn.GetNewCommand();
                dataCmd.CommandType = CommandType.Text;
                dataCmd.Parameters.Add("@polozkaNazev", OleDbType.VarChar).Value = polozkaNazev;
                dataCmd.CommandText = "SELECT * from sau_uziv_nast WHERE nazev_polozky =?";
                dataTbl = dataConn.GetData(dataCmd);
                if (dataTbl.Rows.Count == 0)
                {
                    return;
                }
                for (int row = 0; row < dataTbl.Rows.Count; row++)
                {
                    _orgNazev = Convert.ToString(dataTbl.Rows[row]["hodnota_polozky"]);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky činností", ex);
            }
            _klicRadek = klicOrg;
        }

        /// <summary>
        /// Constructor
        /// </summary>
        public RorOrganizace()
        {
            // Prepares an empty organisation for the service calls: two blank address objects and
            // six CFG entries, each with a six-slot Color array. SeznamOrganizaciWsRor can then
            // copy into fixed slots, and UlozitNovyZaznamWsRor can read the first CFG entry
            // without a null check. The key starts at 0, so Ulozit on such an object inserts a new
            // record.
            _orgIco = _orgId = null;
            _orgNazev = null;
            this._orgAdresy = new GetOrganizationsResponseOrganizationAddress[2];
            for (int ia = 0; ia < this._orgAdresy.Length; ia++)
            {
                this._orgAdresy[ia] = new GetOrganizationsResponseOrganizationAddress();
            }
            this._orgConfigArr = new GetOrganizationsResponseOrganizationCFG[6];
            for (int ia = 0; ia < this._orgConfigArr.Length; ia++)
            {
                this._orgConfigArr[ia] = new GetOrganizationsResponseOrganizationCFG();
                this._orgConfigArr[ia].Color = new string[6];
            }
            _klicRadek = 0;
            _jeNadrizena = false;
        }
    }
}
