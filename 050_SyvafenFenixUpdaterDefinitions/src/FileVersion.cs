using System;
using System.Diagnostics;
using System.IO;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Odečítá verzi souborů
  /// </summary>
  public class FileVersion {

    private static Version getEmptyVersion() {
      return new Version(0, 0, 0, 0);
    }

    /// <summary>
    /// Vrací verzi souboru, případně prázdnou verzi
    /// </summary>
    /// <param name="fileName">Cesta k souboru</param>
    /// <returns>Verze souboru</returns>
    public virtual Version GetVersion(String fileName) {
      if (String.IsNullOrWhiteSpace(fileName)) {
        return getEmptyVersion();
      }
      if (!File.Exists(fileName)) {
        return getEmptyVersion();
      }

      FileVersionInfo versionInfo = FileVersionInfo.GetVersionInfo(fileName);
      return new Version(versionInfo.FileMajorPart, versionInfo.FileMinorPart, versionInfo.FileBuildPart, versionInfo.ProductPrivatePart);
    }

    /// <summary>
    /// Vrací major a minor části verze souboru.
    /// </summary>
    /// <param name="fileName"></param>
    /// <returns></returns>
    public virtual Version GetMajorMinorParts(String fileName) {
      Version fullVersion = GetVersion(fileName);
      return new Version(fullVersion.Major, fullVersion.Minor);
    }
  }
}
