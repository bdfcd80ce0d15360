using System;
using System.IO;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// aplikační feature, je aplikace Exe, kterou lze spustit
  /// </summary>
  public class ExeFileFeature : FileFeature {
    private const string defaultExtension = "exe";

    /// <summary>
    /// Složka produktu
    /// </summary>
    private String rootInstallationFolder = String.Empty;

    /// <summary>
    /// Konstruktor
    /// </summary>
    /// <param name="rootInstallationFolder">Root složka produktu</param>
    public ExeFileFeature(string rootInstallationFolder) {
      if (String.IsNullOrWhiteSpace(rootInstallationFolder)) {
        throw new ArgumentNullException("rootInstallationFolder");
      }
      this.rootInstallationFolder = rootInstallationFolder;
      this.Extension = defaultExtension;
    }

    /// <summary>
    /// Koncovka exe souboru
    /// </summary>
    public String Extension {
      get;
      set;
    }

    public override string FullName {
      get {
        if (Path.HasExtension(KeyName)) {
          return Path.Combine(rootInstallationFolder, KeyName + "." + Extension);
        }
        return Path.ChangeExtension(Path.Combine(rootInstallationFolder, KeyName), Extension);
      }
    }

    /// <summary>
    /// Vytvoří produkt, který je stejného typu
    /// </summary>
    /// <returns></returns>
    public override FileFeature Create() {
      return new ExeFileFeature(rootInstallationFolder);
    }

    public override void CopyTo(FileFeature target) {
      base.CopyTo(target);
      (target as ExeFileFeature).Extension = this.Extension;
    }
  }
}
