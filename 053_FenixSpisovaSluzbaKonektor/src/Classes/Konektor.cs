using ASOL.FenixAvaConnector.Client;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using AVAConfig.Communication;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Interfaces;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using Microsoft.EntityFrameworkCore;
using Microsoft.EntityFrameworkCore.Storage;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using System.Collections.ObjectModel;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor
{
    /// <summary>
    /// The connector the Fenix host creates by ProgId: it works on the connector's database (set by InitKonektor),
    /// opens the settings and document windows, and sends documents, files, subjects and dispatches to the records
    /// service after the integrator licence has been confirmed online.
    /// </summary>
    [ComVisible(true)]
    [Guid("6B1B5C0E-3E52-4F7B-9C55-2F0B8F3E8A11")]
    [ProgId("Fenix.SpisovaSluzba.Konektor.Konektor")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComDefaultInterface(typeof(IKonektor))]
    public class Konektor : IKonektor
    {
        KonektorDbContext dbContext;
        IDbContextTransaction transakce;

        public bool IsAnyModalFormShowed()
        {
            return Extensions.WindowManager.IsAnyModalWindow();
        }

        /// <summary>
        /// An ODBC connect string of the host ("DSN=...;DATABASE=...;UID=...;PWD=...") is turned into a SQL Server
        /// connection string through the data source's registry settings; any other string is used as given.
        /// </summary>
        public void InitKonektor(string connectionString)
        {
            if (ConnectionStringHelper.GetParsedValue(connectionString, "DSN") != "")
            {
                var info = ConnectionStringHelper.GetNetConstrFromDsnConnect(connectionString);
                connectionString = $"Data Source={info.DataSource};Initial Catalog={info.InitialCatalog};User ID={info.UserId};Password={info.Password}";
            }
            dbContext = new KonektorDbContext(connectionString);
        }

        public string GetAvaBaseUrl()
        {
            return dbContext.AvaKonfigurace.FirstOrDefault()?.ConfigurationModel?.AvaBaseUrl;
        }

        /// <summary>
        /// Signs in to the platform and checks the integrator licence; without a configuration row there is no
        /// licence to check.
        /// </summary>
        public bool IsAvaAvailable(ref string errorMessage)
        {
            var konfigurace = dbContext.AvaKonfigurace.FirstOrDefault()?.ConfigurationModel;
            if (konfigurace == null)
            {
                errorMessage = LicenseMessageGenerator.GenerateMissingLicenseException().Message;
                return false;
            }
            string host = konfigurace.AvaBaseUrl.Contains("://") ? konfigurace.AvaBaseUrl : "https://" + konfigurace.AvaBaseUrl;
            var helper = new AVACommHelper(host, konfigurace.ClientId, konfigurace.ClientSecret, konfigurace.TenantId,
                konfigurace.HttpTimeout > 0 ? TimeSpan.FromSeconds(konfigurace.HttpTimeout) : (TimeSpan?)null);
            try
            {
                bool licence = helper.HasIntegratorLicenseAsync().GetAwaiter().GetResult();
                errorMessage = licence ? "" : helper.GetErrorMessage();
                return licence;
            }
            catch (Exception ex)
            {
                errorMessage = helper.GetErrorMessage() ?? ex.Message;
                return false;
            }
        }

        public VysledekStatus FenixUlozitNastaveni()
        {
            dbContext.SaveChanges();
            return new VysledekStatus { Status = EnStatus.OK };
        }

        /// <summary>
        /// Opens the owner and application settings of the holder.
        /// </summary>
        public VysledekStatus FenixNactiNastaveniApp(string g_aplname, double g_ico, int zdroj_id, string zdroj_name, int zdroj_typ)
        {
            var window = new FrmVyberNastaveniVlastnik();
            window.DataContext = new VyberNastaveniVlastnikViewModel(dbContext);
            window.ShowModal();
            return NastaveniStatus(g_aplname, (decimal)g_ico, zdroj_id, zdroj_name, zdroj_typ);
        }

        /// <summary>
        /// Opens the settings of the owners that incoming documents come to.
        /// </summary>
        public VysledekStatus FenixNactiNastaveniDosleApp(string g_aplname, double g_ico, int zdroj_id, string zdroj_name, int zdroj_typ)
        {
            var window = new FrmNastaveniVlastnik();
            window.DataContext = new NastaveniVlastnikViewModel(dbContext);
            window.ShowModal();
            return NastaveniStatus(g_aplname, (decimal)g_ico, zdroj_id, zdroj_name, zdroj_typ);
        }

        VysledekStatus NastaveniStatus(string aplname, decimal ico, int zdroj_id, string zdroj_name, int zdroj_typ)
        {
            var nastaveni = Extensions.VratNastaveniAplikace(dbContext, aplname, ico, zdroj_id, zdroj_name, zdroj_typ);
            if (nastaveni == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Pro aplikaci " + aplname + " není nastavení eSSL." };
            return new VysledekStatus { Status = EnStatus.OK, NastaveniESSSParametry = Parametry(nastaveni, ico) };
        }

        static NastaveniESSSParametry Parametry(NastaveniAplikace nastaveni, decimal ico)
        {
            return new NastaveniESSSParametry
            {
                PraceSeSpisem = nastaveni.PraceSeSpisem,
                PrioritaDs = nastaveni.PrioritaDs ?? 0,
                PrioritaEl = nastaveni.PrioritaEl ?? 0,
                PrioritaTrvala = nastaveni.PrioritaTrvala ?? 0,
                Prioritadoruc = nastaveni.Prioritadoruc ?? 0,
                TypDokumentuId = nastaveni.TypDokumentuId ?? 0,
                SpisovyPlanId = nastaveni.SpisovyPlanId ?? 0,
                DruhPrilohId = nastaveni.DruhPrilohId ?? 0,
                ZpusobVypDsId = nastaveni.ZpusobVypDsId ?? 0,
                ZpusobVypElId = nastaveni.ZpusobVypElId ?? 0,
                ZpusobVypDorucId = nastaveni.ZpusobVypDorucId ?? 0,
                ZpusobVypPostovniId = nastaveni.ZpusobVypPostovniId ?? 0,
                SpisovyUzelId = nastaveni.SpisovyUzelId ?? 0,
                EssForma = nastaveni.EssForma ?? 0,
                IcoMajitele = ico
            };
        }

        /// <summary>
        /// Shows the dialog for sending one Fenix document (skipped when the settings say so and it is not asked
        /// for) and returns what the user confirmed.
        /// </summary>
        public VysledekStatusEssForm FenixNastaveniKomunikaceEsss(string aplname, double ico, int zdroj_id, string zdroj_name, int zdroj_typ, tSubjekt tSubjekt, string nazev, bool ZobrazVzdyNastaveni, string nazevSpisu, int uzivatel, EssSpis essSpisFromDokument, string fenixDokumentZdroj, long fenixDokumentId)
        {
            var vysledek = new VysledekStatusEssForm { Subjekt = tSubjekt };
            var nastaveni = Extensions.VratNastaveniAplikace(dbContext, aplname, (decimal)ico, zdroj_id, zdroj_name, zdroj_typ);
            if (nastaveni == null)
            {
                vysledek.Status = EnStatus.ERROR;
                vysledek.Zprava = "Pro aplikaci " + aplname + " není nastavení eSSL.";
                return vysledek;
            }
            if (!ZobrazVzdyNastaveni && !nastaveni.ZobrazVzdyNastaveni)
            {
                vysledek.NastaveniESSSParametry = Parametry(nastaveni, (decimal)ico);
                vysledek.NastaveniESSSParametry.NazevDokumentu = nazev;
                vysledek.NastaveniESSSParametry.NazevSpisu = nazevSpisu;
                vysledek.NastaveniESSSParametry.EssSpis = essSpisFromDokument;
                vysledek.NastaveniESSSParametry.Subjekty = tSubjekt?.AdresatSubjektuSeznam;
                vysledek.NastaveniESSSParametry.EvidovatVeSpisoveSluzbe = true;
                return vysledek;
            }
            var window = new FrmNastaveniKomunikaceEss();
            var viewModel = new NastaveniKomunikaceEssViewModel(dbContext, window, nastaveni, (decimal)ico, fenixDokumentZdroj, fenixDokumentId, essSpisFromDokument, uzivatel, tSubjekt, nazev, nazevSpisu, vysledek);
            FenixAvaConnectorClient client = Klient();
            if (client != null)
                viewModel.getFoldersFunc = client.GetFolders;
            window.DataContext = viewModel;
            window.ShowModal();
            vysledek.Status = vysledek.NastaveniESSSParametry == null ? EnStatus.Storno : EnStatus.OK;
            return vysledek;
        }

        public VysledekStatus FenixNastaveniUzivatele()
        {
            var window = new FrmNastaveniMajitel();
            var viewModel = new NastaveniMajitelViewModel(dbContext, null);
            viewModel.RequestClose += window.Close;
            window.DataContext = viewModel;
            window.ShowModal();
            return new VysledekStatus { Status = EnStatus.OK };
        }

        /// <summary>
        /// Shows the incoming documents of the holder to take one over into Fenix.
        /// </summary>
        public VysledekStatus GetDocumentDosly(string aplname, double ico, long fenixDokumentId, FenixAvaConnectorClient createFenixAvaConnectorClientOptions, NastaveniAplikace fenixNactiNastaveniApp, int uzivatel)
        {
            var vysledek = new VysledekStatus();
            var window = new FrmEssDoslyDokument();
            window.DataContext = new EssDoslyDokumentViewModel(dbContext, window, aplname, fenixDokumentId, (decimal)ico, createFenixAvaConnectorClientOptions, vysledek, fenixNactiNastaveniApp, uzivatel);
            window.ShowModal();
            return vysledek;
        }

        public VysledekStatus PublishOrganizationsByIdEkoSub(int organizace)
        {
            return Ava(client => client.PublishOrganizationAsync(organizace).GetAwaiter().GetResult(), new VysledekStatus());
        }

        public VysledekStatus GetOrganizationAsync(decimal fenixIco)
        {
            var vysledek = new VysledekStatus();
            return Ava(client =>
            {
                vysledek.organization = client.GetOrganizationsAsync(fenixIco).GetAwaiter().GetResult()
                    .Select(o => new Organization { Name = o.Name, ModelId = o.ModelId, RecordId = o.RecordId }).ToArray();
            }, vysledek);
        }

        /// <summary>
        /// The newest incoming document of the holder that Fenix has not taken over yet.
        /// </summary>
        public VysledekStatus GetDocument(decimal fenixIco)
        {
            var dokument = dbContext.EssDokument.AsNoTracking()
                .Where(d => d.IcoMajitele == fenixIco && d.EssSmer == EnEssDokumentSmer.Prichozi && d.FenixStav == EnFenixDokumentStav.Novy)
                .OrderByDescending(d => d.Id).FirstOrDefault();
            if (dokument == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Žádný nový došlý dokument." };
            return new VysledekStatus { Status = EnStatus.OK, EssDokumentId = dokument.Id, EssCisloJednaciId = dokument.EssCisloJednaciId ?? "", Popis = dokument.Nazev ?? "" };
        }

        /// <summary>
        /// Stores the document (and a new case file when asked for) with its attachments and addressees, and
        /// publishes it to the records service.
        /// </summary>
        public VysledekStatus PublishDocumentData(DokumentZalozeniParametry vstupniParametry)
        {
            var subjekt = new tSubjekt();
            subjekt.NactiDleFenixAdresati(dbContext, vstupniParametry);
            var essSpis = FenixRepository.GetEssSpisFromDokumentDetail(dbContext, vstupniParametry.FenixDokumentId, vstupniParametry.FenixDokumentZdroj, AplnameConvertor.GetUloha(vstupniParametry.Aplname), vstupniParametry.Uzivatel, vstupniParametry.Ico);
            var nastaveni = FenixNastaveniKomunikaceEsss(vstupniParametry.Aplname, vstupniParametry.Ico, vstupniParametry.ZdrojId, vstupniParametry.ZdrojNazev, vstupniParametry.ZdrojTyp, subjekt, vstupniParametry.NazevDokumentu, false, vstupniParametry.NazevSpisu, vstupniParametry.Uzivatel, essSpis, vstupniParametry.FenixDokumentZdroj, vstupniParametry.FenixDokumentId);
            var vysledek = new VysledekStatus { Status = nastaveni.Status, Zprava = nastaveni.Zprava, NastaveniESSSParametry = nastaveni.NastaveniESSSParametry };
            if (nastaveni.Status != EnStatus.OK || !nastaveni.NastaveniESSSParametry.EvidovatVeSpisoveSluzbe)
                return vysledek;

            var parametry = nastaveni.NastaveniESSSParametry;
            var uloha = AplnameConvertor.GetUloha(vstupniParametry.Aplname);
            var majitel = Extensions.VratNastaveniMajitele(dbContext, parametry.IcoMajitele);
            if (parametry.ZalozitNovySpis)
            {
                parametry.EssSpis = FenixRepository.PublishNewFolder(dbContext, uloha, vstupniParametry.Uzivatel, nastaveni, parametry.NazevSpisu, vstupniParametry.PopisSpisu, majitel);
                if (parametry.EssSpis == null)
                    return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Spis se nepodařilo uložit." };
            }
            var dokument = FenixRepository.PublishNewDocument(dbContext, uloha, vstupniParametry.FenixDokumentZdroj, vstupniParametry.FenixDokumentId, vstupniParametry.Uzivatel, parametry.NazevDokumentu ?? vstupniParametry.NazevDokumentu, vstupniParametry.PopisDokumentu, nastaveni, majitel, vstupniParametry.FenixDokTyp, parametry.EssSpis, parametry.EvidovatVeSpisoveSluzbe);
            if (dokument == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Dokument se nepodařilo uložit." };
            foreach (int soubor in Extensions.VratPrilohy(dbContext, nastaveni, parametry.NazevDokumentu ?? "") ?? new List<int>())
                FenixRepository.PublishNewEssSoubor(dbContext, soubor, dokument.Id, parametry.NazevDokumentu);

            vysledek.EssDokumentId = dokument.Id;
            vysledek.DokumentSeSpisem = dokument.IdSpis > 0;
            vysledek.ZobrazitDokument = parametry.ZobrazitDokument;
            Ava(client => client.PublishDocumentAsync(dokument.Id, parametry.IcoMajitele).GetAwaiter().GetResult(), vysledek);
            if (vysledek.Status == EnStatus.OK && parametry.Subjekty != null)
                VytvorVypraveni(dokument.Id, vstupniParametry.Aplname, vstupniParametry.FenixDokumentZdroj, vstupniParametry.FenixDokumentId, parametry.Subjekty, parametry.IcoMajitele, majitel, nastaveni, vstupniParametry.PocetSouboru);
            return vysledek;
        }

        /// <summary>
        /// Marks the incoming document as taken over by the given Fenix document.
        /// </summary>
        public VysledekStatus NastavDosleDokumenty(DoslaPostaParametry vstupniParametry)
        {
            var dokument = FenixRepository.UpdateDoslyDokument(dbContext, AplnameConvertor.GetUloha(vstupniParametry.Aplname), vstupniParametry.FenixDokumentId, vstupniParametry.EssDokument, vstupniParametry.EssCisloJednaciId);
            if (dokument == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Došlý dokument nebyl nalezen." };
            return new VysledekStatus { Status = EnStatus.OK, EssDokumentId = dokument.Id, EssCisloJednaciId = dokument.EssCisloJednaciId ?? "" };
        }

        public VysledekStatus GetDocumentData(DoslaPostaParametry vstupniParametry)
        {
            var dokument = vstupniParametry.EssDokument > 0
                ? FenixRepository.GetEssDokumentDleId(dbContext, vstupniParametry.EssDokument)
                : FenixRepository.GetEssDokument(dbContext, vstupniParametry.Aplname, vstupniParametry.FenixDokumentZdroj, vstupniParametry.FenixDokumentId);
            if (dokument == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Dokument nebyl nalezen." };
            var spis = dokument.IdSpis.HasValue ? dbContext.EssSpis.AsNoTracking().FirstOrDefault(s => s.Id == dokument.IdSpis) : null;
            return new VysledekStatus
            {
                Status = EnStatus.OK,
                EssDokumentId = dokument.Id,
                EssCisloJednaciId = dokument.EssCisloJednaciId ?? "",
                EssSpisovaZnacka = spis?.EssSpisovaZnacka ?? "",
                DokumentSeSpisem = spis != null,
                Popis = dokument.Nazev ?? ""
            };
        }

        public VysledekStatus DeleteDocument(int essDokument, decimal fenixIco)
        {
            return Ava(client => client.DeleteDocumentAsync(essDokument, fenixIco).GetAwaiter().GetResult(), new VysledekStatus { EssDokumentId = essDokument });
        }

        /// <summary>
        /// Stores the given Fenix files with the document and publishes them.
        /// </summary>
        public VysledekStatus PublishEssFileData(SouborVlozitKDokParametry vstupniParametry)
        {
            var dokument = vstupniParametry.EssDokument > 0
                ? FenixRepository.GetEssDokumentDleId(dbContext, vstupniParametry.EssDokument)
                : FenixRepository.GetEssDokument(dbContext, vstupniParametry.Aplname, vstupniParametry.FenixDokumentZdroj, vstupniParametry.fenixDokumentId);
            if (dokument == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Dokument nebyl nalezen." };
            var soubory = vstupniParametry.Soubory.Select(s => FenixRepository.PublishNewEssSoubor(dbContext, s.IdSoubor, dokument.Id, s.JmenoSouboru)).ToList();
            return Ava(client =>
            {
                foreach (var soubor in soubory)
                    client.PublishFileAsync(soubor.Id, (decimal)vstupniParametry.Ico).GetAwaiter().GetResult();
            }, new VysledekStatus { EssDokumentId = dokument.Id });
        }

        /// <summary>
        /// Builds one dispatch request per addressee and sends them to the records service.
        /// </summary>
        public VysledekStatus VytvorVypraveni(int essDokument, string aplname, string fenixDokumentZdroj, long fenixDokumentId, ObservableCollection<AdresatSubjektu> subjekty, decimal fenixIco, NastaveniMajitel nastaveniMajitel, VysledekStatusEssForm nastaveni, int pocetSouboru)
        {
            return Ava(client =>
            {
                foreach (var pozadavek in Extensions.VratFenixDispatchCreateRequestModel(dbContext, essDokument, subjekty, fenixIco, nastaveniMajitel, nastaveni, client, pocetSouboru) ?? new List<FenixDispatchCreateRequestModel>())
                    client.CreateDispatchAsync(pozadavek).GetAwaiter().GetResult();
            }, new VysledekStatus { EssDokumentId = essDokument });
        }

        public VysledekStatus DokumentZalozeni(DokumentZalozeniParametry vstupniParametry)
        {
            return PublishDocumentData(vstupniParametry);
        }

        /// <summary>
        /// Shows the records-service documents stored for the Fenix document.
        /// </summary>
        public VysledekStatus DokumentZobrazeni(DokumentZobrazeniParametry vstupniParametry)
        {
            var window = new FrmEssDokument();
            var viewModel = new EssDokumentViewModel(dbContext, window, AplnameConvertor.GetUloha(vstupniParametry.Aplname), (decimal)vstupniParametry.Ico, vstupniParametry.FenixDokumentZdroj, vstupniParametry.FenixDokumentId);
            window.DataContext = viewModel;
            window.ShowModal();
            return new VysledekStatus { Status = EnStatus.OK, ZobrazitDokument = true, EssDokumentId = viewModel.Dokument.FirstOrDefault(d => d.Check)?.Id ?? 0 };
        }

        /// <summary>
        /// Sends the dispatches of a stored document again to the addressees of its shipments.
        /// </summary>
        public VysledekStatus VypraveniZalozeni(VypraveniZalozeniParametry vstupniParametry)
        {
            int.TryParse(vstupniParametry.IdDokument?.Identifikator?.HodnotaID, out int essDokument);
            var dokument = FenixRepository.GetEssDokumentDleId(dbContext, essDokument);
            if (dokument == null)
                return new VysledekStatus { Status = EnStatus.ERROR, Zprava = "Dokument nebyl nalezen." };
            var subjekty = new ObservableCollection<AdresatSubjektu>(
                (from z in dbContext.EssZasilka.AsNoTracking()
                 join v in dbContext.EssSubjektVazba.AsNoTracking() on z.IdSubjektVazba equals v.Id
                 where z.IdDokument == dokument.Id
                 select new AdresatSubjektu { organizace = v.FenixSubjektId ?? 0, organizaceTyp = v.FenixSubjektTyp, Check = true }).ToList());
            decimal ico = dokument.IcoMajitele ?? 0;
            return VytvorVypraveni(dokument.Id, "", dokument.FenixDokumentZdroj, dokument.FenixDokumentId ?? 0, subjekty, ico, Extensions.VratNastaveniMajitele(dbContext, ico), new VysledekStatusEssForm { NastaveniESSSParametry = new NastaveniESSSParametry { IcoMajitele = ico } }, 1);
        }

        public VysledekStatus SpisZobrazeni(SpisZobrazeniParametry vstupniParametry)
        {
            var window = new FrmEssSpis();
            window.ShowModal();
            return new VysledekStatus { Status = EnStatus.OK };
        }

        /// <summary>
        /// Opens the owner settings and returns those of the application.
        /// </summary>
        public VysledekStatus ESSSNactiNastaveni(NastaveniESSSParametry vstupniParametry)
        {
            var window = new FrmVyberNastaveniVlastnik();
            window.DataContext = new VyberNastaveniVlastnikViewModel(dbContext);
            window.ShowModal();
            return new VysledekStatus { Status = EnStatus.OK, NastaveniESSSParametry = vstupniParametry };
        }

        public VysledekStatus SouborVlozitKDokumentu(SouborVlozitKDokParametry vstupniParametry)
        {
            return PublishEssFileData(vstupniParametry);
        }

        public int BeginTransaction()
        {
            transakce = dbContext.Database.BeginTransaction();
            return transakce.TransactionId.GetHashCode();
        }

        public bool CommitTransaction()
        {
            if (transakce == null)
                return false;
            transakce.Commit();
            transakce.Dispose();
            transakce = null;
            return true;
        }

        public bool RollbackTransaction()
        {
            if (transakce == null)
                return false;
            transakce.Rollback();
            transakce.Dispose();
            transakce = null;
            return true;
        }

        /// <summary>
        /// The platform client from the configuration row, or null when there is none.
        /// </summary>
        FenixAvaConnectorClient Klient()
        {
            var konfigurace = dbContext.AvaKonfigurace.FirstOrDefault()?.ConfigurationModel;
            if (konfigurace == null)
                return null;
            return AvaConnectorClientOptions.CreateFenixAvaConnectorClientOptions(konfigurace.AgentBaseUrl, konfigurace.TenantId, konfigurace.ClientId, konfigurace.ClientSecret, konfigurace.AvaBaseUrl, konfigurace.HttpTimeout > 0 ? konfigurace.HttpTimeout : 120);
        }

        /// <summary>
        /// Runs a platform call behind the licence check; an API error is shown and reported in the result.
        /// </summary>
        VysledekStatus Ava(Action<FenixAvaConnectorClient> volani, VysledekStatus vysledek)
        {
            string chyba = "";
            if (!IsAvaAvailable(ref chyba))
            {
                vysledek.Status = EnStatus.ERROR;
                vysledek.Zprava = chyba;
                return vysledek;
            }
            try
            {
                volani(Klient());
                vysledek.Status = EnStatus.OK;
            }
            catch (Pathoschild.Http.Client.ApiException ex)
            {
                vysledek.Status = EnStatus.ERROR;
                vysledek.Zprava = ex.Message;
                Extensions.ApiExceptionHelper.ShowExceptionMessageBox(ex);
            }
            return vysledek;
        }
    }
}
