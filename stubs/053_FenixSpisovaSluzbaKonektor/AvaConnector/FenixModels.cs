// Stand-in for the vendor's ASOL.FenixAvaConnector.Contracts.FenixModels (not served): the entity and request
// classes 053 uses, with the properties it reads and writes (EF Core maps them by name).
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;

namespace ASOL.FenixAvaConnector.Contracts.FenixModels
{
    public class EssCisSpisovyUzel
    {
        public sStavSpisu? EssStav { get; set; }
        public int Id { get; set; }
        public string Nazev { get; set; }
        public decimal? IcoMajitele { get; set; }
    }

    public class EssCisSpisovyPlan
    {
        public sStavSpisu? EssStav { get; set; }
        public int Id { get; set; }
        public string Nazev { get; set; }
        public int? SkartacniLhuta { get; set; }
        public string SkartacniZnak { get; set; }
        public string SpisovyPlanZnak { get; set; }
        public decimal? IcoMajitele { get; set; }
    }

    public class EssCisDruhDokumentu
    {
        public sStavSpisu? EssStav { get; set; }
        public int Id { get; set; }
        public string Nazev { get; set; }
        public decimal? IcoMajitele { get; set; }
    }

    public class EssDokument
    {
        [NotMapped]
        public bool Check { get; set; }
        public DateTime? DatumCasUpravy { get; set; }
        public DateTime? DatumZalozeni { get; set; }
        public string EssCisloJednaciId { get; set; }
        public EnESSDrzeni EssDrzeni { get; set; }
        public short? EssForma { get; set; }
        public EnEssDokumentSmer EssSmer { get; set; }
        public sStavDokumentu EssStav { get; set; }
        public int? EssZdrojId { get; set; }
        public long? FenixDokumentId { get; set; }
        public EnDokladTyp FenixDokumentTyp { get; set; }
        public string FenixDokumentZdroj { get; set; }
        public EnFenixDokumentStav FenixStav { get; set; }
        public EnUloha FenixUloha { get; set; }
        public decimal? IcoMajitele { get; set; }
        public int Id { get; set; }
        public int? IdDruhDokumentu { get; set; }
        public int? IdSpis { get; set; }
        public int? IdSpisovyUzel { get; set; }
        public int? IdVecnaSkupina { get; set; }
        public string Nazev { get; set; }
        public string NazevPriloh { get; set; }
        public int? PocetPriloh { get; set; }
        public string Popis { get; set; }
        public EssSpis Spis { get; set; }
        public string Uzivatel { get; set; }
        public int? UzivatelId { get; set; }
        public ICollection<EssZasilka> Zasilky { get; set; }
        public EssCisSpisovyPlan VecnaSkupina { get; set; }
    }

    public class EssCisZpusobVypraveni
    {
        public EssCisZpusobManipulace EssCisZpusobManipulace { get; set; }
        public sStavSpisu? EssStav { get; set; }
        public int Id { get; set; }
        public string Nazev { get; set; }
        public int? IdDruhZasilky { get; set; }
        public int? IdZpusobManipulace { get; set; }
        public string PostovniSluzbyId { get; set; }
        public decimal? IcoMajitele { get; set; }
    }

    public class EssCisZpusobManipulace
    {
        public int Id { get; set; }
        public string ZpusobManipulaceId { get; set; }
    }

    public class EssCisDruhZasilky
    {
        public int Id { get; set; }
        public string DruhZasilkyId { get; set; }
    }

    public class EssAdresa
    {
        public string DatovaSchrankal { get; set; }
        public DateTime? DatumCasEdit { get; set; }
        public DateTime? DatumCasZalozeni { get; set; }
        public string Email { get; set; }
        public short? FenixTypAdresy { get; set; }
        public decimal? IcoMajitele { get; set; }
        public int Id { get; set; }
        public int? IdSubjekt { get; set; }
        public Guid? IdUnique { get; set; }
    }

    public class EssSoubor
    {
        public DateTime? DatumCasEdit { get; set; }
        public DateTime? DatumCasZalozeni { get; set; }
        public int Id { get; set; }
        public int? IdDokument { get; set; }
        public int? IdSoubor { get; set; }
        public string Nazev { get; set; }
    }

    public class EssSpis
    {
        public DateTime? DatumCasEdit { get; set; }
        public DateTime? DatumCasZalozeni { get; set; }
        public EnESSDrzeni EssDrzeni { get; set; }
        public string EssHodnotaId { get; set; }
        public string EssSpisovaZnacka { get; set; }
        public sStavSpisu EssStav { get; set; }
        public int? EssZdrojId { get; set; }
        public EnFenixDokumentStav FenixStav { get; set; }
        public EnUloha FenixUloha { get; set; }
        public decimal? IcoMajitele { get; set; }
        public int Id { get; set; }
        public int? IdDruhDokumentu { get; set; }
        public int? IdSpisovyUzel { get; set; }
        public int? IdVecnaSkupina { get; set; }
        public string Nazev { get; set; }
        public string Popis { get; set; }
        public int? UzivatelId { get; set; }
        public EssCisSpisovyPlan VecnaSkupina { get; set; }
    }

