/*
 * Downloads a named file from a base URL into a local path, wrapping web failures in
 * ApplicationException that names the full address.
 */
using Syvafen.Fenix.Internals;
using System;
using System.Net;
using System.Text;

namespace Syvafen.Fenix.Updater.Definitions {

  public class FileDownload {

    public String DownloadToTempFile(String url, String fileName) {
      // Returns the generated temporary path so the caller can read the downloaded file.
      string target = new CFileSystemTools().GetTemporaryFileName("updater-download", fileName, "");
      this.Download(url, fileName, target);
      return target;
    }

    /// <summary>
    /// Stáhne soubor z daného url pod daným jménem do daného cíle.
    /// </summary>
    /// <param name="url">Odkud stahovat</param>
    /// <param name="fileName">Jaký soubor stahovat</param>
    /// <param name="target">Kam ho stáhnout</param>
    public void Download(String url, String fileName, String target) {
      if (String.IsNullOrWhiteSpace(url)) {
        throw new ArgumentNullException("url");
      }

      if (String.IsNullOrWhiteSpace(fileName)) {
        throw new ArgumentNullException("fileName");
      }

      if (String.IsNullOrWhiteSpace(target)) {
        throw new ArgumentNullException("target");
      }

      StringBuilder sb = new StringBuilder();
      sb.Append(url);

      // Joins with exactly one slash: base a/b or a/b/ plus x.xml both give a/b/x.xml.
      if (!url.EndsWith("/")) {
        sb.Append("/");
      }

      sb.Append(fileName);

      String fullPath = sb.ToString();

      try {
        WebClient webClient = new WebClient();
        webClient.DownloadFile(fullPath, target);
      } catch (WebException ex) {
        // Only WebException is wrapped; the original stays available as InnerException.
        throw new ApplicationException(String.Format("Chyba stahování souboru: \"{0}\"", fullPath), ex);
      }
    }
  }
}
