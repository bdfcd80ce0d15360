using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using ASOL.FenixAvaConnector.Contracts.AvaModels;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;

namespace Fenix.SpisovaSluzba.Konektor.Classes.Models
{
    /// <summary>
    /// Settings of one Fenix application (module) for the records service.
    /// </summary>
    public class NastaveniAplikace
    {
        public bool AktivniVazba { get; set; }
        public CisDruhPriloh DruhPriloh { get; set; }
        public int? DruhPrilohId { get; set; }
        public short? EssForma { get; set; }
        [NotMapped]
        public string EssFormaNazev { get; set; }
        public int Id { get; set; }
        public short PraceSeSpisem { get; set; }
        [NotMapped]
        public string PraceSeSpisemNazev { get; set; }
        public bool PrilohaElVzdy { get; set; }
        public bool PrioritaDefault { get; set; }
        public short? PrioritaDs { get; set; }
        public short? PrioritaEl { get; set; }
        public short? PrioritaTrvala { get; set; }
        public short? Prioritadoruc { get; set; }
        public EssCisSpisovyPlan SpisovyPlan { get; set; }
        public int? SpisovyPlanId { get; set; }
        public EssCisSpisovyUzel SpisovyUzel { get; set; }
        public int? SpisovyUzelId { get; set; }
        public EssCisDruhDokumentu TypDokumentu { get; set; }
        public int? TypDokumentuId { get; set; }
        public bool ZobrazVzdyNastaveni { get; set; }
        public EssCisZpusobVypraveni ZpusobVypDoruc { get; set; }
        public int? ZpusobVypDorucId { get; set; }
        public EssCisZpusobVypraveni ZpusobVypDs { get; set; }
        public int? ZpusobVypDsId { get; set; }
        public EssCisZpusobVypraveni ZpusobVypEl { get; set; }
        public int? ZpusobVypElId { get; set; }
        public EssCisZpusobVypraveni ZpusobVypPostovni { get; set; }
        public int? ZpusobVypPostovniId { get; set; }
    }

    /// <summary>
    /// Settings of one holder (organisation) for the records service.
    /// </summary>
    public class NastaveniMajitel
    {
        public int? EssZdrojFenix { get; set; }
        public decimal Ico { get; set; }
        public int Id { get; set; }
        public List<NastaveniVlastnik> NastaveniVlastniku { get; set; }
        public string Nazev { get; set; }
    }

    /// <summary>
    /// Settings of one owner (source of documents) under a holder.
    /// </summary>
    public class NastaveniVlastnik
    {
        public int Id { get; set; }
        [NotMapped]
        public object Icon { get; set; }
        public NastaveniAplikace NastaveniAplikace { get; set; }
        public int NastaveniAppId { get; set; }
        public NastaveniMajitel NastaveniMajitel { get; set; }
        public int? NastaveniMajitelId { get; set; }
        public string Nazev { get; set; }
        public EnUloha Uloha { get; set; }
        public int? ZdrojId { get; set; }
        [NotMapped]
        public string ZdrojIdVisible { get; set; }
        public EnFenixZdrojTyp ZdrojTyp { get; set; }
        [NotMapped]
        public string ZdrojTypNazev { get; set; }
    }

    /// <summary>
    /// Code list of attachment kinds.
    /// </summary>
    public class CisDruhPriloh
    {
        public int Id { get; set; }
        public string Nazev { get; set; }
        public decimal? IcoMajitele { get; set; }
    }

    /// <summary>
    /// A file of a document as shown in the file list.
    /// </summary>
    public class AvaFileModel
    {
        public ExternalFileModel ExternalFileModel { get; set; }
        public byte[] FileEncodedContent { get; set; }
        public string FileEncodingType { get; set; }
        public long FileSizeInBytes { get; set; }
        public int Id { get; set; }
        public string MimeType { get; set; }
        public string Name { get; set; }
        public FileExternalExtension ExternalFileExtension { get; set; }
    }

    /// <summary>
    /// Settings of a file kept in the records service (attributes, primary flag, MIME type).
    /// </summary>
    public class FileExternalExtension
    {
        public List<ExternalFileAttribute> Attributes { get; set; }
        public bool? PrimaryDocument { get; set; }
        public string MimeType { get; set; }
    }
}

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts
{
    /// <summary>
    /// Database kinds the connector's context can work with.
    /// </summary>
    public enum DbTypes { SqlServer = 0, Oracle = 1 }
}