    public class EssAdresaVazba
    {
        public EssAdresa Adresa { get; set; }
        public short? FenixSubjektTyp { get; set; }
        public int Id { get; set; }
        public int? IdAdresa { get; set; }
        public int? IdAdresaFenix { get; set; }
    }

    public class EssSubjekt
    {
        public DateTime? DatumCasEdit { get; set; }
        public DateTime? DatumCasZalozeni { get; set; }
        public DateTime? DatumNarozeni { get; set; }
        public string DicIco { get; set; }
        public decimal? Ico { get; set; }
        public decimal? IcoMajitele { get; set; }
        public int Id { get; set; }
        public string Jmeno { get; set; }
        public string Nazev { get; set; }
        public string PlatceDph { get; set; }
        public string Prijmeni { get; set; }
        public short? SubjektTyp { get; set; }
        public string TitulZa { get; set; }
        public string titulPred { get; set; }
        public Guid? IdUnique { get; set; }
    }

    public class EssSubjektVazba
    {
        public int? FenixSubjektId { get; set; }
        public EnFenixSubejktTyp? FenixSubjektTyp { get; set; }
        public int Id { get; set; }
        public EssSubjekt Subjekt { get; set; }
        public int? idSubjekt { get; set; }
    }

    public class EssZasilka
    {
        public DateTime? DatumCasEdit { get; set; }
        public DateTime? DatumCasZalozeni { get; set; }
        public EnESSZasilkaSmer EssSmer { get; set; }
        public sStavZasilky EssStav { get; set; }
        public int? EssZdrojId { get; set; }
        public string FenixSubjektAdresa { get; set; }
        public string FenixSubjektNazev { get; set; }
        public EnFenixTypAdresy? FenixTypAdresy { get; set; }
        public int Id { get; set; }
        public int? IdAdresa { get; set; }
        public int? IdAdresaVazba { get; set; }
        public int? IdDokument { get; set; }
        public int? IdSubjektVazba { get; set; }
        public Guid? IdUnique { get; set; }
        public int? IdZpusobVypraveni { get; set; }
        public EssSubjekt Subjekt { get; set; }
    }

    public class EssTransakce
    {
        public int TransakceId { get; set; }
    }

    public class EssFronta
    {
        public int Id { get; set; }
        public int? IdEssZaznamu { get; set; }
        public string StavZpracovani { get; set; }
    }

    public class EssCisKontrolaSouboru
    {
        public decimal? IcoMajitele { get; set; }
        public int Id { get; set; }
        public string Pripona { get; set; }
        public bool Povoleno { get; set; }
    }

    public class FenixMajitel
    {
        public decimal? Ico { get; set; }
        public string NazevOrganizace { get; set; }
    }

    public class FenixEkoSub
    {
        public DateTime? DatNar { get; set; }
        public string Dic { get; set; }
        public string Fax { get; set; }
        public decimal? Ico { get; set; }
        public string IdDs { get; set; }
        public int IdEkoSub { get; set; }
        public string InternetAdresa { get; set; }
        public string Jmeno { get; set; }
        public string NazevOrganizace { get; set; }
        public string NazevZeme { get; set; }
        public char Pldph { get; set; }
        public string Poznamka { get; set; }
        public string Prijmeni { get; set; }
        public string Telefon { get; set; }
        public string TitulZa { get; set; }
        public short? TypCinnosti { get; set; }
        public string TypOsoby { get; set; }
        public string titulPred { get; set; }
    }

    public class FenixAdresa
    {
        public int Adresa { get; set; }
        public string CastObec { get; set; }
        public short? CisOrientacni { get; set; }
        public int? Cisdom { get; set; }
        public string CisloBytu { get; set; }
        public string DodaciPosta { get; set; }
        public string NazMesCast { get; set; }
        public string NazOkr { get; set; }
        public string Obec { get; set; }
        public string PoBox { get; set; }
        public int? Psc { get; set; }
        public string TypAdresy { get; set; }
        public string TypCislaDomu { get; set; }
        public string Ulice { get; set; }
        public string ZnakCisOrientacni { get; set; }
    }

    public class FenixAdresa2
    {
        [Key]
        public int Adresa { get; set; }
        public string CisdomZahranicni { get; set; }
        public string PscZahranicni { get; set; }
        public string Stat { get; set; }
    }

