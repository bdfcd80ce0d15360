using System;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Konfigurace produktu
  /// </summary>
  public abstract class ProductConfiguration : Configuration {

    /// <summary>
    /// Složka produktu
    /// </summary>
    public virtual String Folder {
      get {
        return folder;
      }
      set {
        if (value == null) {
          throw new ArgumentNullException("value");
        }
        folder = value;
      }
    }

    /// <summary>
    /// Verze aplikace
    /// </summary>
    public virtual Version Version {
      get {
        return version;
      }
      set {
        if (value == null) {
          throw new ArgumentNullException("value");
        }
        version = value;
      }
    }

    /// <summary>
    /// Složka produktu
    /// </summary>
    private String folder = String.Empty;

    /// <summary>
    /// Verze produktu
    /// </summary>
    private Version version = new System.Version(0, 0, 0, 0);

    /// <summary>
    /// Konstruktor konfigurace produktu
    /// </summary>
    /// <param name="application"></param>
    public ProductConfiguration(String application)
      : base(application) {
    }
  }
}
