/*
 * Describes the Fenix product by registering the files it knows about, each resolving its own path
 * under the installation folder, and builds the URL of its update list from the detected version.
 * Construction fixes the root folder first and then fills KnownFeatures, so every feature captures
 * that root. It also supplies the manual configuration control for the detector's configuration.
 */
using Syvafen.Fenix.Internals;
using Syvafen.Fenix.Updater.Definitions.Fenix;
using System;

using Environment = System.Environment;

namespace Syvafen.Fenix.Updater.Definitions {
  /// <summary>
  /// Popisuje produkt Fénix
  /// </summary>
  public class FenixProduct : Product {

    /// <summary>
    /// Složka funkcí v EKF
    /// </summary>
    private const String ekfSubPath = "Ekf";

    /// <summary>
    /// Složka funkcí v UZF
    /// </summary>
    private const String uzfSubPath = "Uzf";

    /// <summary>
    /// Root složka, kam jsou instalovány funkce
    /// </summary>
    private String rootInstallationFolder = String.Empty;

    public FenixProduct() : this(new FenixProductDetector()) {
    }

    /// <summary>
    /// Order matters: rootInstallationFolder must be set before fillKnownFeatures, since each
    /// feature constructor stores it and throws ArgumentNullException when it is empty or
    /// whitespace.
    /// </summary>
    public FenixProduct(IProductDetector detector)
      : base(detector) {
      this.KeyName = "Fenix";
      rootInstallationFolder = cApplicationFolders.Instance.TargetPath;
      fillKnownFeatures();
    }

    /// <summary>
    /// For a detected version 8.5 the result ends with verze805/updates; the configured or default
    /// base is prefixed as is, so it needs its own trailing slash.
    /// </summary>
    public override string BuildUpdatesUrl() {
      return String.Format((System.Configuration.ConfigurationManager.AppSettings["FenixUpdatesUrl"] ?? "http://updates.example/fenix/software/") + "verze{0}{1:D2}/updates",
        this.Detector.DetectCurrentVersion().Major,
        this.Detector.DetectCurrentVersion().Minor);
    }

    /// <summary>
    /// Naplní známé funkce
    /// </summary>
    private void fillKnownFeatures() {
      addNewEkfFeature("BAN");
      addNewEkfFeature("CES");
      addNewEkfFeature("IRE");
      addNewEkfFeature("KDD");
      addNewEkfFeature("KDF");
      addNewEkfFeature("MAJ");
      addNewEkfFeature("MTZ");
      addNewEkfFeature("OBJ");
      addNewEkfFeature("POH");
      addNewEkfFeature("POK");
      addNewEkfFeature("RUV");
      addNewEkfFeature("RZP");
      addNewEkfFeature("SCH");
      addNewEkfFeature("UCA");
      addNewEkfFeature("UCV");
      addNewEkfFeature("USP");
      addNewUzfFeature("MAT");
      addNewUzfFeature("REN");
      addNewUzfFeature("ROB");
      addNewUzfFeature("UIR");
      // An empty subpath resolves directly under the root, as root\OOU\OOU.exe, whereas Ekf items
      // resolve like root\Ekf\BAN\BAN.exe.
      addNewFeatureWithSubPath(String.Empty, "OOU");
      addNewFeatureWithSubPath(String.Empty, "SAU");
      addFenixExeFeature();
      addSpolecnySpoustecExeFeature();
    }

    /// <summary>
    /// Přidá novou funkci EKF
    /// </summary>
    /// <param name="keyName">Klíč funkce</param>
    private void addNewEkfFeature(String keyName) {
      addNewFeatureWithSubPath(ekfSubPath, keyName);
    }

    /// <summary>
    /// Přidá novou funkci UZF
    /// </summary>
    /// <param name="keyName"></param>
    private void addNewUzfFeature(String keyName) {
      addNewFeatureWithSubPath(uzfSubPath, keyName);
    }

    /// <summary>
    /// Přidá funkci umístěnou podilo dané složky
    /// </summary>
    /// <param name="subPath">Sub složka</param>
    /// <param name="keyName">Klíč funkce</param>
    private void addNewFeatureWithSubPath(string subPath, string keyName) {
      ApplicationFeatureWithPath feature = new ApplicationFeatureWithPath(rootInstallationFolder);
      feature.KeyName = keyName;
      feature.SubPath = subPath;
      KnownFeatures.Add(feature);
    }

    private void addFenixExeFeature() {
      ExeFileFeature feature = new ExeFileFeature(rootInstallationFolder);
      // Without an extension in the key, this resolves to root\Fenix.exe.
      feature.KeyName = "Fenix";
      KnownFeatures.Add(feature);
    }

    private void addSpolecnySpoustecExeFeature() {
      ExeFileFeature feature = new ExeFileFeature(rootInstallationFolder);
      // Path.HasExtension treats .SpolecnySpoustec as an extension, so ExeFileFeature appends .exe
      // instead of replacing it, giving root\Syvafen.Fenix.SpolecnySpoustec.exe; the 32 suffix is
      // chosen on 32-bit systems.
      if (Environment.Is64BitOperatingSystem) {
        feature.KeyName = "Syvafen.Fenix.SpolecnySpoustec";
      } else {
        feature.KeyName = "Syvafen.Fenix.SpolecnySpoustec32";
      }
      KnownFeatures.Add(feature);
    }

    /// <summary>
    /// Vrací formulář pro ruční konfiguraci produktu
    /// </summary>
    /// <returns></returns>
    public override ManualProductConfigurationForm GetProductConfigurationForm() {
      // The cast throws InvalidCastException if the detector's Configuration is not a
      // FenixConfiguration.
      return new ManualFenixConfigurationForm((FenixConfiguration)(this.Detector.Configuration));
    }
  }
}
