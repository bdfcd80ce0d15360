/*
 * Creates and updates the records that link Fenix documents, files and recipients to ESS filing
 * records (subjects, addresses, shipments, folders, documents, files) through a KonektorDbContext
 * passed to every method. The subject/address path feeds data along: PublishNewEssSubjekt returns
 * an EssSubjektVazba, the address methods take that binding to find the ESS subject, and the ids
 * they produce go into PublishNewEssZasilka, with DeleteOldEssZasilka removing earlier unsent
 * shipments of the same kind. Folders and documents are created by PublishNewFolder and
 * PublishNewDocument, linked by UpdateDocumentProSpis and unlinked by
 * UpdateDocumentProSpisRollBack. Each method saves its own changes as soon as it has made them,
 * and most lookups are limited to one owner ICO (IcoMajitele). Several inserts catch
 * DbUpdateException, log it, detach the entity and return null, while PublishNewEssSubjekt
 * rethrows and the two file inserts do not catch at all.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using ASOL.FenixAvaConnector.Contracts.AvaModels;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.Shared;
using static Fenix.SpisovaSluzba.Konektor.Shared.Extensions;
using Microsoft.EntityFrameworkCore;
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.Linq;
namespace Fenix.SpisovaSluzba.Konektor.DbContexts
{


    /// <summary>
    /// Stateless static helpers: all shared state lives in the passed context and its change
    /// tracker, so an entity returned by one call stays tracked for the next call on the same
    /// context unless it was read with AsNoTracking.
    /// </summary>
    public static class FenixRepository
    {
        /// <summary>
        /// Stores file content as a new FenixSoubory row and returns it; the row's id is computed
        /// here, not by the database.
        /// </summary>
        public static FenixSoubory? PublishNewFenixSoubor(KonektorDbContext _dbContext, byte[] Obsah, string JmenoSoub, string Popis)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení souboru do databáze ...");
            FenixSoubory? newFenixSoubor = new FenixSoubory();

            // The new id is the highest existing IdSoubor plus one: an empty table gives 0 + 1 =
            // 1, a highest id of 41 gives 42.
            int idFenixSoubor = _dbContext.FenixSoubor.OrderByDescending(s => s.IdSoubor).FirstOrDefault()?.IdSoubor ?? 0;

            newFenixSoubor.Obsah = Obsah;
            newFenixSoubor.JmenoSouboru = JmenoSoub;
            // Popis is cut to at most 80 characters: a 120-character text keeps its first 80, a
            // 30-character text stays whole.
            newFenixSoubor.Popis = Popis.Substring(0, Math.Min(Popis.Length, 80));
            newFenixSoubor.IdSoubor = idFenixSoubor + 1;


            _dbContext.FenixSoubor.Add(newFenixSoubor);
            _dbContext.SaveChanges();
            return newFenixSoubor;
        }


        /// <summary>
        /// Returns the existing data-box address of the given kind for the subject behind
        /// essSubjektVazba, or creates one; the match is on the recipient's data-box id (IdDb) and
        /// the owner ICO.
        /// </summary>
        public static EssAdresa? PublishNewEssAdresaDs(KonektorDbContext _dbContext, AdresatSubjektu adresatSubjektu, int adresa, EssSubjektVazba essSubjektVazba, EnAdresaVypraveni adresaVypraveni, decimal fenixIco)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení adresy do databáze ...");

            var newAdresa = new EssAdresa();
            int Subjekt = 0;

            // With no binding or with adresa 0 the lookup is skipped and Subjekt stays 0, so the
            // new address is saved with IdSubjekt 0.
            if (essSubjektVazba != null && adresa != 0)
            {
                EssSubjekt essSubjektDleId = _dbContext.EssSubjekt
                    .Where(where => where.Id == essSubjektVazba.idSubjekt &&
                                    where.IcoMajitele == fenixIco)
                    .FirstOrDefault();

                if (essSubjektDleId != null)
                {
                    Subjekt = essSubjektDleId.Id;
                    // The owner ICO is checked again on the address itself, so an address of
                    // another owner with the same subject id and data-box id is not reused.
                    var existujiciAdresa = _dbContext.EssAdresa
                        .Where(where => where.IdSubjekt == essSubjektDleId.Id &&
                                        where.FenixTypAdresy == (int)adresaVypraveni &&
                                        where.DatovaSchrankal == adresatSubjektu.IdDb &&
                                        where.IcoMajitele == fenixIco)
                        .FirstOrDefault();

                    if (existujiciAdresa != null)
                    {
                        newAdresa = existujiciAdresa;
                    }
                }
            }

            // A reused address already has IdSubjekt (it equals the subject id), so it is returned
            // without saving; only a fresh EssAdresa reaches the insert below.
            if (!newAdresa.IdSubjekt.HasValue)
            {
                newAdresa.IdSubjekt = Subjekt;
                newAdresa.DatumCasZalozeni = DateTime.Now;
                newAdresa.DatumCasEdit = DateTime.Now;
                newAdresa.FenixTypAdresy = (short)adresaVypraveni;
                newAdresa.DatovaSchrankal = adresatSubjektu.IdDb;
                newAdresa.IcoMajitele = fenixIco;

                // A DbUpdateException is written to the console, the address is detached from
                // the context and null is returned.
                try
                {
                    _dbContext.EssAdresa.Add(newAdresa);
                    _dbContext.SaveChanges();
                }
                catch (DbUpdateException ex)
                {
                    Console.WriteLine("Chyba při ukládání adresy: " + ex.InnerException?.Message);
                    // Detaching drops the failed insert from the change tracker; otherwise it
                    // would stay Added and the next SaveChanges on this shared context would try
                    // to insert it again.
                    _dbContext.Entry(newAdresa).State = EntityState.Detached;
                    return null;
                }
            }

            return newAdresa;
        }

        /// <summary>
        /// Same steps as PublishNewEssAdresaDs, except that the address is matched by and stored
        /// with the recipient's Email instead of the data-box id.
        /// </summary>
        public static EssAdresa? PublishNewEssAdresaEmail(KonektorDbContext _dbContext, AdresatSubjektu adresatSubjektu, int adresa, EssSubjektVazba essSubjektVazba, EnAdresaVypraveni adresaVypraveni, decimal fenixIco)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení adresy do databáze ...");

            var newAdresa = new EssAdresa();
            int Subjekt = 0;

            if (essSubjektVazba != null && adresa != 0)
            {
                EssSubjekt essSubjektDleId = _dbContext.EssSubjekt
                    .Where(where => where.Id == essSubjektVazba.idSubjekt &&
                                    where.IcoMajitele == fenixIco)
                    .FirstOrDefault();

                if (essSubjektDleId != null)
                {
                    Subjekt = essSubjektDleId.Id;
                    // Email is compared exactly as stored, so a value that differs only in case or
                    // spacing does not match and leads to a new address row.
                    var existujiciAdresa = _dbContext.EssAdresa
                        .Where(where => where.IdSubjekt == essSubjektDleId.Id &&
                                        where.FenixTypAdresy == (int)adresaVypraveni &&
                                        where.Email == adresatSubjektu.Email &&
                                        where.IcoMajitele == fenixIco)
                        .FirstOrDefault();

                    if (existujiciAdresa != null)
                    {
                        newAdresa = existujiciAdresa;
                    }
                }
            }

            if (!newAdresa.IdSubjekt.HasValue)
            {
                newAdresa.IdSubjekt = Subjekt;
                newAdresa.DatumCasZalozeni = DateTime.Now;
                newAdresa.DatumCasEdit = DateTime.Now;
                newAdresa.FenixTypAdresy = (short)adresaVypraveni;
                newAdresa.Email = adresatSubjektu.Email;
                newAdresa.IcoMajitele = fenixIco;

                try
                {
                    _dbContext.EssAdresa.Add(newAdresa);
                    _dbContext.SaveChanges();
                }
                catch (DbUpdateException ex)
                {
                    Console.WriteLine("Chyba při ukládání adresy: " + ex.InnerException?.Message);
                    _dbContext.Entry(newAdresa).State = EntityState.Detached;
                    return null;
                }
            }

            return newAdresa;
        }

        /// <summary>
        /// Finds or creates an address of the given kind for the subject plus an EssAdresaVazba
        /// tying it to the Fenix address id adresa, and returns the binding (null if either insert
        /// fails).
        /// </summary>
        public static EssAdresaVazba? PublishNewEssAdresa(KonektorDbContext _dbContext, AdresatSubjektu adresatSubjektu, int adresa, EssSubjektVazba essSubjektVazba, EnAdresaVypraveni adresaVypraveni, decimal fenixIco)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení adresy do databáze ...");

            var newEssAdresaVazba = new EssAdresaVazba();
            var newEssAdresa = new EssAdresa();
            int Subjekt = 0;

            if (essSubjektVazba != null && adresa != 0)
            {
                EssSubjekt? essSubjektDleId = _dbContext.EssSubjekt
                    .Where(where => where.Id == essSubjektVazba.idSubjekt &&
                                    where.IcoMajitele == fenixIco)
                    .FirstOrDefault();

                if (essSubjektDleId != null)
                {
                    Subjekt = essSubjektDleId.Id;

                    // Unlike the Ds and Email variants, every address of this kind for the subject
                    // is loaded, whatever its data-box id or email.
                    List<EssAdresa>? essAdresy = _dbContext.EssAdresa
                        .Where(where => where.IdSubjekt == essSubjektDleId.Id &&
                                        where.FenixTypAdresy == (int)adresaVypraveni &&
                                        where.IcoMajitele == fenixIco)
                        .ToList();

                    if (essAdresy != null)
                    {
                        if (essAdresy.Count > 0)
                        {

                            // The first address that already has a binding with the same Fenix
                            // address id and subject type wins; both that binding and that address
                            // are reused and the search stops.
                            for (int i = 0; i < essAdresy.Count; i++)
                            {
                                EssAdresaVazba? existujiciAdresaVazba = _dbContext.ESSAdresaVazba
                                .Include(d => d.Adresa)
                                .Where(where => where.IdAdresa == essAdresy[i].Id &&
                                                where.IdAdresaFenix == adresa &&
                                                where.FenixSubjektTyp == (int)adresatSubjektu.organizaceTyp &&
                                                where.Adresa.IcoMajitele == fenixIco)
                                .FirstOrDefault();

                                if (existujiciAdresaVazba != null)
                                {
                                    newEssAdresaVazba = existujiciAdresaVazba;
                                    newEssAdresa = essAdresy[i];
                                    break;
                                }
                            }
                            // With no matching binding, the first loaded address is used; the
                            // query has no ordering, so which one that is depends on the order the
                            // database returns.
                            if (!newEssAdresa.IdSubjekt.HasValue)
                            {
                                newEssAdresa = essAdresy[0];
                            }
                        }
                    }
                }
            }

            // Only reached with a fresh EssAdresa when there is no subject, no address of this
            // kind, or no binding and adresa is 0; the new row gets neither a data-box id nor an
            // email.
            if (!newEssAdresa.IdSubjekt.HasValue)
            {
                newEssAdresa.IdSubjekt = Subjekt;
                newEssAdresa.DatumCasZalozeni = DateTime.Now;
                newEssAdresa.DatumCasEdit = DateTime.Now;
                newEssAdresa.FenixTypAdresy = (short)adresaVypraveni;
                newEssAdresa.IcoMajitele = fenixIco;

                try
                {
                    _dbContext.EssAdresa.Add(newEssAdresa);
                    _dbContext.SaveChanges();
                }
                catch (DbUpdateException ex)
                {
                    Console.WriteLine("Chyba při ukládání adresy: " + ex.InnerException?.Message);
                    _dbContext.Entry(newEssAdresa).State = EntityState.Detached;
                    return null;
                }
            }

            // A binding is created whenever none was found. It points to the reused address or to
            // the one just saved, whose Id is read after its save; e.g. reused address 17 with
            // adresa 305 gives a binding 17 → 305.
            if (!newEssAdresaVazba.IdAdresa.HasValue)
            {

                newEssAdresaVazba.IdAdresa = newEssAdresa.Id;
                newEssAdresaVazba.IdAdresaFenix = adresa; // ID z web service
                newEssAdresaVazba.FenixSubjektTyp = (short)adresatSubjektu.organizaceTyp;

                try
                {
                    _dbContext.ESSAdresaVazba.Add(newEssAdresaVazba);
                    _dbContext.SaveChanges();
                }
                catch (DbUpdateException ex)
                {
                    // By this point a newly created address has already been saved, so returning
                    // null here does not remove that address row.
                    Console.WriteLine("Chyba při ukládání adresy: " + ex.InnerException?.Message);
                    _dbContext.Entry(newEssAdresaVazba).State = EntityState.Detached;
                    return null;
                }

            }

            return (newEssAdresaVazba);

        }

        /// <summary>
        /// Resolves the recipient to an ESS subject and its binding to the Fenix organisation,
        /// creating whichever is missing, and returns the binding; save failures are logged and
        /// rethrown, never turned into null.
        /// </summary>
        public static EssSubjektVazba PublishNewEssSubjekt(KonektorDbContext _dbContext, AdresatSubjektu adresatSubjektu, decimal fenixIco)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení subjektu do databáze ...");
            EssSubjekt newEssSubjekt = new EssSubjekt();
            EssSubjektVazba newEssSubjektVazba = new EssSubjektVazba();
            bool vazbaNalezena = false;


            // First step: an existing binding for the Fenix organisation id and type whose subject
            // belongs to this owner.
            EssSubjektVazba? essSubjektVazbaDleOrg = _dbContext.EssSubjektVazba
                                                .Include(d => d.Subjekt)
                                                .Where(where => where.FenixSubjektId == adresatSubjektu.organizace &&
                                                                where.FenixSubjektTyp == adresatSubjektu.organizaceTyp &&
                                                                where.Subjekt.IcoMajitele == fenixIco)
                                                .FirstOrDefault();

            if (essSubjektVazbaDleOrg == null)
            {
                EssSubjekt? subjekt = null;
                // An ICO of null or 0 is treated as absent and sends the search to the name
                // branch; a subject with a null Ico never matches here.
                if (adresatSubjektu.Ic != null && adresatSubjektu.Ic != 0)
                {
                    subjekt = _dbContext.EssSubjekt
                                        .Where(where => where.Ico == adresatSubjektu.Ic && where.Ico != null && where.IcoMajitele == fenixIco)
                                        .FirstOrDefault();
                }
                else
                {
                    //  Když není IČO, tak se zkusí najít subjekt podle jména, příjmení a data narození
                    if (!string.IsNullOrEmpty(adresatSubjektu.Prijmeni) &&
                        !string.IsNullOrEmpty(adresatSubjektu.Jmeno) &&
                        adresatSubjektu.DatumNarozeni.HasValue)
                    {
                        // When surname, first name or birth date is missing, no search is made,
                        // subjekt stays null and a new subject is created below.
                        subjekt = _dbContext.EssSubjekt
                                            .Where(where => where.Prijmeni == adresatSubjektu.Prijmeni &&
                                                            where.Jmeno == adresatSubjektu.Jmeno &&
                                                            where.DatumNarozeni == adresatSubjektu.DatumNarozeni &&
                                                            where.IcoMajitele == fenixIco)
                                            .FirstOrDefault();
                    }
                }

                // A subject found by ICO or by name is reused and only a new binding to it is
                // added.
                if (subjekt != null)
                {
                    newEssSubjektVazba.FenixSubjektId = adresatSubjektu.organizace;
                    newEssSubjektVazba.FenixSubjektTyp = adresatSubjektu.organizaceTyp;
                    newEssSubjektVazba.idSubjekt = subjekt.Id;
                    try
                    {
                        _dbContext.EssSubjektVazba.Add(newEssSubjektVazba);
                        _dbContext.SaveChanges();
                    }
                    catch (DbUpdateException ex)
                    {
                        Console.WriteLine("Chyba při ukládání subjektu: " + ex.InnerException?.Message);
                        _dbContext.Entry(newEssSubjektVazba).State = EntityState.Detached;
                        // Rethrowing lets the caller see the failure, as this method's return type
                        // is not nullable and has no null to give.
                        throw;
                    }
                    // The binding counts as found once the save above has succeeded. In that case
                    // no new subject is created.
                    vazbaNalezena = true;
                }
            }
            else
            {

                // When the binding exists but its subject is missing or belongs to another owner,
                // vazbaNalezena stays false: a new subject is created and a second binding for the
                // same organisation is added, while the old binding is left in place.
                if (essSubjektVazbaDleOrg.idSubjekt != null)
                {
                    EssSubjekt? essSubjekt = _dbContext.EssSubjekt
                        .Where(where => where.Id == essSubjektVazbaDleOrg.idSubjekt &&
                                        where.IcoMajitele == fenixIco)
                        .FirstOrDefault();

                    if (essSubjekt != null)
                    {
                        newEssSubjektVazba = essSubjektVazbaDleOrg;
                        vazbaNalezena = true;
                    }
                }
            }

            if (!vazbaNalezena)
            {
                // Name fields are trimmed only at the end; null values are left unset on the new
                // subject.
                newEssSubjekt.Ico = adresatSubjektu.Ic;
                if (adresatSubjektu.NazevKomplet != null)
                    newEssSubjekt.Nazev = adresatSubjektu.NazevKomplet.TrimEnd();
                if (adresatSubjektu.Prijmeni != null)
                    newEssSubjekt.Prijmeni = adresatSubjektu.Prijmeni.TrimEnd();
                if (adresatSubjektu.Jmeno != null)
                    newEssSubjekt.Jmeno = adresatSubjektu.Jmeno.TrimEnd();
                newEssSubjekt.DatumNarozeni = adresatSubjektu.DatumNarozeni;
                newEssSubjekt.titulPred = adresatSubjektu.TitulPred;
                newEssSubjekt.TitulZa = adresatSubjektu.TitulZa;
                newEssSubjekt.IcoMajitele = fenixIco;

                // Subject type defaults to 1 and is changed only for the two organisation types
                // below; e.g. Obec with TypSubjektu "P" gives 3, "B" gives 2, "F" with TypCinnosti
                // 3 gives 4 and with TypCinnosti 2 stays 1.
                short SubjektTyp = 1;
                if (adresatSubjektu.organizaceTyp == EnFenixSubejktTyp.Obec)
                {
                    if (adresatSubjektu.TypSubjektu == "P") { SubjektTyp = 3; }

                    if (adresatSubjektu.TypSubjektu == "B") { SubjektTyp = 2; }

                    // For "F", TypCinnosti 0 or 1 gives 2, 3 gives 4, and null or any other value
                    // keeps the default 1.
                    if (adresatSubjektu.TypSubjektu == "F")
                    {
                        if (adresatSubjektu.TypCinnosti != null)
                        {
                            if (adresatSubjektu.TypCinnosti == 0 || adresatSubjektu.TypCinnosti == 1)
                            {
                                SubjektTyp = 2;
                            }
                            if (adresatSubjektu.TypCinnosti == 3)
                            {
                                SubjektTyp = 4;
                            }
                        }
                    }
                }
                // For UradObvznania only TypSubjektu "0" changes the type, to 3; every other
                // organisation type keeps 1.
                if (adresatSubjektu.organizaceTyp == EnFenixSubejktTyp.UradObvznania)
                {
                    if (adresatSubjektu.TypSubjektu == "0")
                    {
                        SubjektTyp = 3;
                    }
                }

                // A null or empty Dic marks the subject as not a VAT payer.
                if (!string.IsNullOrEmpty(adresatSubjektu.Dic))
                {
                    newEssSubjekt.DicIco = adresatSubjektu.Dic;
                    newEssSubjekt.PlatceDph = "A";
                }
                else { newEssSubjekt.PlatceDph = "N"; }
                newEssSubjekt.DatumCasZalozeni = DateTime.Now;
                newEssSubjekt.DatumCasEdit = DateTime.Now;
                newEssSubjekt.SubjektTyp = SubjektTyp;

                try
                {
                    _dbContext.EssSubjekt.Add(newEssSubjekt);
                    _dbContext.SaveChanges();
                }
                catch (DbUpdateException ex)
                {
                    Console.WriteLine("Chyba při ukládání subjektu: " + ex.InnerException?.Message);
                    _dbContext.Entry(newEssSubjekt).State = EntityState.Detached;
                    throw;
                }

                // The binding object is still the fresh one from the start, so this adds a new
                // binding row rather than changing an existing one.
                newEssSubjektVazba.FenixSubjektId = adresatSubjektu.organizace;
                newEssSubjektVazba.FenixSubjektTyp = adresatSubjektu.organizaceTyp;
                // newEssSubjekt.Id is read after the save, which has succeeded at this point.
                newEssSubjektVazba.idSubjekt = newEssSubjekt.Id;

                try
                {
                    _dbContext.EssSubjektVazba.Add(newEssSubjektVazba);
                    _dbContext.SaveChanges();
                }
                catch (DbUpdateException ex)
                {
                    Console.WriteLine("Chyba při ukládání subjektu: " + ex.InnerException?.Message);
                    _dbContext.Entry(newEssSubjektVazba).State = EntityState.Detached;
                    throw;
                }

            }

            return (newEssSubjektVazba);

        }

        /// <summary>
        /// Removes earlier shipments of a document that were never given an IdUnique, together with
        /// their queue records that are still PENDING or in ERROR; it returns null in every case.
        /// </summary>
        public static EssZasilka? DeleteOldEssZasilka(KonektorDbContext _dbContext, int dokument, NastaveniMajitel nastaveniMajitel, EnAdresaVypraveni enAdresaVypraveni, VysledekStatusEssForm nastaveni, AdresatSubjektu adresatSubjektu, string nazevSubjektu, string adresaSubjektu, EssSubjektVazba essSubjektVazba, int? id_adresa_vazba, int? id_adresa, int id_subjekt_vazba)
        {
            ProgressHelper.Instance.SetStatus("Probíhá úprava zásilky v databázi ...");
            // An address kind other than the four below leaves the id at 0, so only shipments
            // stored with method id 0 match.
            int idZpusobVypraveni = 0;
            //ověření nastavených výstupů
            //e-mail
            if (enAdresaVypraveni == EnAdresaVypraveni.Email)
            {
                idZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypElId;
            }
            //DS
            if (enAdresaVypraveni == EnAdresaVypraveni.DatovaSchranka)
            {
                idZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypDsId;
            }
            //pošta
            if (enAdresaVypraveni == EnAdresaVypraveni.Poštovní)
            {
                idZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypPostovniId;
            }
            //osobně
            if (enAdresaVypraveni == EnAdresaVypraveni.OsobniDorucenka)
            {
                idZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypDorucId;
            }

            // Shipments are matched by document, configured delivery method and subject name; the
            // per-recipient ZpusobVypraveniId that PublishNewEssZasilka can apply is not used
            // here.
            var existujiciZasilky = _dbContext.EssZasilka
           .Where(where => where.IdDokument == dokument &&
                           where.IdUnique == null &&
                           where.IdZpusobVypraveni == idZpusobVypraveni &&
                           where.FenixSubjektNazev == nazevSubjektu)
           .ToList();
            if (existujiciZasilky != null)
            {
                if (existujiciZasilky.Count > 0)
                {
                    foreach (var zasilka in existujiciZasilky)
                    {
                        // Queue records in any other processing state are not removed, even though
                        // their shipment is.
                        var eFrontaRecords = _dbContext.EssFronta
                            .Where(f => f.IdEssZaznamu == zasilka.Id && (f.StavZpracovani == "PENDING" || f.StavZpracovani == "ERROR"))
                            .ToList();

                        if(eFrontaRecords.Count > 0)
                        {
                            _dbContext.EssFronta.RemoveRange(eFrontaRecords);
                        }

                        _dbContext.EssZasilka.Remove(zasilka);
                    }
                    // One SaveChanges commits every removal from the loop together.
                    _dbContext.SaveChanges();
                }
            }
            return null;


        }

        /// <summary>
        /// Creates one outgoing shipment for a document and a recipient and returns it, or null if
        /// the insert fails.
        /// </summary>
        public static EssZasilka? PublishNewEssZasilka(KonektorDbContext _dbContext, int dokument, NastaveniMajitel nastaveniMajitel, EnAdresaVypraveni enAdresaVypraveni, VysledekStatusEssForm nastaveni, AdresatSubjektu adresatSubjektu, string nazevSubjektu, string adresaSubjektu, EssSubjektVazba essSubjektVazba, int? id_adresa_vazba, int? id_adresa, int id_subjekt_vazba)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení zásilky do databáze ...");
            var newEssZasilka = new EssZasilka();

            newEssZasilka.EssSmer = EnESSZasilkaSmer.Out;
            newEssZasilka.EssStav = sStavZasilky.Valid;
            newEssZasilka.DatumCasZalozeni = DateTime.Now;
            newEssZasilka.DatumCasEdit = DateTime.Now;
            newEssZasilka.FenixSubjektNazev = nazevSubjektu;
            newEssZasilka.FenixSubjektAdresa = adresaSubjektu;
            newEssZasilka.IdDokument = dokument;
            // Without owner settings the shipment's source id is left unset.
            if (nastaveniMajitel != null) newEssZasilka.EssZdrojId = nastaveniMajitel.EssZdrojFenix;

            //ověření nastavených výstupů
            //e-mail
            if (enAdresaVypraveni == EnAdresaVypraveni.Email)
            {
                newEssZasilka.FenixTypAdresy = EnFenixTypAdresy.Email;
                newEssZasilka.IdZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypElId;
            }
            //DS
            if (enAdresaVypraveni == EnAdresaVypraveni.DatovaSchranka)
            {
                newEssZasilka.FenixTypAdresy = EnFenixTypAdresy.DS;
                newEssZasilka.IdZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypDsId;
            }
            //pošta
            if (enAdresaVypraveni == EnAdresaVypraveni.Poštovní)
            {
                newEssZasilka.FenixTypAdresy = EnFenixTypAdresy.Postovni;
                newEssZasilka.IdZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypPostovniId;
            }
            //osobně
            if (enAdresaVypraveni == EnAdresaVypraveni.OsobniDorucenka)
            {
                newEssZasilka.FenixTypAdresy = EnFenixTypAdresy.Osobni;
                newEssZasilka.IdZpusobVypraveni = nastaveni.NastaveniESSSParametry.ZpusobVypDorucId;
            }
            // A nonzero recipient method overrides the configured one: an e-mail shipment with
            // ZpusobVypElId 5 and a recipient ZpusobVypraveniId 9 is stored with 9.
            if (adresatSubjektu.ZpusobVypraveniId != 0)
            {
                newEssZasilka.IdZpusobVypraveni = adresatSubjektu.ZpusobVypraveniId;
            }
            

            newEssZasilka.IdSubjektVazba = id_subjekt_vazba;

            // The address-binding id is assigned only when given, while IdAdresa is always
            // assigned, including null.
            if (id_adresa_vazba != null)
                newEssZasilka.IdAdresaVazba = id_adresa_vazba;
            newEssZasilka.IdAdresa = id_adresa;

            try
            {
                _dbContext.EssZasilka.Add(newEssZasilka);
                _dbContext.SaveChanges();
            }
            catch (DbUpdateException ex)
            {
                Console.WriteLine("Chyba při ukládání subjektu: " + ex.InnerException?.Message);
                _dbContext.Entry(newEssZasilka).State = EntityState.Detached;
                return null;
            }

            return (newEssZasilka);

        }

        /// <summary>
        /// Creates a new folder from the configured node, document kind, filing plan and owner ICO
        /// and returns it, or null when the insert fails; the body matches PublishNewFolder except
        /// for the type of the settings parameter.
        /// </summary>
        public static EssSpis? PublishNewFolderPrijaty(KonektorDbContext _dbContext, EnUloha FenixUloha, int? Uzivatel, VysledekStatus? nastaveni, string nazevSpisu, string popisSpisu, NastaveniMajitel nastaveniMajitel)
        {

            ProgressHelper.Instance.SetStatus("Probíhá zavedení spisu do databáze ...");


            EssSpis newSpis = new EssSpis();

            newSpis.Nazev = nazevSpisu;
            newSpis.Popis = popisSpisu;
            newSpis.IdSpisovyUzel = nastaveni.NastaveniESSSParametry.SpisovyUzelId;
            newSpis.IdDruhDokumentu = nastaveni.NastaveniESSSParametry.TypDokumentuId;
            newSpis.IdVecnaSkupina = nastaveni.NastaveniESSSParametry.SpisovyPlanId;
            // The owner ICO from the settings is converted to decimal to match the decimal
            // IcoMajitele columns that the lookups in this class compare against.
            newSpis.IcoMajitele = Convert.ToDecimal(nastaveni.NastaveniESSSParametry.IcoMajitele);
            newSpis.DatumCasZalozeni = DateTime.Now;
            newSpis.DatumCasEdit = DateTime.Now;
            newSpis.FenixStav = EnFenixDokumentStav.NovaVazba;
            newSpis.UzivatelId = Uzivatel;
            newSpis.EssStav = sStavSpisu.Valid;
            newSpis.FenixUloha = FenixUloha;
            if (nastaveniMajitel != null) newSpis.EssZdrojId = nastaveniMajitel.EssZdrojFenix;
            newSpis.EssDrzeni = EnESSDrzeni.Out;


            try
            {
                _dbContext.EssSpis.Add(newSpis);
                _dbContext.SaveChanges();
            }
            catch (DbUpdateException ex)
            {
                Console.WriteLine("Chyba při ukládání spisu: " + ex.InnerException?.Message);
                _dbContext.Entry(newSpis).State = EntityState.Detached;
                return null;
            }
            return newSpis;
        }

        /// <summary>
        /// Same field mapping as PublishNewFolderPrijaty, taking the settings as
        /// VysledekStatusEssForm.
        /// </summary>
        public static EssSpis? PublishNewFolder(KonektorDbContext _dbContext, EnUloha FenixUloha, int? Uzivatel, VysledekStatusEssForm nastaveni, string nazevSpisu, string popisSpisu, NastaveniMajitel nastaveniMajitel)
        {

            ProgressHelper.Instance.SetStatus("Probíhá zavedení spisu do databáze ...");


            EssSpis newSpis = new EssSpis();

            newSpis.Nazev = nazevSpisu;
            newSpis.Popis = popisSpisu;
            newSpis.IdSpisovyUzel = nastaveni.NastaveniESSSParametry.SpisovyUzelId;
            newSpis.IdDruhDokumentu = nastaveni.NastaveniESSSParametry.TypDokumentuId;
            newSpis.IdVecnaSkupina = nastaveni.NastaveniESSSParametry.SpisovyPlanId;
            newSpis.IcoMajitele = Convert.ToDecimal(nastaveni.NastaveniESSSParametry.IcoMajitele);
            newSpis.DatumCasZalozeni = DateTime.Now;
            newSpis.DatumCasEdit = DateTime.Now;
            newSpis.FenixStav = EnFenixDokumentStav.NovaVazba;
            newSpis.UzivatelId = Uzivatel;
            newSpis.EssStav = sStavSpisu.Valid;
            newSpis.FenixUloha = FenixUloha;
            if (nastaveniMajitel != null) newSpis.EssZdrojId = nastaveniMajitel.EssZdrojFenix;
            newSpis.EssDrzeni = EnESSDrzeni.Out;


            try
            {
                _dbContext.EssSpis.Add(newSpis);
                _dbContext.SaveChanges();
            }
            catch (DbUpdateException ex)
            {
                Console.WriteLine("Chyba při ukládání spisu: " + ex.InnerException?.Message);
                _dbContext.Entry(newSpis).State = EntityState.Detached;
                return null;
            }
            return newSpis;
        }

        /// <summary>
        /// Marks an outgoing document as taken over by Fenix and returns it, or null when no
        /// document matches.
        /// </summary>
        public static EssDokument? UpdateDoslyDokument(KonektorDbContext _dbContext, EnUloha FenixUloha, long FenixDokumentId, int essDokument, string essCisloJednaciId)
        {
            // Only a valid outgoing document still in NovaVazba with the same reference id
            // matches; after the update its state is PrijmutoESS, so a repeated call with the same
            // arguments finds nothing and returns null.
            var eDokument = _dbContext.EssDokument.Where(where => where.Id == essDokument && where.EssSmer == EnEssDokumentSmer.Out &&
                             where.EssStav == sStavDokumentu.Valid && where.FenixStav == EnFenixDokumentStav.NovaVazba && where.EssCisloJednaciId == essCisloJednaciId).FirstOrDefault();
            if (eDokument != null)
            {
                eDokument.FenixDokumentId = FenixDokumentId;
                eDokument.FenixUloha = FenixUloha;
                eDokument.FenixStav = EnFenixDokumentStav.PrijmutoESS;
                eDokument.FenixDokumentTyp = EnDokladTyp.Out;
                // Only the ELSTER task sets a source here; for other tasks FenixDokumentZdroj
                // keeps its current value.
                if (FenixUloha == EnUloha.AVA_ProcesPrichoziELSTER) eDokument.FenixDokumentZdroj = "kdf_dofaa1";

                _dbContext.SaveChanges();
            }
            return eDokument;
        }

        /// <summary>
        /// Attaches a document to a folder and marks it as taken over by Fenix; unlike
        /// UpdateDoslyDokument it does not check the document's direction or state.
        /// </summary>
        public static EssDokument? UpdateDoslyDokumentVlozenyDoSpisu(KonektorDbContext _dbContext, int essDokument, EnUloha FenixUloha, long FenixDokumentId, string fenixDokumentZdroj, int spis)
        {
            var eDokument = _dbContext.EssDokument.Where(where => where.Id == essDokument).FirstOrDefault();
            if (eDokument != null)
            {
                var eSpis = _dbContext.EssSpis.Where(where => where.Id == spis).FirstOrDefault();
                // The filing plan and node are copied from the folder only when the folder sets
                // them; when the folder is not found, IdSpis is still set to the given id.
                if (eSpis != null)
                {
                    //převzeme vše co máme nastaveno na spisu
                    if(eSpis.IdVecnaSkupina != null) eDokument.IdVecnaSkupina = eSpis.IdVecnaSkupina;
                    if(eSpis.IdSpisovyUzel != null) eDokument.IdSpisovyUzel = eSpis.IdSpisovyUzel;

                }
                eDokument.FenixDokumentId = FenixDokumentId;
                eDokument.FenixUloha = FenixUloha;
                eDokument.FenixDokumentZdroj = fenixDokumentZdroj;
                eDokument.FenixStav = EnFenixDokumentStav.PrijmutoESS;
                eDokument.FenixDokumentTyp = 0;
                eDokument.IdSpis = spis;


                _dbContext.SaveChanges();
            }
            return eDokument;
        }

        /// <summary>
        /// Creates a new outgoing ESS document from the settings and returns it, or null when the
        /// insert fails.
        /// </summary>
        public static EssDokument? PublishNewDocument(KonektorDbContext _dbContext, EnUloha FenixUloha, string FenixDokumentZdroj, long? FenixDokumentId, int? Uzivatel, string NazevDokumentu, string PopisDokumentu, VysledekStatusEssForm nastaveni, NastaveniMajitel nastaveniMajitel, int FenixDokTyp, EssSpis essSpis, bool evidovatVeSpisoveSluzbe)
        {

            ProgressHelper.Instance.SetStatus("Probíhá zavedení dokumentu do databáze ...");
            //u e-mailů (asi i frontových služeb) nemusíme dokument přiřazovat do existujícího spisu

            int idSpis = 0;
            if (essSpis != null)
            {
                idSpis = essSpis.Id;
            }

            var newEssDokument = new EssDokument();

            newEssDokument.Nazev = NazevDokumentu;

            newEssDokument.Popis = PopisDokumentu;
            newEssDokument.DatumZalozeni = DateTime.Now;
            newEssDokument.DatumCasUpravy = DateTime.Now;

            newEssDokument.FenixUloha = FenixUloha;
            newEssDokument.FenixDokumentZdroj = FenixDokumentZdroj;
            newEssDokument.FenixDokumentId = FenixDokumentId;

            // parametr konfigurace 
            newEssDokument.EssForma = nastaveni.NastaveniESSSParametry.EssForma; //(1 - digitální, 2 - analogová)

            newEssDokument.EssSmer = EnEssDokumentSmer.Out; //(1 - příchozí, 2 - odchozí)

            newEssDokument.EssStav = sStavDokumentu.Valid;

            // The Fenix document type is picked in order, the last rule that applies winning: e.g.
            // AVA_ProcesOdchoziEM with FenixDokTyp 0 gives Email, the same task with FenixDokTyp 4
            // gives the type cast from 4.
            var typFenixDokumentu = EnDokladTyp.Out;

            if (FenixUloha == EnUloha.AVA_ProcesOdchoziEM) typFenixDokumentu = EnDokladTyp.Email;
            if (FenixUloha == EnUloha.AVA_ProcesOdchoziFS) typFenixDokumentu = EnDokladTyp.Email;
            if (FenixUloha == EnUloha.AVA_ProcesOstatniHumanResource) typFenixDokumentu = EnDokladTyp.AVA_ProcesOdchoziHumanResource;
            if (FenixUloha == EnUloha.AVA_ProcesPrichoziDisWorkflow) typFenixDokumentu = EnDokladTyp.AVA_ProcesPrichoziDisWorkflow;
            if (FenixUloha == EnUloha.AVA_ProcesOstatniTemis) typFenixDokumentu = EnDokladTyp.AVA_ProcesOstatniTemis;
            if (FenixDokTyp > 0) typFenixDokumentu = (EnDokladTyp)FenixDokTyp;

            newEssDokument.FenixStav = EnFenixDokumentStav.NovaVazba;
            newEssDokument.FenixDokumentTyp = typFenixDokumentu; //(viz číselník)
            newEssDokument.UzivatelId = Uzivatel;

            newEssDokument.IcoMajitele = Convert.ToDecimal(nastaveni.NastaveniESSSParametry.IcoMajitele);
            newEssDokument.IdVecnaSkupina = nastaveni.NastaveniESSSParametry.SpisovyPlanId;
            newEssDokument.IdDruhDokumentu = nastaveni.NastaveniESSSParametry.TypDokumentuId;
            newEssDokument.IdSpisovyUzel = nastaveni.NastaveniESSSParametry.SpisovyUzelId;
            newEssDokument.EssForma = nastaveni.NastaveniESSSParametry.EssForma;

            if (nastaveniMajitel != null) newEssDokument.EssZdrojId = nastaveniMajitel.EssZdrojFenix;
            // A missing folder, or one with Id 0, leaves IdSpis unset.
            if (idSpis != 0) newEssDokument.IdSpis = idSpis;

            // Documents not to be recorded in the filing service get the NevyrizujeSpisovka
            // holding state instead of Out.
            if(evidovatVeSpisoveSluzbe)
                newEssDokument.EssDrzeni = EnESSDrzeni.Out; //(viz číselník)
            else
                newEssDokument.EssDrzeni = EnESSDrzeni.NevyrizujeSpisovka; //(viz číselník)
            try
            {
                _dbContext.EssDokument.Add(newEssDokument);
                _dbContext.SaveChanges();
            }
            catch (DbUpdateException ex)
            {
                Console.WriteLine("Chyba při ukládání subjektu: " + ex.InnerException?.Message);
                _dbContext.Entry(newEssDokument).State = EntityState.Detached;
                return null;
            }

            return newEssDokument;


        }

        /// <summary>
        /// Overwrites name, description, task, source, Fenix id and user of an existing document
        /// and saves it.
        /// </summary>
        public static EssDokument? UpdateDocument(KonektorDbContext _dbContext, int? essDokument, EnUloha FenixUloha, string FenixDokumentZdroj, int? FenixDokumentId, int? Uzivatel, string NazevDokumentu, string PopisDokumentu)
        {

            ProgressHelper.Instance.SetStatus("Probíhá aktualizace dokumentu v databázi ...");

            var newEssDokument = _dbContext.EssDokument.Where(where => where.Id == essDokument).FirstOrDefault();

            newEssDokument.DatumCasUpravy = DateTime.Now;
            newEssDokument.Nazev = NazevDokumentu;
            newEssDokument.Popis = PopisDokumentu;

            newEssDokument.FenixUloha = FenixUloha;
            newEssDokument.FenixDokumentZdroj = FenixDokumentZdroj;
            newEssDokument.FenixDokumentId = FenixDokumentId;

            newEssDokument.UzivatelId = Uzivatel;

            // Update marks every property of the entity as modified, so all columns are written
            // back, not only the fields set above.
            _dbContext.EssDokument.Update(newEssDokument);
            _dbContext.SaveChanges();


            return newEssDokument;


        }

        /// <summary>
        /// Links a document to a folder; UpdateDocumentProSpisRollBack clears the same link again.
        /// A document id that is not found gives null and no change.
        /// </summary>
        public static EssDokument? UpdateDocumentProSpis(KonektorDbContext _dbContext, int essDokumentId, int essSpisId)
        {
            ProgressHelper.Instance.SetStatus("Probíhá aktualizace dokumentu v databázi ...");
            var existujiciDokument = _dbContext.EssDokument.Where(where => where.Id == essDokumentId).FirstOrDefault();
            if (existujiciDokument != null)
            {
                existujiciDokument.IdSpis = essSpisId;
                _dbContext.EssDokument.Update(existujiciDokument);
                _dbContext.SaveChanges();
            }
            return existujiciDokument;
        }

        /// <summary>
        /// Sets IdSpis back to null, undoing UpdateDocumentProSpis for the document.
        /// </summary>
        public static EssDokument? UpdateDocumentProSpisRollBack(KonektorDbContext _dbContext, int essDokumentId)
        {
            ProgressHelper.Instance.SetStatus("Probíhá aktualizace dokumentu v databázi ...");
            var existujiciDokument = _dbContext.EssDokument.Where(where => where.Id == essDokumentId).FirstOrDefault();
            if (existujiciDokument != null)
            {
                existujiciDokument.IdSpis = null;
                _dbContext.EssDokument.Update(existujiciDokument);
                _dbContext.SaveChanges();
            }
            return existujiciDokument;
        }

        /// <summary>
        /// Links a Fenix file (soubor) to an ESS document under a display name; save errors are not
        /// caught and reach the caller.
        /// </summary>
        public static EssSoubor PublishNewEssSoubor(KonektorDbContext _dbContext, int soubor, int dokument, string nazev)
        {
            ProgressHelper.Instance.SetStatus("Probíhá zavedení souboru do databáze ...");
            var newEssSoubor = new EssSoubor();

            newEssSoubor.IdSoubor = soubor;
            newEssSoubor.IdDokument = dokument;
            newEssSoubor.Nazev = nazev;
            newEssSoubor.DatumCasEdit = DateTime.Now;
            newEssSoubor.DatumCasZalozeni = DateTime.Now;

            _dbContext.EssSoubor.Add(newEssSoubor);
            _dbContext.SaveChanges();

            return newEssSoubor;
        }

        /// <summary>
        /// Finds a folder only when source id, folder number, source folder id and name all match
        /// exactly; returns null otherwise.
        /// </summary>
        public static EssSpis? GetEssSpisFromFolderDetail(KonektorDbContext _dbContext, FolderModelDetail folderDetail)
        {
            EssSpis essSpis = _dbContext.EssSpis
                .Where(s => s.EssZdrojId == folderDetail.ApplicationSourceId &&
                             s.EssSpisovaZnacka == folderDetail.FolderNumber &&
                             s.EssHodnotaId == folderDetail.SourceFolderId &&
                             s.Nazev == folderDetail.Name)
                .FirstOrDefault();

            if (essSpis != null)
            {
                return essSpis;
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// Returns the folder of the newest document (highest Id) with the given Fenix id, source,
        /// task and owner that is already in a folder, or null when there is none.
        /// </summary>
        public static EssSpis? GetEssSpisFromDokumentDetail(KonektorDbContext _dbContext, long fenixDokumentId, string fenixDokumentZdroj, EnUloha FenixUloha, int uzivatel, double ico)
        {
            // Najděte nejnovější záznam dokumentu
            var existujiciDokument = _dbContext.EssDokument
                .Where(where => where.FenixDokumentId == fenixDokumentId &&
                                where.FenixDokumentZdroj == fenixDokumentZdroj &&
                                where.FenixUloha == FenixUloha &&
                                where.IcoMajitele == (decimal)ico &&
                                where.IdSpis != null)
                .OrderByDescending(where => where.Id)
                .FirstOrDefault();

            if (existujiciDokument != null)
            {
                int? spis = existujiciDokument.IdSpis;
                if (spis.HasValue)
                {
                    // Najděte souvisejíci spis
                    var existujiciSpis = _dbContext.EssSpis
                        .AsNoTracking()
                        .FirstOrDefault(where => where.Id == spis);

                    if (existujiciSpis != null)
                    {
                        return existujiciSpis;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Replaces the content of an existing file and throws InvalidOperationException when the
        /// file id is unknown, rather than returning null.
        /// </summary>
        public static void UpdateFenixSoubor(KonektorDbContext _dbContext, int soubor, byte[] obsah)
        {
            ProgressHelper.Instance.SetStatus("Probíhá aktualizace souboru v databázi ...");

            var existujiciFenixSoubor = _dbContext.FenixSoubor
            .Where(where => where.IdSoubor == soubor).FirstOrDefault();

            if (existujiciFenixSoubor != null)
            {
                existujiciFenixSoubor.Obsah = obsah;

                _dbContext.FenixSoubor.Update(existujiciFenixSoubor);
                _dbContext.SaveChanges();
            }
            else
            {
                throw new InvalidOperationException($"Záznam souboru {soubor} nebyl nalezen v databázi.");
            }

        }

        /// <summary>
        /// Returns the tracked file row for the id, or null.
        /// </summary>
        public static FenixSoubory? GetFenixSoubor(KonektorDbContext _dbContext, int soubor)
        {
            return _dbContext.FenixSoubor.Where(where => where.IdSoubor == soubor).FirstOrDefault();
        }

        /// <summary>
        /// The application name is first turned into a task value by AplnameConvertor, and the
        /// filter uses that task.
        /// </summary>
        public static EssDokument? GetEssDokument(KonektorDbContext _dbContext, string aplname, string fenixDokumentZdroj, long fenixDokumentId)
        {
            // Unlike GetEssSpisFromDokumentDetail, the owner is not filtered on. The newest document
            // for the task, source and id is returned; a document with no stored source (an incoming
            // one taken over outside ELSTER, see UpdateDoslyDokument) still matches.
            var fenixUloha = Shared.AplnameConvertor.GetUloha(aplname);
            //Najdi nejnovější záznam dokumentu
            return _dbContext.EssDokument
                .Where(where => where.FenixDokumentId == fenixDokumentId &&
                                (where.FenixDokumentZdroj == fenixDokumentZdroj || where.FenixDokumentZdroj == null) &&
                                where.FenixUloha == fenixUloha)
                .OrderByDescending(where => where.Id)
                .FirstOrDefault();
        }

        /// <summary>
        /// Read without tracking: changes to the returned document are not saved unless it is
        /// attached or updated explicitly.
        /// </summary>
        public static EssDokument? GetEssDokumentDleId(KonektorDbContext _dbContext, int EssDokumentId)
        {
            return _dbContext.EssDokument.AsNoTracking().Where(where => where.Id == EssDokumentId).FirstOrDefault();
        }

        /// <summary>
        /// Returns the newest published record (highest Id) for an ESS document id, matched by the
        /// table name "ess_dokument", or null.
        /// </summary>
        public static AvaPublishedRecord? GetDokumentRecordId(KonektorDbContext _dbContext, int dokument)
        {
            //Najdi nejnovější záznam dokumentu
            return _dbContext.AvaPublishedRecord
        .Where(where => where.RecordIdFenix == dokument &&
                       where.TableNameFenix == "ess_dokument")
        .OrderByDescending(where => where.Id)
        .FirstOrDefault();
        }

        /// <summary>
        /// Same lookup as GetDokumentRecordId for folders, matched by the table name "ess_spis".
        /// </summary>
        public static AvaPublishedRecord? GetSpisRecordId(KonektorDbContext _dbContext, int spis)
        {
            return _dbContext.AvaPublishedRecord
         .Where(where => where.RecordIdFenix == spis &&
                       where.TableNameFenix == "ess_spis")
         .OrderByDescending(where => where.Id)
         .FirstOrDefault();
        }

        /// <summary>
        /// True when any owner settings row has this ICO, false otherwise.
        /// </summary>
        public static bool GetMajitelDleIco(KonektorDbContext _dbContext, decimal icoMajitele)
        {
            var majitel = _dbContext.NastaveniMajitelu
                .Where(where => where.Ico == icoMajitele)
                .FirstOrDefault();

            if (majitel != null)
                return true;
            else
                return false;
        }

    }
}
