using ASOL.FenixAvaConnector.Contracts.AvaModels;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using Microsoft.EntityFrameworkCore;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

/// <summary>
/// View model of FrmEssSpisVyber: lists the case files (or documents) of the records service to pick one.
/// For the communication screen the case files come from its getFoldersFunc and the documents from the
/// holder's stored documents; for an incoming document the case files come from the holder's stored ones.
/// </summary>
public class EssSpisVyberViewModel
{
    readonly KonektorDbContext dbContext;
    readonly FrmEssSpisVyber frmEssSpisVyber;
    readonly decimal? icoMajitele;

    public NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
    public EssDoslyDokumentViewModel essDoslyDokumentViewModel;

    /// <summary>0 - case files, 1 - documents.</summary>
    public int Dokument { get; }
    public string NazevDokumentu { get; }
    public ObservableCollection<FolderModelDetail> Folders { get; } = new ObservableCollection<FolderModelDetail>();
    public ObservableCollection<EssDokument> Documents { get; } = new ObservableCollection<EssDokument>();

    public EssSpisVyberViewModel(KonektorDbContext _dbContext, FrmEssSpisVyber frm, NastaveniKomunikaceEssViewModel owner, int dokument, string fenixDokumentZdroj, long fenixDokumentId, string nazevDokumentu, decimal? ico, int uzivatel)
    {
        dbContext = _dbContext;
        frmEssSpisVyber = frm;
        nastaveniKomunikaceEssViewModel = owner;
        Dokument = dokument;
        NazevDokumentu = nazevDokumentu;
        icoMajitele = ico;
    }

    public EssSpisVyberViewModel(KonektorDbContext _dbContext, FrmEssSpisVyber frm, EssDoslyDokumentViewModel owner, decimal? ico, int uzivatel)
    {
        dbContext = _dbContext;
        frmEssSpisVyber = frm;
        essDoslyDokumentViewModel = owner;
        icoMajitele = ico;
    }

    public async void LoadFolders(FolderFilterRequest request)
    {
        Folders.Clear();
        if (nastaveniKomunikaceEssViewModel?.getFoldersFunc == null)
            return;
        foreach (var folder in await nastaveniKomunikaceEssViewModel.getFoldersFunc(request) ?? new List<FolderModelDetail>())
            Folders.Add(folder);
    }

    public void LoadFoldersDoslyDokument(FolderFilterRequest request)
    {
        Folders.Clear();
        foreach (var folder in FindFolders(request))
            Folders.Add(folder);
    }

    public void LoadDocument(FolderFilterRequest request)
    {
        Documents.Clear();
        var filter = request.folderFilter;
        var query = dbContext.EssDokument.AsNoTracking().Include(d => d.Spis).Where(d => d.IcoMajitele == icoMajitele);
        if (!string.IsNullOrEmpty(filter?.NameSearch))
            query = query.Where(d => d.Nazev.Contains(filter.NameSearch));
        if (!string.IsNullOrEmpty(filter?.FolderNumber))
            query = query.Where(d => d.EssCisloJednaciId.Contains(filter.FolderNumber));
        foreach (var dokument in query.OrderByDescending(d => d.Id).Skip(request.pagingFilter?.Offset ?? 0).Take(request.pagingFilter?.Limit ?? 100).ToList())
            Documents.Add(dokument);
    }

    /// <summary>
    /// The holder's stored case files that match the filter, as the records service lists them.
    /// </summary>
    public List<FolderModelDetail> FindFolders(FolderFilterRequest request)
    {
        var filter = request.folderFilter;
        var query = dbContext.EssSpis.AsNoTracking().Where(s => s.IcoMajitele == icoMajitele);
        if (!string.IsNullOrEmpty(filter?.NameSearch))
            query = query.Where(s => s.Nazev.Contains(filter.NameSearch));
        if (!string.IsNullOrEmpty(filter?.FolderNumber))
            query = query.Where(s => s.EssSpisovaZnacka.Contains(filter.FolderNumber));
        return query.OrderByDescending(s => s.Id).Skip(request.pagingFilter?.Offset ?? 0).Take(request.pagingFilter?.Limit ?? 100).ToList()
            .Select(s => new FolderModelDetail
            {
                Id = s.Id,
                Name = s.Nazev,
                FolderNumber = s.EssSpisovaZnacka,
                CreatedOn = s.DatumCasZalozeni,
                SourceFolderId = s.EssHodnotaId,
                ApplicationSourceId = s.EssZdrojId
            }).ToList();
    }
}
