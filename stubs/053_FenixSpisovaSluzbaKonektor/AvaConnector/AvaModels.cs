// Stand-in for the vendor's ASOL.FenixAvaConnector.Contracts.AvaModels and ASOL.Core.Paging (not served): the
// models of the records-service platform that 053 exchanges with it.
using System;
using System.Collections.Generic;
using ASOL.Core.Paging.Contracts.Filters;

namespace ASOL.FenixAvaConnector.Contracts.AvaModels
{
    public class FolderFilterRequest
    {
        public FolderFilter folderFilter { get; set; }
        public PagingFilter pagingFilter { get; set; }
    }

    public class FolderFilter
    {
        public int? ApplicationSourceId { get; set; }
        public string Authorization { get; set; }
        public string FolderNumber { get; set; }
        public string FolderSymbol { get; set; }
        public string HolderCodes { get; set; }
        public string NameSearch { get; set; }
    }

    public class FolderModelDetail
    {
        public int? ApplicationSourceId { get; set; }
        public DateTime? CreatedOn { get; set; }
        public string FolderNumber { get; set; }
        public int Id { get; set; }
        public string Name { get; set; }
        public string SourceFolderId { get; set; }
    }

    public class ExternalFileModel
    {
        public List<ExternalFileAttribute> Attributes { get; set; }
        public string DmsRowId { get; set; }
        public int Id { get; set; }
        public string Name { get; set; }
        public bool? PrimaryDocument { get; set; }
    }

    public class ExternalFileAttribute
    {
        public int AttributeId { get; set; }
        public string AttributeValueCharacter { get; set; }
    }

    public class DocumentPutInFolderModel { public string FolderNumber { get; set; } }

    /// <summary>An organisation record of the platform.</summary>
    public class OrganizationModel
    {
        public string Name { get; set; }
        public string ModelId { get; set; }
        public string RecordId { get; set; }
    }
}

namespace ASOL.Core.Paging.Contracts.Filters
{
    public class PagingFilter
    {
        public int Limit { get; set; }
        public int Offset { get; set; }
    }
}
