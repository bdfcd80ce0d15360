using System;
using System.IO;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Soubor, jehož umístění je fixní a dáno klíčem aplikace
  /// </summary>
  public class ApplicationFeatureWithPath : FileFeature {

    /// <summary>
    /// Root složka, kam je produkt nainstalován
    /// </summary>
    private String rootInstallationFolder = String.Empty;

    /// <summary>
    /// Podsložka
    /// </summary>
    private String subPath = String.Empty;

    /// <summary>
    /// Konstruktor
    /// </summary>
    /// <param name="rootInstallationFolder">Root složka, kam je produkt nainstalován</param>
    public ApplicationFeatureWithPath(String rootInstallationFolder) {
      if (String.IsNullOrWhiteSpace(rootInstallationFolder)) {
        throw new ArgumentNullException("rootInstallationFolder");
      }
      this.rootInstallationFolder = rootInstallationFolder;
    }

    /// <summary>
    /// Podsložka
    /// </summary>
    public String SubPath {
      get {
        return subPath;
      }
      set {
        if (value == null) {
          throw new ArgumentNullException("value");
        }
        subPath = value;
      }
    }

    /// <summary>
    /// Vrací klíčem dané umístění
    /// </summary>
    public override string FullName {
      get {
        string target = Path.Combine(Path.Combine(rootInstallationFolder, subPath), KeyName);
        string withPropperExtension = Path.ChangeExtension(KeyName, "exe");
        return Path.Combine(target, withPropperExtension);
      }
    }

    /// <summary>
    /// Vytvoří produkt, který je stejného typu
    /// </summary>
    /// <returns></returns>
    public override FileFeature Create() {
      return new ApplicationFeatureWithPath(rootInstallationFolder);
    }

    public override void CopyTo(FileFeature target) {
      base.CopyTo(target);
      (target as ApplicationFeatureWithPath).SubPath = this.SubPath;
    }
  }
}
