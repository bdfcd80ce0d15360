/*
 * Static helpers for a WPF connector that edits files, reads settings from the connector database
 * and prepares dispatch requests for the AVA connector API. Editing writes in-memory content to a
 * temporary file, opens it in its associated application, waits until the editor releases it,
 * reads it back and removes the temporary file. Dispatch preparation runs once per checked
 * addressee: it publishes the subject and its addresses through FenixRepository, builds a subject
 * model for a synchronous PublishSubjectAsync call, reads back the unique ids stored meanwhile and
 * turns them into one FenixDispatchCreateRequestModel. ShowModal relies on WindowManager's
 * registry to keep one dialog per window type and to disable the owner window while a dialog runs.
 * ApiExceptionHelper turns an API error body into a Czech message box, ProgressHelper keeps a
 * progress window on its own STA thread, and DpiHelper wraps the SHCore DPI calls.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows;
using System.Windows.Input;
using System.Windows.Media.Animation;
using System.Windows.Threading;
using System.Windows.Interop;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using ASOL.FenixAvaConnector.Contracts.Exceptions;
using ASOL.FenixAvaConnector.Client;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Microsoft.EntityFrameworkCore;
using Pathoschild.Http.Client;
using Newtonsoft.Json;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    /// <summary>
    /// Pomocné metody pro otevření souboru v editoru a obnovu binárních dat v databázi po jeho úpravě.
    /// </summary>
    public static class Extensions
    {
        /// <summary>
        /// Otevře zdrojový soubor v asociované aplikaci, počká na jeho zavření a vrátí aktualizovaný binární obsah.
        /// </summary>
        /// <param name="sourceFileName">Absolutní cesta ke zdrojovému souboru.</param>
        /// <returns>Pole bajtů se stávajícím nebo upraveným obsahem souboru v závislosti na tom, zda jej uživatel uložil.</returns>
        /// <exception cref="System.IO.FileNotFoundException">Je vyvolána, pokud zadaný soubor neexistuje.</exception>
        /// <exception cref="System.InvalidOperationException">Je vyvolána při chybě spuštění editoru.</exception>
        public static byte[] OpenAndWaitForFileEdit(string sourceFileName)
        {
            // A missing file is reported at once as FileNotFoundException, before any application
            // is launched and before anything is read.
            if (File.Exists(sourceFileName))
            {
                // The Process object is disposed right after the wait. The lock-wait loop below
                // works on the file itself and does not need the process handle.
                using (var process = new Process())
                {
                    // The document path goes into FileName. With UseShellExecute enabled, the
                    // shell opens it with the application registered for its extension, so a
                    // ".docx" path opens in the program associated with ".docx".
                    process.StartInfo.FileName = sourceFileName;
                    // Without shell execution, Start would try to run the document itself as an
                    // executable and fail for ordinary data files.
                    process.StartInfo.UseShellExecute = true;

                    try
                    {
                        // WaitForExit only tracks the process started here; if the shell hands the
                        // file to an editor instance that is already running, no process is started
                        // or it ends at once, and the wait below for the editor to let go of the file
                        // covers the edit.
                        if (process.Start())
                            process.WaitForExit();//ceka na konec editace souboru, pokud uzivatel neulozi nic se ani nestane
                    }
                    catch (System.Exception ex)
                    {
                        // Any launch failure, such as an extension with no associated application,
                        // is rethrown as InvalidOperationException with the original exception as
                        // inner exception.
                        throw new System.InvalidOperationException($"Nepodařilo se otevřít soubor '{sourceFileName}' v asociované aplikaci.", ex);
                    }
                }
                
                // Both the wait for the editor to release the file and the final read are covered
                // by one catch, which turns every failure into an IOException.
                try
                {
                    // An editor that holds the file open is waited for until it closes the file.
                    while (true)
                    {
                        // Opening with FileShare.None succeeds only when no other handle is open
                        // on the file. The handle is released at once and the loop ends. While an
                        // IOException occurs and the file still exists, the loop sleeps 500 ms and
                        // tries again, with no time limit. If the file has disappeared, the filter
                        // fails and the exception reaches the outer catch.
                        try { using (File.Open(sourceFileName, FileMode.Open, FileAccess.Read, FileShare.None)) break; }
                        catch (IOException) when (File.Exists(sourceFileName)) { Thread.Sleep(500); }
                    }
                    // The whole file is read after the editor lets go of it. The result is the
                    // same bytes if the user saved nothing, so a caller that needs to know whether
                    // anything changed must compare the content.
                    return File.ReadAllBytes(sourceFileName);
                }
                catch (System.Exception ex)
                {
                    // A read failure after the editor closes, such as the file having been removed,
                    // is reported as IOException so callers can tell it apart from the launch
                    // failure above.
                    throw new System.IO.IOException($"Nepodařilo se načíst obsah souboru '{sourceFileName}' po jeho úpravě.", ex);
                }
            }
            // Reached only when the existence check at the top fails. The path is passed as
            // FileName on the exception.
            throw new System.IO.FileNotFoundException("Soubor nenalezen.", sourceFileName);
        }

        /// <summary>
        /// Otevře obsah dodaný v paměti jako dočasný soubor, zpřístupní jej k editaci a po dokončení operace vrátí výsledný binární obsah.
        /// </summary>
        /// <param name="sourceFileContent">Binární data souboru, který se má otevřít.</param>
        /// <param name="originalFileExtension">Přípona původního souboru včetně tečky.</param>
        /// <returns>Pole bajtů s aktuálním nebo upraveným obsahem souboru.</returns>
        public static byte[] OpenAndWaitForFileEdit(byte[] sourceFileContent, string originalFileExtension)
        {
            // Every call shares one "Fenix" subfolder under the user's temp path. The cleanup
            // below removes that folder only when it is empty.
            var tempDirPath = Path.Combine(Path.GetTempPath(), "Fenix");
            // A fresh GUID keeps concurrent edits from colliding. The extension is appended as
            // given: ".pdf" yields "<guid>.pdf", but "pdf" without the dot yields "<guid>pdf",
            // which has no extension and so no associated application.
            var sourceFilename = Path.Combine(tempDirPath, $"{Guid.NewGuid()}{originalFileExtension}");
            // The finally block runs whether the edit succeeds or throws, so the temporary copy
            // does not outlive the call in either case.
            try {
                // The folder is created on demand because an earlier call's cleanup may have
                // deleted it once it was empty.
                if (!Directory.Exists(tempDirPath))
                {
                    Directory.CreateDirectory(tempDirPath);
                }
                // The in-memory content is written in full, replacing nothing, because the GUID
                // name is new.
                File.WriteAllBytes(sourceFilename, sourceFileContent);

                // Delegates to the path overload. Its FileNotFoundException,
                // InvalidOperationException or IOException reaches the caller after the cleanup
                // has run.
                return OpenAndWaitForFileEdit(sourceFilename);
            }
            finally
            {
                // The temporary copy is deleted only if it exists, so a failed write does not
                // cause a second exception here.
                if (File.Exists(sourceFilename)) {
                    File.Delete(sourceFilename);
                }

                // The folder is removed only when it holds no files. A concurrent edit whose
                // temporary file is still open keeps the folder alive.
                if (Directory.Exists(tempDirPath) && Directory.GetFiles(tempDirPath).Length == 0)
                {
                    Directory.Delete(tempDirPath);
                }
            }
        }

        /// <summary>
        /// Uloží upravený binární obsah souboru do databáze.
        /// </summary>
        /// <param name="_dbContext">Kontext databáze pro přístup k tabulce souborů.</param>
        /// <param name="fenixSouborId">Identifikátor souboru v databázi.</param>
        /// <param name="sourceFileContent">Nový binární obsah, který se má uložit.</param>
        /// <returns><c>true</c>, pokud je nový obsah úspěšně aktualizován, v opačném případě <c>false</c>.</returns>
        public static bool SaveFileToDatabase(KonektorDbContext _dbContext, int fenixSouborId, byte[] sourceFileContent)
        {
            // Any exception from UpdateFenixSoubor is swallowed and reported as false, so callers
            // learn only success or failure, not the reason.
            try
            {
                // Writes the new content for the row with the given id. The return value of the
                // update is not inspected; reaching the next statement counts as success.
                FenixRepository.UpdateFenixSoubor(_dbContext, fenixSouborId, sourceFileContent);
                return true;
            }
            catch
            {
            }
            // Reached only through the empty catch above.
            return false;
        }

        /// <summary>
        /// Vyhledá nastavení majitele spisové služby podle zadaného IČO v databázi.
        /// </summary>
        /// <param name="dbContext">Kontext databáze s nastavením majitelů.</param>
        /// <param name="ico">Identifikační číslo organizace.</param>
        /// <returns>Odpovídající položka <see cref="NastaveniMajitel"/> nebo <c>null</c>, pokud není nalezena.</returns>
        public static NastaveniMajitel? VratNastaveniMajitele(KonektorDbContext dbContext, decimal ico)
        {
            // Loads every owner-setting row into the context before the lookup.
            dbContext.NastaveniMajitelu.Load();
            // Matches on the exact decimal IČO. If several rows share it, the first row returned
            // by the query wins, since no ordering is applied.
            var majitel = dbContext.NastaveniMajitelu.FirstOrDefault(where => where.Ico == ico);

            // Null means no owner setting carries this IČO.
            if (majitel != null)
                return majitel;

            return null;
        }

        /// <summary>
        /// Vrátí aktivní nastavení aplikace pro daný vlastník a úlohu, včetně informací o vybraném spisovém plánu.
        /// </summary>
        /// <param name="dbContext">Kontext databáze s nastavením aplikací.</param>
        /// <param name="aplname">Název aplikace nebo úlohy určující typ nastavení.</param>
        /// <param name="ico">IČO majitele nastavení.</param>
        /// <param name="zdroj_id">Identifikátor firmy jako zdroje nastavení.</param>
        /// <param name="zdroj_name">Volitelný název zdroje.</param>
        /// <param name="zdroj_typ">Typ zdroje nastavení používaný uživateli.</param>
        /// <returns>Odpovídající položka <see cref="NastaveniAplikace"/> nebo <c>null</c>, pokud aktuální nastavení neexistuje.</returns>
        public static NastaveniAplikace? VratNastaveniAplikace(KonektorDbContext dbContext, string aplname, decimal ico, int zdroj_id, string zdroj_name, int zdroj_typ)
        {
            // An empty application name skips every database access and yields null.
            if (aplname != "")
            {
                EnFenixZdrojTyp zdrojTyp;
                // The numeric source type is mapped to its enum first, because the owner-setting
                // query below compares against the enum value.
                zdrojTyp = TypZdrojConvertor.GetZdrojTyp(zdroj_typ);

                // An anonymous type collects the search state. Each "with" expression creates a
                // new copy with one member replaced, so each later lambda reads the values
                // captured up to that step.
                var hledani = new
                {
                    ico,
                    NastaveniMajitel = default(NastaveniMajitel),
                    zdroj_id,
                    VybranyVlastnik = default(NastaveniVlastnik)
                };

                // The task enum derived from the application name is the second key of the
                // owner-setting lookup.
                EnUloha uloha = AplnameConvertor.GetUloha(aplname);

                //dotahnuti majitel
                dbContext.NastaveniMajitelu.Load();

                // The lambda reads hledani.ico from the value of hledani at the time the query runs, which
                // still holds the IČO passed in.
                hledani = hledani with { NastaveniMajitel = dbContext.NastaveniMajitelu.FirstOrDefault(where => where.Ico == hledani.ico) };

                // The lookup is a chain of three steps: owner by IČO, owner setting by owner, task
                // and source, then application setting by the id stored on the owner setting. A
                // miss at any step ends in the final null.
                if (hledani.NastaveniMajitel != null)
                {
                    // The owner-setting rows are loaded only after an owner has been found.
                    dbContext.NastaveniVlastnik.Load();

                    // For Ess_Accounting, the source id is not part of the match, so with zdroj_id
                    // 7 a row whose ZdrojId is 3 still matches. For every other source type,
                    // ZdrojId must equal zdroj_id as well.
                    if (zdrojTyp == EnFenixZdrojTyp.Ess_Accounting)
                        hledani = hledani with { VybranyVlastnik = dbContext.NastaveniVlastnik.FirstOrDefault(where => where.NastaveniMajitelId == hledani.NastaveniMajitel.Id && where.Uloha == uloha && where.ZdrojTyp == zdrojTyp) };
                    else
                        hledani = hledani with { VybranyVlastnik = dbContext.NastaveniVlastnik.FirstOrDefault(where => where.NastaveniMajitelId == hledani.NastaveniMajitel.Id && where.Uloha == uloha && where.ZdrojTyp == zdrojTyp && where.ZdrojId == hledani.zdroj_id) };

                    // A missing owner setting for this task and source gives null, even when the
                    // owner itself exists.
                    if (hledani.VybranyVlastnik != null)
                    {
                        // Include makes the linked SpisovyPlan arrive together with the setting,
                        // so callers can read the selected filing plan from the returned object.
                        dbContext.NastaveniAplikace.Load();
                        var nast = dbContext.NastaveniAplikace.Include(c => c.SpisovyPlan).FirstOrDefault(where => where.Id == hledani.VybranyVlastnik.NastaveniAppId);
                        if (nast != null)
                        {
                            // PraceSeSpisem is stored as an integer. It is cast to
                            // EnPraceSeSpisem, and that enum value's description becomes the
                            // display name set on the returned entity.
                            nast.PraceSeSpisemNazev = EnumConvertor.GetDescription((EnPraceSeSpisem)nast.PraceSeSpisem);
                            return nast;
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Připraví seznam požadavků na výpravu dokumentu pro jednotlivé příjemce včetně případného importu subjektů a příloh.
        /// </summary>
        /// <param name="_dbContext">Kontext databáze pro čtení a ukládání souborů.</param>
        /// <param name="dokument">Identifikátor dokumentu předávaného k výpravě.</param>
        /// <param name="adresatSubjektu">Kolekce adresátů vybraných v tabulce subjektů.</param>
        /// <param name="fenixIco">IČO aktuálního organizačního celku.</param>
        /// <param name="nastaveniMajitel">Nastavení majitele spisové služby z databáze.</param>
        /// <param name="nastaveni">Data z pohledu VyprSoub2 se zdrojem dokumentu v případě konektoru z DMS.</param>
        /// <param name="createFenixAvaConnectorClientOptions">Klient rozhraní Ava Connector pro spisovou službu Fénix.</param>
        /// <param name="pocetSouboru">Počet souborů v přílohách dokumentu.</param>
        /// <returns>Seznam požadavků <see cref="FenixDispatchCreateRequestModel"/> připravených k odeslání nebo <c>null</c>, pokud nejsou zadáni adresáti.</returns>
        public static List<FenixDispatchCreateRequestModel>? VratFenixDispatchCreateRequestModel(KonektorDbContext _dbContext, int dokument, ObservableCollection<AdresatSubjektu> adresatSubjektu, decimal fenixIco, NastaveniMajitel nastaveniMajitel, VysledekStatusEssForm nastaveni, FenixAvaConnectorClient createFenixAvaConnectorClientOptions, int pocetSouboru)
        {
            // One context per call holds the organisation IČO. Every addressee context points to
            // it, and every repository call and IČO-filtered query below uses it.
            var vypravaKontext = new VypravaKontext
            {
                fenixIco = fenixIco
            };
            // Requests are collected in addressee order. When addressees exist but none qualify,
            // the result is an empty list rather than null.
            var lstcreateRequestModel = new List<FenixDispatchCreateRequestModel>();
            if (adresatSubjektu != null)
            {
                // Each pass handles one addressee. Any skip condition ends that pass before the
                // request is added, while the database writes already done for the addressee
                // remain.
                for (int i = 0; i < adresatSubjektu.Count; i++)
                {
                    // The per-addressee context starts with the dispatch-method id from the row.
                    // The publish results are added to it as the pass goes on.
                    var adresatKontext = new AdresatKontext
                    {
                        vypravaKontext = vypravaKontext,
                        zpusobVypraveni = adresatSubjektu[i].ZpusobVypraveniId
                    };

                    // The subject model is filled with up to four address entries: delivery,
                    // permanent, email and data box. These go to PublishSubjectAsync later in the
                    // pass.
                    var FenixSubjectModel = new FenixSubjectModelPublish();
                    FenixSubjectModel.SubjectAddressesToCreate = new List<FenixSubjectAddressModelCreateRequest>();

                    // This flag decides whether the delivery address (AdresaKomplet) is published
                    // and used as the address text. When it stays false, the permanent address
                    // text is used.
                    var zamerovanaAdresaVypraveni = false;
                    // Unchecked rows and rows without a dispatch method are skipped before any
                    // repository call, so nothing is stored for them.
                    if (!adresatSubjektu[i].Check) //uzivatel nezvolil vypravu
                        continue;

                    if (adresatKontext.zpusobVypraveni == 0) //uzivatel nevybral zpusob vypraveni
                        continue;

                    // This local holds the address kind the user chose (delivery, permanent, email
                    // or data box). The dispatch-method id lives separately in
                    // adresatKontext.zpusobVypraveni.
                    var zpusobVypraveni = adresatSubjektu[i].AdresaVypraveni;

                    // Rules: a delivery-address dispatch always uses the delivery address, and an
                    // email or data-box dispatch uses it only when AdresaKomplet differs from "".
                    // A permanent-address dispatch leaves the flag false.
                    if (zpusobVypraveni == EnAdresaVypraveni.Dorucovaci)
                        zamerovanaAdresaVypraveni = true;
                    if (zpusobVypraveni == EnAdresaVypraveni.EmailDoPrijeti || zpusobVypraveni == EnAdresaVypraveni.DatovaZpravaDoDoruceni)
                    {
                        //pouze adresy dorucovaci muzou byt prazdne
                        if (adresatSubjektu[i].AdresaKomplet != "")
                            zamerovanaAdresaVypraveni = true;
                    }

                    // The flag is true only for a value with non-whitespace characters. A null
                    // Email passes the "" check, but the null-conditional Trim then yields null,
                    // so the flag stays false.
                    var emailPresent = false;
                    if (adresatSubjektu[i].Email != "")
                        emailPresent = !string.IsNullOrWhiteSpace(adresatSubjektu[i].Email?.Trim());

                    // The data-box id follows the same rule as the email: "   " or null leaves
                    // idschPresent false.
                    var idschPresent = false;
                    if (adresatSubjektu[i].IdDb != "")
                        idschPresent = !string.IsNullOrWhiteSpace(adresatSubjektu[i].IdDb?.Trim());

                    // An address id of 0 means no address; for example Adresa = 0 gives
                    // dorucovaciAdresaPresent = false and skips delivery-address dispatch.
                    var dorucovaciAdresaPresent = adresatSubjektu[i].Adresa != 0;
                    // A permanent address counts as present when its id is non-zero, the same rule
                    // as for the delivery address.
                    var trvalaAdresaPresent = adresatSubjektu[i].AdresaTrvala != 0;

                    // See if message delivery is requested, but mail box ID is empty
                    if (zpusobVypraveni == EnAdresaVypraveni.EmailDoPrijeti && emailPresent == false)
                        continue;

                    // See if message delivery is requested, but DS ID is empty
                    if (zpusobVypraveni == EnAdresaVypraveni.DatovaZpravaDoDoruceni && idschPresent == false)
                        continue;

                    // A permanent-address dispatch without a permanent address id is skipped, like
                    // the email and data-box cases above.
                    if (zpusobVypraveni == EnAdresaVypraveni.Trvala && trvalaAdresaPresent == false)
                        continue;

                    // See if delivery is requested, but delivery address is empty
                    if (zpusobVypraveni == EnAdresaVypraveni.Dorucovaci && dorucovaciAdresaPresent == false)
                        continue;

                    // The display name is ObchodniNazev when it differs from "". Otherwise it is
                    // title, first name and surname joined by single spaces.
                    String nazevAdr = string.Empty;
                    if (adresatSubjektu[i].ObchodniNazev != "")
                        nazevAdr = adresatSubjektu[i].ObchodniNazev;
                    else
                        nazevAdr = adresatSubjektu[i].TitulPred + " " + adresatSubjektu[i].Jmeno + " " + adresatSubjektu[i].Prijmeni;
                    // Only the ends are trimmed. TitulPred "", Jmeno "X", Prijmeni "Y" gives " X
                    // Y", which becomes "X Y". TitulPred "Ing.", Jmeno "", Prijmeni "Y" gives
                    // "Ing.  Y", and the inner double space stays.
                    if (nazevAdr != string.Empty)
                        nazevAdr = nazevAdr.Trim();

                    // The address text stored with the shipment is the complete delivery address
                    // or the complete permanent address, depending on the flag computed above.
                    string adresaAdr = string.Empty;
                    if (zamerovanaAdresaVypraveni)
                        adresaAdr = adresatSubjektu[i].AdresaKomplet;
                    else
                        adresaAdr = adresatSubjektu[i].AdresaKompletTrvala;
                    // For email and data-box dispatch with a value present, the address text
                    // becomes the email address or the data-box id, replacing the postal text
                    // chosen just above.
                    if (zpusobVypraveni == EnAdresaVypraveni.EmailDoPrijeti & emailPresent)
                        adresaAdr = adresatSubjektu[i].Email;
                    if (zpusobVypraveni == EnAdresaVypraveni.DatovaZpravaDoDoruceni & idschPresent)
                        adresaAdr = adresatSubjektu[i].IdDb;

                    // The four slots start as empty objects and are replaced by publish results
                    // only in the branches that run. A slot whose branch is skipped stays
                    // non-null, so later null checks on it pass.
                    adresatKontext.publishNewEssAdresaVazbaDorucovaci = new EssAdresaVazba();
                    adresatKontext.publishNewEssAdresaVazbaTrvala = new EssAdresaVazba();
                    adresatKontext.publishNewEssAdresaEmail = new EssAdresa();
                    adresatKontext.publishNewEssAdresaDs = new EssAdresa();
                    // These unique ids stay null unless PublishSubjectAsync reports success. A
                    // null id becomes "" when it is written into the dispatch request.
                    Guid? subjektVazbaUid = null;
                    Guid? adresaVazbaDorucovaciUid = null;
                    Guid? adresaVazbaTrvalaUid = null;
                    Guid? adresaMailUid = null;
                    Guid? adresaDatoveSchranceUid = null;

                    // subject
                    adresatKontext.publishNewEssSubjektVazba = FenixRepository.PublishNewEssSubjekt(_dbContext, adresatSubjektu[i], adresatKontext.vypravaKontext.fenixIco);
                    // subject class
                    EssSubjekt? essSubject = null;

                    // The subject row is needed only to choose the postal address type codes
                    // below. Without it, both address kinds fall back to "POST".
                    if (adresatKontext.publishNewEssSubjektVazba != null)
                    {
                        if (adresatKontext.publishNewEssSubjektVazba.idSubjekt != null)
                        {
                            // This lookup has no IČO filter; the later lookup for the recipient id
                            // adds one.
                            essSubject = _dbContext.EssSubjekt.Where(where => where.Id == adresatKontext.publishNewEssSubjektVazba.idSubjekt).FirstOrDefault();
                        }
                    }

                    // adresa doručovací
                    FenixSubjectAddressModelCreate FenixSubjectAddressModelCreate = null;

                    // The delivery address is published only when the flag is set. A
                    // permanent-address dispatch with a filled delivery address therefore does not
                    // send that delivery address to the API.
                    if (zamerovanaAdresaVypraveni)
                    {
                        // Passes the delivery address id and the Dorucovaci kind. The returned
                        // link's IdAdresa points to the stored EssAdresa row.
                        adresatKontext.publishNewEssAdresaVazbaDorucovaci = FenixRepository.PublishNewEssAdresa(_dbContext, adresatSubjektu[i], adresatSubjektu[i].Adresa, adresatKontext.publishNewEssSubjektVazba, EnAdresaVypraveni.Dorucovaci, adresatKontext.vypravaKontext.fenixIco);

                        if (adresatKontext.publishNewEssAdresaVazbaDorucovaci != null)
                        {
                            // The model is built only if the linked address row exists. Otherwise
                            // no delivery entry is added to the subject.
                            EssAdresa? essAddress = _dbContext.EssAdresa.Where(where => where.Id == adresatKontext.publishNewEssAdresaVazbaDorucovaci.IdAdresa).FirstOrDefault();

                            if (essAddress != null)
                            {
                                FenixSubjectAddressModelCreate = new FenixSubjectAddressModelCreate();

                                // Whitespace-only or null parts become "", and other parts lose
                                // trailing spaces. The same pattern applies to village part and
                                // street.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].Obec))
                                    FenixSubjectAddressModelCreate.VillageName = adresatSubjektu[i].Obec?.TrimEnd();
                                else
                                    FenixSubjectAddressModelCreate.VillageName = string.Empty;

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].CastObec))
                                    FenixSubjectAddressModelCreate.PartVillageName = adresatSubjektu[i].CastObec?.TrimEnd();
                                else
                                    FenixSubjectAddressModelCreate.PartVillageName = string.Empty;

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].Ulice))
                                    FenixSubjectAddressModelCreate.StreetName = adresatSubjektu[i].Ulice?.TrimEnd();
                                else
                                    FenixSubjectAddressModelCreate.StreetName = string.Empty;

                                // Only a positive orientation number is sent. Null or 0 becomes
                                // "", so 12 is sent as "12" and 0 as "".
                                if (adresatSubjektu[i] is not null && adresatSubjektu[i].CisOrientacni is not null && adresatSubjektu[i].CisOrientacni > 0)
                                    FenixSubjectAddressModelCreate.OrientationNumber = adresatSubjektu[i].CisOrientacni.ToString();
                                else
                                    FenixSubjectAddressModelCreate.OrientationNumber = string.Empty;

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].ZnakCisOrientacni))
                                    FenixSubjectAddressModelCreate.OrientationNumberLetter = adresatSubjektu[i].ZnakCisOrientacni;
                                else
                                    FenixSubjectAddressModelCreate.OrientationNumberLetter = string.Empty;

                                // A foreign address (TypAdresy "Z") with a foreign house number
                                // sends that value. Otherwise Cisdom is used when it is not null.
                                // If neither applies, HouseNumber is left at its default.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].TypAdresy) && adresatSubjektu[i].TypAdresy == "Z" && !string.IsNullOrWhiteSpace(adresatSubjektu[i].CisdomZahranicni))
                                    FenixSubjectAddressModelCreate.HouseNumber = adresatSubjektu[i].CisdomZahranicni.ToString();
                                else if (adresatSubjektu[i].Cisdom != null)
                                    FenixSubjectAddressModelCreate.HouseNumber = adresatSubjektu[i].Cisdom.ToString();

                                // A type that starts with 'E' keeps 'E'; any other value,
                                // including blanks, becomes 'P'. For example "E" gives 'E' and "X"
                                // gives 'P'.
                                if (!string.IsNullOrEmpty(adresatSubjektu[i].TypCislaDomu.Trim()) && adresatSubjektu[i].TypCislaDomu[0] == 'E')
                                    FenixSubjectAddressModelCreate.HouseNumberType = adresatSubjektu[i].TypCislaDomu[0];
                                else
                                    FenixSubjectAddressModelCreate.HouseNumberType = 'P';

                                // Foreign addresses with a foreign postal code send that text;
                                // every other address sends Psc converted to a string.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].TypAdresy) && adresatSubjektu[i].TypAdresy == "Z" && !string.IsNullOrWhiteSpace(adresatSubjektu[i].PscZahranicni))
                                    FenixSubjectAddressModelCreate.PostalCode = adresatSubjektu[i].PscZahranicni;
                                else
                                    FenixSubjectAddressModelCreate.PostalCode = adresatSubjektu[i].Psc.ToString();

                                // Country is set only for foreign addresses with a non-blank
                                // state. Domestic addresses leave it at its default.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].TypAdresy) && adresatSubjektu[i].TypAdresy == "Z" && !string.IsNullOrWhiteSpace(adresatSubjektu[i].Stat))
                                {
                                    FenixSubjectAddressModelCreate.Country = adresatSubjektu[i].Stat;
                                }

                                // Line1 carries the complete address text next to the separate
                                // parts, and Note carries the address remark.
                                FenixSubjectAddressModelCreate.Line1 = adresatSubjektu[i].AdresaKomplet;
                                FenixSubjectAddressModelCreate.Note = adresatSubjektu[i].PoznamkaAdresy;

                                //POST = POST_PERMANENT || POST_COMPANY_MAIN || POST_COMPANY_BRANCH || POST_OFFICE || POST_DELIVERY || POST_TEMPORARY
                                var postTypeCode = "POST";
                                // The delivery address type follows the subject type: 1 or 4 gives
                                // "POST_DELIVERY", while 2, 3, any other value or no subject row
                                // gives "POST".
                                if (essSubject != null)
                                {
                                    //NATURAL, LEGAL, OAW, OVM = 1, 2, 3, 4
                                    if (essSubject.SubjektTyp == 1 || essSubject.SubjektTyp == 4)
                                    {
                                        postTypeCode = "POST_DELIVERY";
                                    }
                                    else if (essSubject.SubjektTyp == 2 || essSubject.SubjektTyp == 3)
                                    {
                                        postTypeCode = "POST";
                                    }
                                }
                                FenixSubjectAddressModelCreate.AddressTypeCode = postTypeCode;

                                // Each entry pairs the local EssAdresa id with its create model,
                                // so the published address can be matched to its local row.
                                FenixSubjectModel.SubjectAddressesToCreate.Add(new FenixSubjectAddressModelCreateRequest() { idEssAdresa = essAddress.Id, createModel = FenixSubjectAddressModelCreate });
                            }
                        }
                    }

                    // adresa trvala
                    if (trvalaAdresaPresent)
                    {
                        // The permanent address is published whenever a permanent address id
                        // exists, whatever the chosen kind. It uses the Trvala kind and the same
                        // subject link.
                        adresatKontext.publishNewEssAdresaVazbaTrvala = FenixRepository.PublishNewEssAdresa(_dbContext, adresatSubjektu[i], adresatSubjektu[i].AdresaTrvala, adresatKontext.publishNewEssSubjektVazba, EnAdresaVypraveni.Trvala, adresatKontext.vypravaKontext.fenixIco);

                        if (adresatKontext.publishNewEssAdresaVazbaTrvala != null)
                        {
                            // As with the delivery address, the entry is built only when the
                            // linked EssAdresa row is found.
                            EssAdresa? essAddress = _dbContext.EssAdresa.Where(where => where.Id == adresatKontext.publishNewEssAdresaVazbaTrvala.IdAdresa).FirstOrDefault();

                            if (essAddress != null)
                            {
                                FenixSubjectAddressModelCreate = new FenixSubjectAddressModelCreate();

                                // Field mapping mirrors the delivery address, but reads the Trvala
                                // columns for each part.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].ObecTrvala))
                                    FenixSubjectAddressModelCreate.VillageName = adresatSubjektu[i].ObecTrvala?.TrimEnd();
                                else
                                    FenixSubjectAddressModelCreate.VillageName = string.Empty;

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].CastObecTrvala))
                                    FenixSubjectAddressModelCreate.PartVillageName = adresatSubjektu[i].CastObecTrvala?.TrimEnd();
                                else
                                    FenixSubjectAddressModelCreate.PartVillageName = string.Empty;

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].UliceTrvala))
                                    FenixSubjectAddressModelCreate.StreetName = adresatSubjektu[i].UliceTrvala?.TrimEnd();
                                else
                                    FenixSubjectAddressModelCreate.StreetName = string.Empty;

                                // A positive permanent orientation number is sent as text; null or
                                // 0 becomes "".
                                if (adresatSubjektu[i].CisOrientacniTrvala != null && adresatSubjektu[i].CisOrientacniTrvala > 0)
                                    FenixSubjectAddressModelCreate.OrientationNumber = adresatSubjektu[i].CisOrientacniTrvala.ToString();
                                else
                                    FenixSubjectAddressModelCreate.OrientationNumber = string.Empty;

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].ZnakCisOrientacniTrvala))
                                    FenixSubjectAddressModelCreate.OrientationNumberLetter = adresatSubjektu[i].ZnakCisOrientacniTrvala;
                                else
                                    FenixSubjectAddressModelCreate.OrientationNumberLetter = string.Empty;

                                // The house number uses the foreign value for a "Z" address and
                                // CisdomTrvala otherwise, or stays unset if neither is available.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].TypAdresyTrvala) && adresatSubjektu[i].TypAdresyTrvala == "Z" && !string.IsNullOrWhiteSpace(adresatSubjektu[i].CisdomZahranicniTrvala))
                                    FenixSubjectAddressModelCreate.HouseNumber = adresatSubjektu[i].CisdomZahranicniTrvala.ToString();
                                else if (adresatSubjektu[i].CisdomTrvala != null)
                                    FenixSubjectAddressModelCreate.HouseNumber = adresatSubjektu[i].CisdomTrvala.ToString();

                                // Unlike the delivery address, this value is not trimmed first, so
                                // " E" has a leading space as its first character and gives 'P'.
                                if (!string.IsNullOrEmpty(adresatSubjektu[i].TypCislaDomuTrvala) && adresatSubjektu[i].TypCislaDomuTrvala[0] == 'E')
                                    FenixSubjectAddressModelCreate.HouseNumberType = adresatSubjektu[i].TypCislaDomuTrvala[0];
                                else
                                    FenixSubjectAddressModelCreate.HouseNumberType = 'P';

                                // Postal code and country follow the same foreign-address rule as
                                // the delivery address, reading the Trvala columns.
                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].TypAdresyTrvala) && adresatSubjektu[i].TypAdresyTrvala == "Z" && !string.IsNullOrWhiteSpace(adresatSubjektu[i].PscZahranicniTrvala))
                                    FenixSubjectAddressModelCreate.PostalCode = adresatSubjektu[i].PscZahranicniTrvala;
                                else
                                    FenixSubjectAddressModelCreate.PostalCode = adresatSubjektu[i].PscTrvala.ToString();

                                if (!string.IsNullOrWhiteSpace(adresatSubjektu[i].TypAdresyTrvala) && adresatSubjektu[i].TypAdresyTrvala == "Z" && !string.IsNullOrWhiteSpace(adresatSubjektu[i].StatTrvala))
                                {
                                    FenixSubjectAddressModelCreate.Country = adresatSubjektu[i].StatTrvala;
                                }

                                // Line1 and Note come from the permanent complete address and the
                                // permanent address remark.
                                FenixSubjectAddressModelCreate.Line1 = adresatSubjektu[i].AdresaKompletTrvala;
                                FenixSubjectAddressModelCreate.Note = adresatSubjektu[i].PoznamkaAdresyTrvala;

                                //POST = POST_PERMANENT || POST_COMPANY_MAIN || POST_COMPANY_BRANCH || POST_OFFICE || POST_DELIVERY || POST_TEMPORARY
                                string postTypeCode = "POST";
                                // The permanent address type follows the subject type: 1 or 4
                                // gives "POST_PERMANENT", 2 or 3 gives "POST_COMPANY_MAIN", and
                                // otherwise it stays "POST".
                                if (essSubject != null)
                                {
                                    //NATURAL, LEGAL, OAW, OVM = 1, 2, 3, 4
                                    if (essSubject.SubjektTyp == 1 || essSubject.SubjektTyp == 4)
                                    {
                                        postTypeCode = "POST_PERMANENT";
                                    }
                                    else if (essSubject.SubjektTyp == 2 || essSubject.SubjektTyp == 3)
                                    {
                                        postTypeCode = "POST_COMPANY_MAIN";
                                    }
                                }
                                FenixSubjectAddressModelCreate.AddressTypeCode = postTypeCode;

                                // Added after any delivery entry, so a subject can carry both
                                // postal addresses in one publish call.
                                FenixSubjectModel.SubjectAddressesToCreate.Add(new FenixSubjectAddressModelCreateRequest() { idEssAdresa = essAddress.Id, createModel = FenixSubjectAddressModelCreate });
                            }
                        }
                    }

                    // emailAdresa
                    if (emailPresent)
                    {
                        // The email address is published whenever a usable email exists, even when
                        // dispatch goes by post. It passes the permanent address id and the
                        // EmailDoPrijeti kind.
                        adresatKontext.publishNewEssAdresaEmail = FenixRepository.PublishNewEssAdresaEmail(_dbContext, adresatSubjektu[i], adresatSubjektu[i].AdresaTrvala, adresatKontext.publishNewEssSubjektVazba, EnAdresaVypraveni.EmailDoPrijeti, adresatKontext.vypravaKontext.fenixIco);
                        if (adresatKontext.publishNewEssAdresaEmail != null)
                        {
                            FenixSubjectAddressModelCreate = new FenixSubjectAddressModelCreate();
                            // The email entry carries only the address and the type code; none of
                            // the postal fields are set.
                            FenixSubjectAddressModelCreate.Email = adresatSubjektu[i].Email;
                            //EMAIL = EMAIL || ELECTRONIC || MESSAGE_DELIVERY || MESSAGE_PAYMENT
                            FenixSubjectAddressModelCreate.AddressTypeCode = "ELECTRONIC";

                            // The returned object is an EssAdresa, so its own Id is used directly.
                            // There is no separate link to resolve.
                            FenixSubjectModel.SubjectAddressesToCreate.Add(new FenixSubjectAddressModelCreateRequest() { idEssAdresa = adresatKontext.publishNewEssAdresaEmail.Id, createModel = FenixSubjectAddressModelCreate });
                        }
                    }

                    // DatoveSchranky
                    if (idschPresent)
                    {
                        // The data-box id is published whenever it is present, with the
                        // DatovaZpravaDoDoruceni kind.
                        adresatKontext.publishNewEssAdresaDs = FenixRepository.PublishNewEssAdresaDs(_dbContext, adresatSubjektu[i], adresatSubjektu[i].AdresaTrvala, adresatKontext.publishNewEssSubjektVazba, EnAdresaVypraveni.DatovaZpravaDoDoruceni, adresatKontext.vypravaKontext.fenixIco);
                        if (adresatKontext.publishNewEssAdresaDs != null)
                        {
                            FenixSubjectAddressModelCreate = new FenixSubjectAddressModelCreate();
                            // The data-box entry carries only the data-box id and the "DATA" type
                            // code.
                            FenixSubjectAddressModelCreate.DataBoxNumber = adresatSubjektu[i].IdDb;
                            //DATA = DATA || MESSAGE_SERVICE
                            FenixSubjectAddressModelCreate.AddressTypeCode = "DATA";

                            FenixSubjectModel.SubjectAddressesToCreate.Add(new FenixSubjectAddressModelCreateRequest() { idEssAdresa = adresatKontext.publishNewEssAdresaDs.Id, createModel = FenixSubjectAddressModelCreate });
                        }
                    }

                    // For postal kinds, the first value holds the address-link id and the second
                    // the address row id. Email and data-box dispatch set only the address row id.
                    int? publishNewEssAdresaVazbaId = default(int?);
                    int? publishNewEssAdresaUid = default(int?);

                    //prirazeni adresaid pro e-emaily a datové schránky
                    if (zpusobVypraveni == EnAdresaVypraveni.EmailDoPrijeti)
                    {
                        if (adresatKontext.publishNewEssAdresaEmail != null)
                        {
                            // For email dispatch, the shipment points straight at the published
                            // email address row.
                            publishNewEssAdresaUid = adresatKontext.publishNewEssAdresaEmail.Id;
                        }
                    }

                    if (zpusobVypraveni == EnAdresaVypraveni.DatovaZpravaDoDoruceni)
                    {
                        if (adresatKontext.publishNewEssAdresaDs != null)
                        {
                            // For data-box dispatch, the shipment points at the published data-box
                            // address row.
                            publishNewEssAdresaUid = adresatKontext.publishNewEssAdresaDs.Id;
                        }
                    }

                    if (zpusobVypraveni == EnAdresaVypraveni.Trvala)
                    {
                        if (adresatKontext.publishNewEssAdresaVazbaTrvala != null)
                        {
                            // The link id is stored, then the address row is looked up under the
                            // organisation IČO. If no row matches that IČO, the address id stays
                            // null.
                            publishNewEssAdresaVazbaId = adresatKontext.publishNewEssAdresaVazbaTrvala.Id;
                            //musi se pozadat o id adresy, vazba ma id adresa vazba
                            var adr = _dbContext.EssAdresa.Where(where => where.Id == adresatKontext.publishNewEssAdresaVazbaTrvala.IdAdresa && where.IcoMajitele == adresatKontext.vypravaKontext.fenixIco).FirstOrDefault();
                            if (adr != null)
                                publishNewEssAdresaUid = adr.Id;
                        }
                    }

                    //adresa dorucovaci
                    if (zpusobVypraveni == EnAdresaVypraveni.Dorucovaci)
                    {
                        if (adresatKontext.publishNewEssAdresaVazbaDorucovaci != null)
                        {
                            // The delivery case mirrors the permanent one, using the delivery link
                            // instead.
                            publishNewEssAdresaVazbaId = adresatKontext.publishNewEssAdresaVazbaDorucovaci.Id;
                            //musi se pozadat o id adresy, vazba ma id adresa vazba
                            var adr = _dbContext.EssAdresa.Where(where => where.Id == adresatKontext.publishNewEssAdresaVazbaDorucovaci.IdAdresa && where.IcoMajitele == adresatKontext.vypravaKontext.fenixIco).FirstOrDefault();
                            if (adr != null)
                                publishNewEssAdresaUid = adr.Id;
                        }
                    }

                    //uložení do zásílkovny
                    if (nastaveni.NastaveniESSSParametry.EssDokument != null)
                    {
                        // Runs only when the source parameters name a document. It takes exactly
                        // the arguments of PublishNewEssZasilka and is called before it.
                        FenixRepository.DeleteOldEssZasilka(
                            _dbContext,
                            dokument,
                            nastaveniMajitel,
                            adresatSubjektu[i].AdresaVypraveni,
                            nastaveni,
                            adresatSubjektu[i],
                            nazevAdr,
                            adresaAdr,
                            adresatKontext.publishNewEssSubjektVazba,
                            publishNewEssAdresaVazbaId,
                            publishNewEssAdresaUid,
                            adresatKontext.publishNewEssSubjektVazba.Id);
                    }
                    // The shipment row's Id is later put on the request as IdEssZasilka.
                    var essZasilka = FenixRepository.PublishNewEssZasilka(
                        _dbContext,
                        dokument,
                        nastaveniMajitel,
                        adresatSubjektu[i].AdresaVypraveni,
                        nastaveni,
                        adresatSubjektu[i],
                        nazevAdr,
                        adresaAdr,
                        adresatKontext.publishNewEssSubjektVazba,
                        publishNewEssAdresaVazbaId,
                        publishNewEssAdresaUid,
                        adresatKontext.publishNewEssSubjektVazba.Id);
                    // A shipment that could not be stored gets no dispatch.
                    if (essZasilka == null)
                        continue;

                    //vyplnění "komu"
                    int essSubjektVazbaId = 0;
                    // The recipient id for PublishSubjectAsync is the subject row found under the
                    // organisation IČO. It is 0 when there is no link or no row matches.
                    if (adresatKontext.publishNewEssSubjektVazba != null)
                    {
                        var essSubjektVazba = _dbContext.EssSubjekt
                            .Where(where => where.Id == adresatKontext.publishNewEssSubjektVazba.idSubjekt && where.IcoMajitele == adresatKontext.vypravaKontext.fenixIco)
                            .FirstOrDefault();

                        if (essSubjektVazba != null)
                            essSubjektVazbaId = essSubjektVazba.Id;
                    }

                    // The dispatch-method row supplies the postal services, the handling method
                    // and the shipment kind used below.
                    var cisZpusobVypraveni = _dbContext.CisZpusobyVypraveni
                        .Where(where => where.Id == adresatKontext.zpusobVypraveni)
                        .FirstOrDefault();
                    // Postal service codes are stored as one ';'-separated string. "POST;ECP"
                    // gives ["POST","ECP"], "" gives [""], and null gives an empty list.
                    var postovniSluzby = cisZpusobVypraveni.PostovniSluzbyId?.Split(';').ToList() ?? new List<string>();

                    FenixSubjectModel.Name = nazevAdr;
                    FenixSubjectModel.TitlePre = adresatSubjektu[i].TitulPred;
                    FenixSubjectModel.TitlePost = adresatSubjektu[i].TitulZa;
                    FenixSubjectModel.FirstName = adresatSubjektu[i].Jmeno;
                    FenixSubjectModel.LastName = adresatSubjektu[i].Prijmeni;
                    // The identification number is sent only when Ic is not null; otherwise the
                    // model keeps its default.
                    if (adresatSubjektu[i].Ic != null)
                        FenixSubjectModel.IdentificationNumber = adresatSubjektu[i].Ic.ToString();

                    //setup typesubjek(string) NATURAL, LEGAL, OAW, OVM
                    var subjektTypeCode = "NATURAL";
                    if (adresatSubjektu[i].organizaceTyp == EnFenixSubejktTyp.ProOvm)
                    {
                        if (!string.IsNullOrEmpty(adresatSubjektu[i].TypSubjektu))
                        {
                            if (adresatSubjektu[i].TypSubjektu == "P")
                                subjektTypeCode = "LEGAL";
                            if (adresatSubjektu[i].TypSubjektu == "B")
                                subjektTypeCode = "OAW";
                            if (adresatSubjektu[i].TypSubjektu == "F")
                                if (adresatSubjektu[i].TypCinnosti is not null && (adresatSubjektu[i].TypCinnosti == 0 || adresatSubjektu[i].TypCinnosti == 1))
                                    subjektTypeCode = "OAW";
                        }
                    }
                    if (adresatSubjektu[i].organizaceTyp == EnFenixSubejktTyp.ProPo)
                    {
                        if (!string.IsNullOrEmpty(adresatSubjektu[i].TypSubjektu))
                        {
                            if (adresatSubjektu[i].TypSubjektu == "0")
                            {
                                subjektTypeCode = "OAW";
                            }
                        }
                    }

                    // The subject type, birth date, subject remark and organisation IČO complete
                    // the model sent with the address entries.
                    FenixSubjectModel.SubjectTypeCode = subjektTypeCode;
                    FenixSubjectModel.DateOfBirth = adresatSubjektu[i].DatumNarozeni;
                    FenixSubjectModel.Note = adresatSubjektu[i].PoznamkaSubjektu;
                    FenixSubjectModel.FenixIco = adresatKontext.vypravaKontext.fenixIco;

                    try
                    {
                        // The async call is blocked on synchronously, so this thread waits for the
                        // HTTP round trip. Failures surface as the original exception rather than
                        // an AggregateException.
                        var PublishSubjectAsync = createFenixAvaConnectorClientOptions.PublishSubjectAsync(essSubjektVazbaId, FenixSubjectModel).GetAwaiter().GetResult();
                        // A null or false result leaves all five unique ids null, and the request
                        // is still built with empty subject and address ids.
                        if (PublishSubjectAsync.HasValue && PublishSubjectAsync.Value)
                        {
                            //zajimaji nas hodnoty v EssSubjektVazba a EssAdresaVazba pokud nabyly hodnoty, prepiseme v adresatKontext aktualnimi zaznamy, jelikoz jsou v DB ulozeny aktualni
                            if (adresatKontext.publishNewEssSubjektVazba != null)
                            {
                                // AsNoTracking bypasses instances already tracked by the context,
                                // so IdUnique values stored in the database during the publish are
                                // read instead of stale cached ones.
                                var essSubjektVazba = _dbContext.EssSubjekt.AsNoTracking()
                                    .Where(where => where.Id == adresatKontext.publishNewEssSubjektVazba.idSubjekt)
                                    .FirstOrDefault();
                                if (essSubjektVazba != null)
                                    subjektVazbaUid = essSubjektVazba.IdUnique;
                            }
                            if (adresatKontext.publishNewEssAdresaVazbaDorucovaci != null)
                            {
                                var essAdresaVazba = _dbContext.EssAdresa.AsNoTracking()
                                .Where(where => where.Id == adresatKontext.publishNewEssAdresaVazbaDorucovaci.IdAdresa)
                                .FirstOrDefault();
                                if (essAdresaVazba != null)
                                    adresaVazbaDorucovaciUid = essAdresaVazba.IdUnique;
                            }
                            if (adresatKontext.publishNewEssAdresaVazbaTrvala != null)
                            {
                                var essAdresaVazba = _dbContext.EssAdresa.AsNoTracking()
                                    .Where(where => where.Id == adresatKontext.publishNewEssAdresaVazbaTrvala.IdAdresa)
                                    .FirstOrDefault();
                                if (essAdresaVazba != null)
                                    adresaVazbaTrvalaUid = essAdresaVazba.IdUnique;
                            }
                            // The email and data-box slots are EssAdresa rows, so their own Id is
                            // the lookup key rather than an IdAdresa link.
                            if (adresatKontext.publishNewEssAdresaEmail != null)
                            {
                                var essAdresaVazba = _dbContext.EssAdresa.AsNoTracking()
                                    .Where(where => where.Id == adresatKontext.publishNewEssAdresaEmail.Id)
                                    .FirstOrDefault();
                                if (essAdresaVazba != null)
                                    adresaMailUid = essAdresaVazba.IdUnique;
                            }
                            if (adresatKontext.publishNewEssAdresaDs != null)
                            {
                                var essAdresaVazba = _dbContext.EssAdresa.AsNoTracking()
                                    .Where(where => where.Id == adresatKontext.publishNewEssAdresaDs.Id)
                                .FirstOrDefault();
                                if (essAdresaVazba != null)
                                    adresaDatoveSchranceUid = essAdresaVazba.IdUnique;
                            }
                        }
                    }
                    catch (ApiException ex) when (ex.Status == (System.Net.HttpStatusCode)422)
                    {
                        MessageBox.Show(ex.Message);
                    }
                    catch (ApiException ex)
                    {
                        ApiExceptionHelper.ShowExceptionMessageBox(ex);
                    }

                    // One request is built per qualifying addressee, after its shipment row was
                    // stored.
                    var oMessage = new FenixDispatchCreateRequestModel();

                    // The handling-method code is taken from the table row referenced by the
                    // dispatch method. It is set on the request only when a row is found with a
                    // code other than "".
                    adresatKontext.ZpusobManipulaceId = cisZpusobVypraveni.IdZpusobManipulace;
                    string ZpusobManipulaceId = string.Empty;
                    if (adresatKontext.ZpusobManipulaceId.HasValue)
                    {
                        var zm = _dbContext.CisZpusobManipulace.Where(where => where.Id == adresatKontext.ZpusobManipulaceId).FirstOrDefault();
                        if (zm != null)
                        {
                            ZpusobManipulaceId = zm.ZpusobManipulaceId;
                        }
                    }
                    if (ZpusobManipulaceId != string.Empty)
                        oMessage.DeliveryTypeCode = ZpusobManipulaceId;
                    // The shipment-kind code follows the same rule, read from CisDruhZasilky
                    // through the id stored on the dispatch method.
                    adresatKontext.DruhZasilkaId = cisZpusobVypraveni.IdDruhZasilky;
                    string DruhZasilkaId = string.Empty;
                    if (adresatKontext.DruhZasilkaId.HasValue)
                    {
                        var dz = _dbContext.CisDruhZasilky.Where(where => where.Id == adresatKontext.DruhZasilkaId).FirstOrDefault();
                        if (dz != null)
                        {
                            DruhZasilkaId = dz.DruhZasilkyId;
                        }
                    }
                    if (DruhZasilkaId != string.Empty)
                        oMessage.DispatchTypeCode = DruhZasilkaId;

                    //POST, POST_DELIVERY, POST_TEMPORARY, POST_COMPANY_MAIN, POST_COMPANY_BRANCH, POST_OFFICE, POST_PERMANENT, ECP, HPP	Kód poštovní služby
                    oMessage.PostalServiceCode = postovniSluzby;

                    // Nullable Guid ToString gives "" when there is no value, so a failed or
                    // skipped subject publish sends an empty subject id.
                    oMessage.DispatchSubjectId = subjektVazbaUid.ToString();

                    // Exactly one of these four branches matches the chosen address kind, so the
                    // request carries the unique id of the address actually used for dispatch.
                    if (zpusobVypraveni == EnAdresaVypraveni.EmailDoPrijeti)
                    {
                        oMessage.DispatchSubjectAddressId = adresaMailUid.ToString();
                    }

                    if (zpusobVypraveni == EnAdresaVypraveni.DatovaZpravaDoDoruceni)
                    {
                        oMessage.DispatchSubjectAddressId = adresaDatoveSchranceUid.ToString();
                    }
                    if (zpusobVypraveni == EnAdresaVypraveni.Trvala)
                    {
                        oMessage.DispatchSubjectAddressId = adresaVazbaTrvalaUid.ToString();
                    }
                    if (zpusobVypraveni == EnAdresaVypraveni.Dorucovaci)
                    {
                        oMessage.DispatchSubjectAddressId = adresaVazbaDorucovaciUid.ToString();
                    }                  
                    
                    //ICO of the organization
                    oMessage.FenixIco = adresatKontext.vypravaKontext.fenixIco;
                    // Links the request to the local shipment row stored above. The file count is
                    // passed through unchanged for every addressee.
                    oMessage.IdEssZasilka = essZasilka.Id;
                    oMessage.EssFileCount = pocetSouboru;

                    lstcreateRequestModel.Add(oMessage);


                }

                // Returned even when empty. Only a null addressee collection produces the null
                // below.
                return lstcreateRequestModel;
            }
            return null;

        }

        /// <summary>
        /// Načte přílohy z pohledu <see cref="VysledekStatusEssForm"/> do databáze a vrátí jejich identifikátory pro navazující operace.
        /// </summary>
        /// <param name="_dbContext">Kontext databáze pro ukládání nových souborů.</param>
        /// <param name="vysledekStatusEssForm">Výsledkový objekt z pohledu VyprSoub2 obsahující cesty k přílohám.</param>
        /// <param name="Nazev">Textový název spisu pro popis záznamu souboru v databázi.</param>
        /// <returns>Seznam identifikátorů souborů uložených v databázi.</returns>
        public static List<int>? VratPrilohy(KonektorDbContext _dbContext, VysledekStatusEssForm vysledekStatusEssForm, string Nazev)
        {
            // The list always starts empty and is returned as is, so the result is never null,
            // whatever the declared return type says.
            var prilohy = new List<int>();
            if (vysledekStatusEssForm.NastaveniESSSParametry.PrilohySouboru.Count > 0)
            {
                for (int i = 0; i < vysledekStatusEssForm.NastaveniESSSParametry.PrilohySouboru.Count; i++)
                {
                    // Cesta is the file path to read, and Nazev is the file name stored with the
                    // new database row.
                    var attachment = vysledekStatusEssForm.NastaveniESSSParametry.PrilohySouboru[i].Cesta;

                    // pro fenix ess nazev souboru.
                    var noveJmenoSouboru = vysledekStatusEssForm.NastaveniESSSParametry.PrilohySouboru[i].Nazev;

                    // Every attachment gets the same title, built from the Nazev passed in, not
                    // from its own file name.
                    var title = "Priloha souboru " + Nazev;

                    // Paths that do not exist are skipped without notice, so the result can be
                    // shorter than the attachment list.
                    if (File.Exists(attachment))
                    {
                        var attachmentFileContent = File.ReadAllBytes(attachment);
                        if (attachmentFileContent != null)
                        {
                            //vlozeni prilohy na prave zprocesovanem spisu v DB
                            var fenixSouborPrilohy = FenixRepository.PublishNewFenixSoubor(_dbContext, attachmentFileContent, noveJmenoSouboru, title);
                            // Ids are added in attachment order, one per file stored through
                            // PublishNewFenixSoubor.
                            prilohy.Add(fenixSouborPrilohy.IdSoubor);
                        }
                    }
                }
            }
            return prilohy;
        }

        /// <summary>
        /// Zobrazí vlastní modální okno a zaregistruje je ve správci oken, aby bylo možné ho znovu aktivovat místo vytvoření další instance.
        /// </summary>
        /// <param name="window">Okno, které se má zobrazit jako modální.</param>
        /// <returns>Výsledek zobrazení okna nebo <c>null</c>, pokud bylo existující okno pouze aktivováno.</returns>
        public static bool? ShowModal(this Window window)
        {
            // One dialog per window type: if a registered window of the same type is open, it is
            // restored, raised and activated instead. The passed window is never shown, and null
            // is returned.
            var openedWindow = WindowManager.GetOpenedWindowByType(window.GetType());
            if (openedWindow != null)
            {
                if (openedWindow.WindowState == WindowState.Minimized) {
                    openedWindow.WindowState = WindowState.Normal;
                }
                // Setting Topmost to true and back to false raises the window above others without
                // leaving it always on top.
                openedWindow.Topmost = true;
                openedWindow.Topmost = false;
                openedWindow.Activate();
                return null;
            }

            // The window to disable is the active window of the calling thread, or the process
            // main window when the thread has none active.
            var activeWindowPtr = WindowManager.GetActiveWindowPtr();
            if (activeWindowPtr == IntPtr.Zero)
                activeWindowPtr = Process.GetCurrentProcess().MainWindowHandle;

            // EnableWindow disables mouse and keyboard input to that window while the dialog is
            // open. With no handle found, nothing is disabled.
            if (activeWindowPtr != IntPtr.Zero)
                WindowManager.LockWindow(activeWindowPtr);

            // Registering before ShowDialog lets a second call made while the dialog is open find
            // it. The Closed handler added by RegisterWindow removes it again.
            WindowManager.RegisterWindow(window);
            // ShowDialog blocks until the dialog closes. Only then is the disabled window enabled
            // again.
            var windowResult = window.ShowDialog();

            if (activeWindowPtr != IntPtr.Zero)
                WindowManager.UnlockWindow(activeWindowPtr);

            return windowResult;
        }

        /// <summary>
        /// Poskytuje metody pro vyhodnocení technických výjimek vracených rozhraním AVA a jejich zobrazení uživateli.
        /// </summary>
        public static class ApiExceptionHelper
        {
            /// <summary>
            /// Převádí chybu API na textovou odpověď, určí odpovídající typ výjimky a zobrazí srozumitelné chybové hlášení.
            /// </summary>
            /// <param name="responseEx">Výjimka vyvolaná při komunikaci s rozhraním AVA.</param>
            public static void ShowExceptionMessageBox(ApiException responseEx)
            {
                object? exceptionInstance;
                string error;
                // Unparseable JSON, a missing type name, an unknown type or a type without a
                // usable constructor all end here. The user then sees a generic message with the
                // raw API message.
                try
                {
                    (_, exceptionInstance, error) = GetExceptionFromResponse(responseEx);
                }
                catch (Exception ex) when (ex is JsonException || ex is InvalidOperationException)
                {
                    MessageBox.Show("Nastala chyba při komunikaci s AVA.\n\nPodrobnosti:\n" + responseEx.Message, "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }

                // A null instance ends the method without any message box.
                if (exceptionInstance == null)
                {
                    return;
                }

                // Each known connector exception type maps to a fixed Czech message. A type not
                // listed falls to the generic text.
                string messageBoxText;
                if (exceptionInstance is UserNotFoundException)
                {
                    messageBoxText = "Uživatel nebyl nalezen nebo nemá nastavený email.";
                }
                else if (exceptionInstance is LicenseException)
                {
                    messageBoxText = "Chyba licence.";
                }
                else if (exceptionInstance is DBException)
                {
                    messageBoxText = "Chyba připojení k databázi.";
                }
                else if (exceptionInstance is DocumentNotFoundException)
                {
                    messageBoxText = "Dokument nebyl nalezen.";
                }
                else if (exceptionInstance is ASOL.FenixAvaConnector.Contracts.Exceptions.FileNotFoundException)
                {
                    messageBoxText = "Soubor nebyl nalezen.";
                }
                else if (exceptionInstance is FolderNotFoundException)
                {
                    messageBoxText = "Spis nebyl nalezen.";
                }
                else if (exceptionInstance is InvalidConfigException)
                {
                    messageBoxText = "Neplatná konfigurace, zkontrolujte nastavení AVA Agent.";
                }
                else if (exceptionInstance is MissingMandantCodeException)
                {
                    messageBoxText = "Chybí kód mandanta.";
                }
                else if (exceptionInstance is SubjectNotFoundException)
                {
                    messageBoxText = "Subjekt nebyl nalezen.";
                }
                else if (exceptionInstance is DispatchNotFoundException)
                {
                    messageBoxText = "Zasilka nebyla nalezena.";
                }
                else
                {
                    messageBoxText = "Nastala chyba při komunikaci s AVA.";
                }

                // Only an ApiException adds the HTTP status. Its error text is appended only when
                // it does not contain "StackTrace", so server stack traces are kept off the
                // screen.
                if (exceptionInstance is ApiException exInstance)
                {
                    messageBoxText += $"\n\nOdpověd: HTTP {exInstance.Status}";

                    if (!error.Contains("StackTrace"))
                    {
                        messageBoxText += "\nPodrobnosti:\n" + error;
                    }
                }
                else if (exceptionInstance is Exception exception)
                {
                    // For created instances, Message holds the Error text when the (string)
                    // constructor was used.
                    messageBoxText += "\n\nPodrobnosti:\n" + exception.Message;
                }

                MessageBox.Show(messageBoxText, "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
            }

            /// <summary>
            /// Deserializuje odpověď chybného API a vrací typ výjimky, její instanci a textovou zprávu pro další zpracování.
            /// </summary>
            /// <param name="responseEx">Výjimka API obsahující serializované informace o chybě.</param>
            /// <returns>N-tici s typem výjimky, její instancí a textem chyby.</returns>
            public static (Type exceptionType, object? exceptionInstance, string errorMessage) GetExceptionFromResponse(ApiException responseEx) 
            { 
                // A null argument is rejected with ArgumentNullException before anything is
                // parsed.
                if (responseEx == null)
                {
                    throw new ArgumentNullException(nameof(responseEx));
                }

                // The exception's Message is treated as the JSON error body, for example
                // {"Error":"...","StackTrace":"...","ExceptionType":"Namespace.TypeName"}.
                string responseContent = responseEx.Message;

                // Newtonsoft throws JsonReaderException, which derives from JsonException, for
                // text that is not JSON. The caller catches that case.
                var errorResponse = JsonConvert.DeserializeObject<ExceptionResponse>(responseContent);

                if (errorResponse == null || string.IsNullOrEmpty(errorResponse.ExceptionType))
                {
                    // A missing or non-JSON error body leaves the error undecoded and throws; the
                    // caller that shows the message box then shows the raw message instead.
                    throw new InvalidOperationException("Invalid exception response format.");
                }

                // The type name from the body is resolved against the types loaded in the process.
                var exceptionType = GetExceptionType(errorResponse.ExceptionType);

                if (exceptionType == null)
                {
                    throw new InvalidOperationException($"Could not find exception type '{errorResponse.ExceptionType}'.");
                }


                // When the body names ApiException itself, the original exception is returned, so
                // its HTTP status stays available to the caller.
                if (exceptionType == typeof(ApiException))
                {
                    return (exceptionType, responseEx, errorResponse.Error);
                }
                else
                {
                    // Any other type is instantiated by reflection so the caller can test it with
                    // "is".
                    var exceptionInstance = CreateExceptionInstance(exceptionType, errorResponse.Error);

                    return (exceptionType, exceptionInstance, errorResponse.Error);
                }
            }

            /// <summary>
            /// Type.GetType finds assembly-qualified names and types in the calling assembly or the
            /// core library. Plain full names from other assemblies are found by the loop below.
            /// </summary>
            private static Type? GetExceptionType(string exceptionTypeName) 
            { 
                var type = Type.GetType(exceptionTypeName);

                if (type != null)
                {
                    return type;
                }

                var assemblies = AppDomain.CurrentDomain.GetAssemblies();

                // Every loaded assembly is searched by full type name, and the first match wins.
                // Assemblies not yet loaded are not searched, so their types resolve to null.
                foreach (var assembly in assemblies)
                {
                    type = assembly.GetType(exceptionTypeName);
                    if (type != null)
                    {
                        return type;
                    }
                }

                return null;
            }

            private static object? CreateExceptionInstance(Type exceptionType, string message)
            { 
                // A constructor taking one string is preferred, so the instance's Message becomes
                // the error text.
                var constructor = exceptionType.GetConstructor(new Type[] { typeof(string) });

                if (constructor != null)
                {
                    return constructor.Invoke(new object[] { message });
                }

                // The fallback is a parameterless constructor. The base Exception.Message has no
                // setter, so the text is kept only if the type declares a writable Message.
                constructor = exceptionType.GetConstructor(Type.EmptyTypes);

                if (constructor != null)
                {
                    var instance = constructor.Invoke(null);

                    var messageProperty = exceptionType.GetProperty("Message");
                    if (messageProperty != null && messageProperty.CanWrite)
                    {
                        messageProperty.SetValue(instance, message);
                    }

                    return instance;
                }

                // A type with neither constructor raises InvalidOperationException, which the
                // message-box method catches.
                throw new InvalidOperationException($"No suitable constructor found for exception type '{exceptionType.FullName}'.");
            }

            /// <summary>
            /// Target shape for the JSON error body. Newtonsoft matches the property names
            /// case-insensitively, and absent members stay null.
            /// </summary>
            public class ExceptionResponse
            {
                public string? Error { get; set; }

                public string? StackTrace { get; set; }

                public string? ExceptionType { get; set; }
            }
        }

        /// <summary>
        /// Zprostředkovává zobrazení a skrývání okna průběhu spuštěného v samostatném vlákně UI a zvýrazňování oken aplikace.
        /// </summary>
        public class ProgressHelper
        {
            /// <summary>
            /// Globální singleton zobrazovače průběhu sdílený všemi okny aplikace.
            /// </summary>
            public static ProgressHelper Instance
            {
                // The single instance is created on first access and shared by every caller
                // through Instance.
                get
                {
                    if (_instance is null) { _instance = new(); }
                    return _instance;
                }
            }
            private static ProgressHelper? _instance;
            /// <summary>
            /// The private constructor leaves Instance as the only way to obtain the helper.
            /// </summary>
            private ProgressHelper() { }

            /// <summary>
            /// The progress thread, its window and its dispatcher are set by the first Show. Later
            /// calls on other threads reach the window only through _progressDispatcher.
            /// </summary>
            private Thread? _uiThread { get; set; }

            private FrmProgress? _frmProgress { get; set; }

            private Dispatcher? _progressDispatcher { get; set; }

            /// <summary>
            /// Set to true by the first Show and never reset by any member here, so IsActive stays
            /// true after Hide.
            /// </summary>
            private bool _isRunning { get; set; } = false;

            /// <summary>
            /// Zobrazí okno průběhu a nechá jej běžet ve vlastním UI vláknu.
            /// </summary>
            public void Show()
            {
                // Once started, Show reuses the existing window: text is cleared, the window is
                // shown and raised on its own thread, and Invoke blocks until that is done. If the
                // dispatcher is not yet published, nothing happens.
                if (_isRunning)
                {
                    _progressDispatcher?.Invoke(() =>
                    {
                        if (_frmProgress != null && _frmProgress.progressText != null)
                        {
                            _frmProgress.progressText.Text = string.Empty;
                            _frmProgress.Show();
                            BringToFront(_frmProgress);
                        }
                    });
                    return;
                }

                // Set before the thread starts, so a second Show issued right away takes the reuse
                // path instead of starting another thread.
                _isRunning = true;

                // The thread body creates the window on its own dispatcher, publishes that
                // dispatcher, shows the window and then runs the message loop. That loop keeps the
                // window responsive while the main thread is busy.
                _uiThread = new(() =>
                {
                    try
                    {
                        Dispatcher.CurrentDispatcher.Invoke(() =>
                        {
                            _frmProgress = new FrmProgress();
                            _frmProgress.InitializeComponent();
                            _frmProgress.Cursor = Cursors.Wait;

                            // The dispatcher is published only after the window exists. Until
                            // then, Hide and SetStatus find nothing to invoke and do nothing.
                            _progressDispatcher = Dispatcher.CurrentDispatcher;

                            _frmProgress.progressText.Text = string.Empty;
                            _frmProgress.Show();
                            BringToFront(_frmProgress);

                            // Dispatcher.Run pumps messages and does not return while the
                            // dispatcher runs, so this thread lives as long as the progress
                            // window. Any exception ends the thread silently through the empty
                            // catch.
                            Dispatcher.Run();
                        });
                    }
                    catch { }
                });
                // WPF windows need a single-threaded apartment. The apartment must be set before
                // Start, because it cannot be changed once the thread runs.
                _uiThread.SetApartmentState(ApartmentState.STA);
                _uiThread.Start();
            }

            /// <summary>
            /// Skryje právě zobrazené okno s průběhem bez dalších úkonů.
            /// </summary>
            public void Hide()
            {
                // Hide only hides the window. The thread and dispatcher stay alive for the next
                // Show.
                if (!_isRunning) return;
                _progressDispatcher?.Invoke(() =>
                {
                    _frmProgress?.Hide();
                });
            }

            /// <summary>
            /// Nastaví text zobrazený v okně průběhu.
            /// </summary>
            /// <param name="text"></param>
            public void SetStatus(string text)
            {
                // Before the first Show finishes publishing the dispatcher, the text is dropped.
                // Afterwards, the caller waits until the text is set and the window is raised.
                if (_isRunning && _progressDispatcher != null)
                {
                    _progressDispatcher.Invoke(() =>
                    {
                        try
                        {
                            if (_frmProgress != null && _frmProgress.progressText != null)
                            {
                                _frmProgress.progressText.Text = text;
                                BringToFront(_frmProgress);
                            }
                        }
                        catch { }
                    });
                }
            }

            /// <summary>
            /// Informuje zda je průběh aktivní.
            /// </summary>
            /// <returns>True pokud běží, false pokud ne.</returns>
            public bool IsActive()
            {
                return _isRunning;
            }

            /// <summary>
            /// Zobrazí okno (vlastní WPF) s fade-in efektem.
            /// </summary>
            /// <param name="sender"></param>
            public void ShowSender(object sender)
            {
                // Only Window senders are animated. Anything else is ignored.
                if (sender is Window senderWindow)
                {
                    // Opacity goes from 0.3 to 1 over two seconds. It always starts at 0.3,
                    // whatever the current opacity.
                    FadeIn(senderWindow, 2);
                }
            }

            /// <summary>
            /// Skryje okno (vlastní WPF) s fade-out efektem.
            /// </summary>
            /// <param name="sender"></param>
            public void HideSender(object sender)
            {
                if (sender is Window senderWindow)
                {
                    // Fading out goes from 1 to 0.3, so "hiding" leaves every window visible at 30
                    // % opacity rather than closing it.
                    FadeOut(senderWindow, 2);
                }
            }

            /// <summary>
            /// Skryje všechna okna kromě průběhu.
            /// </summary>
            public void HideAllSenders()
            {
                // The progress window is excluded so it stays fully visible while the other
                // application windows are dimmed.
                var windows = Application.Current.Windows
                    .Cast<Window>()
                    .Where(window => window != _frmProgress)
                    .ToList();

                foreach (var window in windows)
                {
                    HideSender(window);
                }
            }

            /// <summary>
            /// Zobrazí všechna okna kromě průběhu.
            /// </summary>
            public void ShowAllSenders()
            {
                // Restores full opacity on every application window except the progress window.
                var windows = Application.Current.Windows
                    .Cast<Window>()
                    .Where(window => window != _frmProgress)
                    .ToList();

                foreach (var window in windows)
                {
                    ShowSender(window);
                }
            }

            private void FadeIn(Window window, double durationSeconds)
            {
                var fadeInAnimation = new DoubleAnimation
                {
                    From = 0.3,
                    To = 1,
                    Duration = TimeSpan.FromSeconds(durationSeconds)
                };

                // The animation starts on the application's main dispatcher because these windows
                // belong to the main thread. Invoke waits only for the start, not for the two
                // seconds to pass.
                Application.Current.Dispatcher.Invoke(() =>
                {
                    window.BeginAnimation(Window.OpacityProperty, fadeInAnimation);
                });
            }

            private void FadeOut(Window window, double durationSeconds)
            {
                var fadeOutAnimation = new DoubleAnimation
                {
                    From = 1,
                    To = 0.3,
                    Duration = TimeSpan.FromSeconds(durationSeconds)
                };

                Application.Current.Dispatcher.Invoke(() =>
                {
                    // The animation holds its end value, so the window stays at 0.3 until FadeIn
                    // animates it back.
                    window.BeginAnimation(Window.OpacityProperty, fadeOutAnimation);
                });
            }

            private void BringToFront(Window window)
            {
                // A minimized window is restored first. The Topmost toggle then raises it without
                // leaving it always on top.
                if (window != null)
                {
                    if (window.WindowState == WindowState.Minimized)
                    {
                        window.WindowState = WindowState.Normal;
                    }

                    window.Topmost = true;
                    window.Topmost = false;
                    window.Activate();
                }
            }

        }

        /// <summary>
        /// Nastavuje a zjišťuje úroveň DPI awareness procesu.
        /// </summary>
        public static class DpiHelper
        {
            /// <summary>
            /// The values follow the Windows PROCESS_DPI_AWARENESS enumeration, so they are passed
            /// to SHCore as plain integers.
            /// </summary>
            public enum PROCESS_DPI_AWARENESS
            {
                Process_DPI_Unaware = 0,
                Process_System_DPI_Aware = 1,
                Process_Per_Monitor_DPI_Aware = 2
            }

            /// <summary>
            /// If SHCore.dll or its entry point cannot be loaded, the call throws. The wrappers
            /// below catch that and report failure.
            /// </summary>
            [DllImport("SHCore.dll", SetLastError = true)]
            private static extern int SetProcessDpiAwareness(PROCESS_DPI_AWARENESS awareness);

            /// <summary>
            /// Declared without a return value, so only exceptions signal failure. The out value is
            /// then whatever the call left in it.
            /// </summary>
            [DllImport("SHCore.dll", SetLastError = true)]
            private static extern void GetProcessDpiAwareness(IntPtr hprocess, out PROCESS_DPI_AWARENESS awareness);

            /// <summary>
            /// Nastavuje DPI awareness procesu
            /// </summary>
            /// <param name="awareness"></param>
            /// <returns></returns>
            public static bool SetDpiAwareness(PROCESS_DPI_AWARENESS awareness)
            {
                try
                {
                    // The HRESULT is compared with S_OK. Any other code, such as E_ACCESSDENIED
                    // when the awareness was already fixed by a manifest or an earlier call,
                    // returns false.
                    int result = SetProcessDpiAwareness(awareness);
                    return result == 0; // S_OK is 0
                }
                catch (Exception ex)
                {
                    System.Diagnostics.Debug.WriteLine($"SetDpiAwareness failed: {ex.Message}");
                    return false;
                }
            }

            /// <summary>
            /// Získává aktuální DPI awareness procesu.
            /// </summary>
            /// <returns></returns>
            public static PROCESS_DPI_AWARENESS GetCurrentDpiAwareness()
            {
                try
                {
                    // Queries the current process handle. On an exception, Process_DPI_Unaware is
                    // returned as the fallback.
                    GetProcessDpiAwareness(Process.GetCurrentProcess().Handle, out PROCESS_DPI_AWARENESS awareness);
                    return awareness;
                }
                catch (Exception ex)
                {
                    System.Diagnostics.Debug.WriteLine($"GetCurrentDpiAwareness failed: {ex.Message}");
                    return PROCESS_DPI_AWARENESS.Process_DPI_Unaware;
                }
            }

            /// <summary>
            /// Nastavuje per-monitor DPI awareness (doporučeno pro moderní aplikace)
            /// </summary>
            /// <returns></returns>
            public static bool SetPerMonitorDpiAwareness()
            {
                return SetDpiAwareness(PROCESS_DPI_AWARENESS.Process_Per_Monitor_DPI_Aware);
            }

            /// <summary>
            /// Nastavuje system DPI awareness (stejné DPI pro všechny monitory)
            /// </summary>
            /// <returns></returns>
            public static bool SetSystemDpiAwareness()
            {
                return SetDpiAwareness(PROCESS_DPI_AWARENESS.Process_System_DPI_Aware);
            }

            /// <summary>
            /// DPI unaware (nevhodné pro vysoké DPI)
            /// </summary>
            /// <returns></returns>
            public static bool SetDpiUnaware()
            {
                return SetDpiAwareness(PROCESS_DPI_AWARENESS.Process_DPI_Unaware);
            }
        }

        /// <summary>
        /// Správce registrace a přístupu k oknům aplikace pro zajištění jednoho otevření dialogu a zablokování hlavního okna.
        /// </summary>
        public static class WindowManager
        {
            /// <summary>
            /// GetActiveWindow returns the active window attached to the calling thread's message
            /// queue, or zero when that thread has none.
            /// </summary>
            [DllImport("user32.dll")]
            private static extern IntPtr GetActiveWindow();

            /// <summary>
            /// EnableWindow with false blocks mouse and keyboard input to the window, and true
            /// allows it again.
            /// </summary>
            [DllImport("user32.dll", SetLastError = true)]
            private static extern bool EnableWindow(IntPtr hWnd, bool bEnable);

            /// <summary>
            /// A static registry shared by all windows, holding every registered window that has
            /// not yet raised Closed.
            /// </summary>
            private static readonly List<Window> OpenedWindows = new List<Window>();

            /// <summary>
            /// Zaregistruje okno k pozdějšímu vyhledání a automatickému odebrání při jeho zavření.
            /// </summary>
            /// <param name="window">Registrované okno.</param>
            public static void RegisterWindow(Window window)
            {
                // The Contains check keeps a window from being added twice and from getting a
                // second Closed handler.
                if (!OpenedWindows.Contains(window))
                {

                    OpenedWindows.Add(window);

                    // Removal on Closed keeps the lookups from returning windows that are gone.
                    window.Closed += (s, e) => OpenedWindows.Remove(window);

                }
            }

            /// <summary>
            /// Vrací zaregistrované okno se zadaným <see cref="FrameworkElement.Name"/>. Může vrátit null.
            /// </summary>
            /// <param name="name">Název hledaného okna.</param>
            /// <returns>Okno se zadaným jménem.</returns>
            public static Window GetOpenedWindowByName(string name)
            {
                // SingleOrDefault returns null when no window matches and throws
                // InvalidOperationException when two registered windows share the name.
                return OpenedWindows.SingleOrDefault(w => w.Name == name);
            }

            /// <summary>
            /// Vrací zaregistrované okno se stejným typem jako předaný parametr. Může vrátit null.
            /// </summary>
            /// <param name="type">Typ hledaného okna.</param>
            /// <returns>Okno stejného typu.</returns>
            public static Window GetOpenedWindowByType(Type type)
            {
                // ShowModal relies on this lookup. Two registered windows of one type would make
                // it throw instead of returning one.
                return OpenedWindows.SingleOrDefault(w => w.GetType() == type);
            }

            /// <summary>
            /// Vrací zaregistrované okno s datovým zdrojem daného typu.
            /// </summary>
            /// <param name="type">Typ hledaného datového zdroje v zaregistrovaném okně.</param>
            /// <returns>Zaregistrované okno s datovým zdrojem daného typu.</returns>
            public static Window GetOpenedWindowByDataContextType(Type type)
            {
                // Windows without a DataContext have a null type and never match a non-null type.
                return OpenedWindows.SingleOrDefault(w => w.DataContext?.GetType() == type);
            }

            /// <summary>
            /// Vrací true, pokud alespoň jedno zaregistrované okno splňuje vstupní podmínku.
            /// </summary>
            /// <param name="condition">Podmínka vyjadřující co se hledá v okně.</param>
            /// <returns>True/False pokud existuje okno splňující podmínku.</returns>
            public static bool IsAnyModalWindow(Func<Window, bool> condition = null)
            {
                // Without a condition, the result is true while any registered window is still
                // open.
                if (condition == null)
                    return OpenedWindows.Any();
                return OpenedWindows.Any(condition);
            }

            /// <summary>
            /// Blokuje vstup do okna <paramref name="windowToBlock"/>.
            /// </summary>
            /// <param name="windowToBlock">Okno, které bude blokováno.</param>
            public static void LockWindow(Window windowToBlock)
            {
                // WindowInteropHelper supplies the native handle of the WPF window so EnableWindow
                // can act on it.
                var handleParent = new WindowInteropHelper(windowToBlock);

                EnableWindow(handleParent.Handle, false);
            }

            /// <summary>
            /// Odblokuje vstup do okna <paramref name="windowToUnblock"/>.
            /// </summary>
            /// <param name="windowToUnblock">Okno, které bude odblokováno.</param>
            public static void UnlockWindow(Window windowToUnblock)
            {
                var handleParent = new WindowInteropHelper(windowToUnblock);

                EnableWindow(handleParent.Handle, true);
            }

            /// <summary>
            /// Blokuje vstup do okna podle zadaného handle.
            /// </summary>
            /// <param name="hwnd">Handle okna, které bude blokováno.</param>
            public static void LockWindow(IntPtr hwnd)
            {
                // The handle overloads serve ShowModal, which works with raw handles from
                // GetActiveWindow or the process main window.
                EnableWindow(hwnd, false);
            }

            /// <summary>
            /// Odblokuje vstup do okna podle zadaného handle.
            /// </summary>
            /// <param name="hwnd">Handle okna, které bude odblokováno.</param>
            public static void UnlockWindow(IntPtr hwnd)
            {
                EnableWindow(hwnd, true);
            }

            /// <summary>
            /// Vrací pointer na aktivní okno nebo IntPtr.Zero pokud aktivní okno není.
            /// </summary>
            /// <returns>Pointer na aktivní okno nebo IntPtr.Zero</returns>
            public static IntPtr GetActiveWindowPtr()
            {
                // Returns zero when the calling thread has no active window. ShowModal then falls
                // back to the process main window.
                return GetActiveWindow();
            }
        }

        /// <summary>
        /// Holds the organisation IČO for one dispatch-preparation call. Every addressee context
        /// shares it.
        /// </summary>
        private sealed class VypravaKontext
        {
            public decimal fenixIco;
        }

        /// <summary>
        /// Collects the state of one addressee during dispatch preparation: the published subject
        /// link, the four address results, the dispatch-method id, and the handling and
        /// shipment-kind ids copied from the method row.
        /// </summary>
        private sealed class AdresatKontext
        {
            /// <summary>
            /// Marked null-forgiving, so it must be set when the context is created, as the object
            /// initializer in dispatch preparation does.
            /// </summary>
            public VypravaKontext vypravaKontext = null!;
            public EssSubjektVazba? publishNewEssSubjektVazba;
            public EssAdresaVazba? publishNewEssAdresaVazbaDorucovaci;
            public EssAdresaVazba? publishNewEssAdresaVazbaTrvala;
            /// <summary>
            /// The id of the row in CisZpusobyVypraveni. A value of 0 means no method was chosen,
            /// and that addressee is skipped.
            /// </summary>
            public int zpusobVypraveni;
            public EssAdresa? publishNewEssAdresaEmail;
            public EssAdresa? publishNewEssAdresaDs;
            public int? ZpusobManipulaceId;
            public int? DruhZasilkaId;
        }
    }
}
