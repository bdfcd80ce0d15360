using ASOL.FenixAvaConnector.Contracts.AvaModels;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using System.IO;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    /// <summary>
    /// Files of incoming documents: the temporary copies in %TEMP%\Fenix and the file lists of the records service.
    /// </summary>
    public static class FileManager
    {
        public static string TempDirectory => Path.Combine(Path.GetTempPath(), "Fenix");

        /// <summary>
        /// The temporary copy with the given name, or null when there is none.
        /// </summary>
        public static FileInfo CheckSingleFile(string nazevSoubor)
        {
            if (string.IsNullOrWhiteSpace(nazevSoubor))
                return null;
            var file = new FileInfo(Path.Combine(TempDirectory, Path.GetFileName(nazevSoubor)));
            return file.Exists ? file : null;
        }

        /// <summary>
        /// The records-service files as rows of the file list, leaving out extensions the holder has not allowed.
        /// </summary>
        public static Task<List<AvaFileModel>> GetFilesFromExternalFilesAsync(List<ExternalFileModel> externalFiles, KonektorDbContext dbContext)
        {
            var zakazane = dbContext.EssCisKontrolaSouboru.Where(k => !k.Povoleno).Select(k => k.Pripona).ToList();
            var files = (externalFiles ?? new List<ExternalFileModel>())
                .Where(f => !zakazane.Any(p => string.Equals(Path.GetExtension(f.Name)?.TrimStart('.'), p?.TrimStart('.'), StringComparison.OrdinalIgnoreCase)))
                .Select(f => new AvaFileModel
                {
                    Id = f.Id,
                    Name = f.Name,
                    ExternalFileModel = f,
                    FileEncodingType = "application/octet-stream",
                    MimeType = "application/octet-stream"
                }).ToList();
            return Task.FromResult(files);
        }
    }
}