    public class FenixCiziClovek
    {
        public int? Adresa { get; set; }
        public DateTime? DatNar { get; set; }
        public string Fax { get; set; }
        public decimal? Ico { get; set; }
        public string InternetAdresa { get; set; }
        public string Jmeno { get; set; }
        public string Poznamka { get; set; }
        public string Prijmeni { get; set; }
        public string Telefon { get; set; }
        public string TitulZa { get; set; }
        public string TypOsoby { get; set; }
        public string titulPred { get; set; }
    }

    public class FenixClovek
    {
        public int? Adresa { get; set; }
        public DateTime? DatNar { get; set; }
        public string Fax { get; set; }
        public string InternetAdresa { get; set; }
        public string Jmeno { get; set; }
        public string MistoNar { get; set; }
        public string Poznamka { get; set; }
        public string Prijmeni { get; set; }
        public string Telefon { get; set; }
        public string TitulZa { get; set; }
        public string titulPred { get; set; }
    }

    public class FenixPohDluznik
    {
        public DateTime? DatumNarozeni { get; set; }
        public string Fax { get; set; }
        public int IdDluznik { get; set; }
        public string IdDs { get; set; }
        public string InternetAdresa { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string Telefon { get; set; }
        public string TitulPred { get; set; }
        public string TitulZa { get; set; }
        public short? Typ { get; set; }
    }

    public class FenixSoubory
    {
        public int IdSoubor { get; set; }
        public string JmenoSouboru { get; set; }
        public byte[] Obsah { get; set; }
        public string Popis { get; set; }
        public bool ZobrazSoubor { get; set; }
    }

    public class FenixUzivatelOverovaci
    {
        public string Email { get; set; }
        [Key]
        public int IdUziv { get; set; }
    }

    public class FenixEkoSubPfo
    {
        [Key]
        public int IdEkoSub { get; set; }
        public DateTime? DatNar { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string TitulZa { get; set; }
        public string titulPred { get; set; }
    }

    public class AvaConfiguration
    {
        public int Id { get; set; }
        /// <summary>The settings as JSON.</summary>
        public string Configuration { get; set; }

        [NotMapped]
        public AvaConfigurationModel ConfigurationModel => string.IsNullOrEmpty(Configuration) ? null : Newtonsoft.Json.JsonConvert.DeserializeObject<AvaConfigurationModel>(Configuration);
    }

    public class AvaPublishedRecord
    {
        public int Id { get; set; }
        public string RecordId { get; set; }
        public int? RecordIdFenix { get; set; }
        public string TableNameFenix { get; set; }
    }

    public class FenixDispatchCreateRequestModel
    {
        public string DeliveryTypeCode { get; set; }
        public string DispatchSubjectAddressId { get; set; }
        public string DispatchSubjectId { get; set; }
        public string DispatchTypeCode { get; set; }
        public int EssFileCount { get; set; }
        public decimal FenixIco { get; set; }
        public int IdEssZasilka { get; set; }
        public List<string> PostalServiceCode { get; set; }
    }

    public class FenixSubjectModelPublish
    {
        public DateTime? DateOfBirth { get; set; }
        public decimal FenixIco { get; set; }
        public string FirstName { get; set; }
        public string IdentificationNumber { get; set; }
        public string LastName { get; set; }
        public string Name { get; set; }
        public string Note { get; set; }
        public List<FenixSubjectAddressModelCreateRequest> SubjectAddressesToCreate { get; set; }
        public string SubjectTypeCode { get; set; }
        public string TitlePost { get; set; }
        public string TitlePre { get; set; }
    }

    public class FenixSubjectAddressModelCreateRequest
    {
        public FenixSubjectAddressModelCreate createModel { get; set; }
        public int idEssAdresa { get; set; }
    }

    public class FenixSubjectAddressModelCreate
    {
        public string AddressTypeCode { get; set; }
        public string Country { get; set; }
        public string DataBoxNumber { get; set; }
        public string Email { get; set; }
        public string HouseNumber { get; set; }
        public char? HouseNumberType { get; set; }
        public string Line1 { get; set; }
        public string Note { get; set; }
        public string OrientationNumber { get; set; }
        public string OrientationNumberLetter { get; set; }
        public string PartVillageName { get; set; }
        public string PostalCode { get; set; }
        public string StreetName { get; set; }
        public string VillageName { get; set; }
    }

    /// <summary>The connection settings held as JSON in a configuration row.</summary>
    public class AvaConfigurationModel
    {
        public string AgentBaseUrl { get; set; }
        public string AvaBaseUrl { get; set; }
        public string TenantId { get; set; }
        public string ClientId { get; set; }
        public string ClientSecret { get; set; }
        public int HttpTimeout { get; set; }
    }
}
