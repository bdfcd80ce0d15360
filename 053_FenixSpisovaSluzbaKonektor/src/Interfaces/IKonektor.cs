using ASOL.FenixAvaConnector.Client;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Newtonsoft.Json;
using Pathoschild.Http.Client;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    /// <summary>
    /// Rozhraní konektoru
    /// </summary>
    [ComVisible(true)]
    [Guid("D4151132-F17E-488D-A0D0-0DD3CF1CA1A1")]
    public interface IKonektor
    {
        /// <summary>
        /// Kontroluje, zda je zobrazen nějaký formulář
        /// </summary>
        bool IsAnyModalFormShowed();

        /// <summary>
        /// Inicializace Konektoru pouze s databází
        /// </summary>
        /// <param name="connectionString">Connection String</param>
        void InitKonektor(string connectionString);

        /// <summary>
        /// Returns the base address the connector uses for AVA calls.
        /// </summary>
        string GetAvaBaseUrl();

        /// <summary>
        /// Zda je AVA dostupná
        /// </summary>
        /// <param name="errorMessage">Chybová hláška</param>
        /// <returns>True - je dostupná</returns>
        bool IsAvaAvailable(ref string errorMessage);

        /// <summary>
        /// Uložit nastavení vzhledu Modulu
        /// </summary>
        VysledekStatus FenixUlozitNastaveni();

        /// <summary>
        /// Načíst nastavení aplikace Fenix
        /// </summary>
        /// <returns>Nastavení aplikace Fenix</returns>
        VysledekStatus FenixNactiNastaveniApp(string g_aplname, double g_ico, int zdroj_id, string zdroj_name, int zdroj_typ);

        /// <summary>
        /// Načíst nastavení aplikace Fenix pro doslou poštu
        /// </summary>
        /// <returns>Nastavení aplikace Fenix</returns>
        public VysledekStatus FenixNactiNastaveniDosleApp(string g_aplname, double g_ico, int zdroj_id, string zdroj_name, int zdroj_typ);

        /// <summary>
        /// Má se zobrazit formulář s nastavením pro parametry na ESSS
        /// </summary>
        /// <param name="aplname">jméno aplikace</param>
        /// <param name="ico">IČO</param>
        /// <param name="zdroj_id">zdroj id</param>
        /// <param name="zdroj_name">zdroj Name</param>
        /// <param name="zdroj_typ">Zdroj typ</param>
        /// <param name="tSubjekt">Odesílatel</param>
        /// <param name="nazev">Název</param>
        /// <param name="ZobrazVzdyNastaveni">zobrazit vždy formulář</param>
        /// <param name="nazevSpisu">název spisu</param>
        /// <param name="uzivatel">id uživatele</param>
        /// <param name="essSpisFromDokument">spis, ke kterému dokument patří, pokud patří</param>
        /// 
        /// <returns>Vstupní parametry a nastavení pro ESS</returns>
        VysledekStatusEssForm FenixNastaveniKomunikaceEsss(string aplname, double ico, int zdroj_id, string zdroj_name, int zdroj_typ, tSubjekt tSubjekt, string nazev, bool ZobrazVzdyNastaveni, string nazevSpisu, int uzivatel, EssSpis essSpisFromDokument, string fenixDokumentZdroj, long fenixDokumentId);

        /// <summary>
        /// Načíst nastavení uživatele Fenix
        /// </summary>
        /// <returns>Nastavení uživatele Fenix</returns>
        VysledekStatus FenixNastaveniUzivatele();

        /// <summary>
        /// Takes an already built client and application settings, so the caller must create both
        /// before calling.
        /// </summary>
        VysledekStatus GetDocumentDosly(string aplname, double ico, long fenixDokumentId, FenixAvaConnectorClient createFenixAvaConnectorClientOptions, NastaveniAplikace fenixNactiNastaveniApp, int uzivatel);
        /// <summary>
        /// Takes a single organisation id as int, unlike the decimal IČO used by the lookups below.
        /// </summary>
        VysledekStatus PublishOrganizationsByIdEkoSub(int organizace);

        /// <summary>
        /// Asynchronní hledání jedné organizace podle fenixIco
        /// </summary>
        /// <param name="fenixIco">IČO jako decimal</param>
        public VysledekStatus GetOrganizationAsync(decimal fenixIco);

        /// <summary>
        /// Looks a document up by IČO only, passed as decimal like GetOrganizationAsync.
        /// </summary>
        public VysledekStatus GetDocument(decimal fenixIco);

        /// <summary>
        /// Založí nebo uloží dokument
        /// </summary>
        /// <param name="vstupniParametry">Vstupní parametry pro dokumentZalozeni</param>
        /// <returns>Svázaný identifikátor dokumentu</returns>
        VysledekStatus PublishDocumentData(DokumentZalozeniParametry vstupniParametry);

        /// <summary>
        /// Nastaví doslou poštu podle fenixId standardem POST
        /// </summary>
        /// <param name="vstupniParametry">Vstupní parametry pro dosle dokumenty</param>
        /// <returns>Vysledek</returns>
        VysledekStatus NastavDosleDokumenty(DoslaPostaParametry vstupniParametry);

        /// <summary>
        /// Vrací údaje o dokumentu podle fenixId standardem POST
        /// </summary>
        /// <param name="vstupniParametry">Vstupní parametry</param>
        /// <returns>Vysledek</returns>
        VysledekStatus GetDocumentData(DoslaPostaParametry vstupniParametry);

        /// <summary>
        /// Deletes by the ESSS document id; the IČO is decimal here as well.
        /// </summary>
        public VysledekStatus DeleteDocument(int essDokument, decimal fenixIco);

        /// <summary>
        /// Vložení souboru do již uloženého dokumentu nebo spisu.
        /// </summary>
        /// <returns>Vysledek, chybová hláška</returns>
        VysledekStatus PublishEssFileData(SouborVlozitKDokParametry vstupniParametry); 



        /// <summary>
        /// The subjekty collection holds the addressees of the dispatch; nastaveni is the result
        /// returned by FenixNastaveniKomunikaceEsss, and pocetSouboru gives the number of files.
        /// </summary>
        VysledekStatus VytvorVypraveni(int essDokument, string aplname, string fenixDokumentZdroj, long fenixDokumentId, System.Collections.ObjectModel.ObservableCollection<AdresatSubjektu> subjekty, decimal fenixIco, NastaveniMajitel nastaveniMajitel, VysledekStatusEssForm nastaveni, int pocetSouboru);

        /// <summary>
        /// Založí dokument.
        /// </summary>
        /// <returns>Vysledek, chybová hláška, identifikátor dokumentu</returns>
        VysledekStatus DokumentZalozeni(DokumentZalozeniParametry vstupniParametry);

        /// <summary>
        /// Zobrazí dokument.
        /// </summary>
        /// <returns>Vysledek, chybová hláška</returns>
        VysledekStatus DokumentZobrazeni(DokumentZobrazeniParametry vstupniParametry);

        /// <summary>
        /// Založení výpravy
        /// </summary>
        /// <returns>Vysledek, chybová hláška</returns>
        VysledekStatus VypraveniZalozeni(VypraveniZalozeniParametry vstupniParametry);

        /// <summary>
        /// Zobrazení spisu
        /// </summary>
        /// <returns>Vysledek, chybová hláška</returns>
        VysledekStatus SpisZobrazeni(SpisZobrazeniParametry vstupniParametry);

        /// <summary>
        /// Zobrazit formulář na nastavení pro parametry ESSS
        /// </summary>
        /// <returns>Vstupní parametry a nastavení pro ESSS</returns>
        VysledekStatus ESSSNactiNastaveni(NastaveniESSSParametry vstupniParametry);

        /// <summary>
        /// Vložení souboru do již uloženého dokumentu nebo spisu.
        /// </summary>
        /// <returns>Vysledek, chybová hláška</returns>
        VysledekStatus SouborVlozitKDokumentu(SouborVlozitKDokParametry vstupniParametry);

        /// <summary>
        /// Provede zahájení transakce.
        /// </summary>
        /// <returns>ID transakce</returns>
        int BeginTransaction();

        /// <summary>
        /// Provede uložení transakce do databáze.
        /// </summary>
        bool CommitTransaction();

        /// <summary>
        /// Provede zrušení/vrácení transakce do původního stavu.
        /// </summary>
        bool RollbackTransaction();

    }
}
