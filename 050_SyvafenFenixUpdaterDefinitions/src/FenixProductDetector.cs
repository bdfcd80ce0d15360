using Syvafen.Fenix.Internals;
using Syvafen.Fenix.Updater.Definitions.Fenix;
using Syvafen.Fenix.Updater.Definitions.Properties;
using System;
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Updater.Definitions {
  public class FenixProductDetector : IProductDetector {

    /// <summary>
    /// Konfigurace Fenixu
    /// </summary>
    private FenixConfiguration configuration;
    private DateTime? lastSearchWasAt;

    /// <summary>
    /// Výsledky poslední detekce
    /// </summary>
    private Collection<Feature> lastSearchUpdates = new Collection<Feature>();
    public Configuration Configuration {
      get {
        if (configuration == null) {
          configuration = new FenixConfiguration();
          configuration.Read();
        }
        return configuration;
      }
      set {
        configuration = (FenixConfiguration)value;
      }
    }

    public DateTime? LastSearchWasAt {
      get { return lastSearchWasAt; }
    }

    public System.Collections.ObjectModel.Collection<Feature> LastSearchUpdates {
      get { return lastSearchUpdates; }
    }

    public void Search() {
      lastSearchUpdates = this.GetCollectionUpdates();
      lastSearchWasAt = DateTime.Now;
    }

    public Version DetectCurrentVersion() {
      return ((FenixConfiguration)Configuration).Version;
    }

    public bool CanDetect() {
      return this.Configuration.IsValid();
    }

    public string CannotDetectReason() {
      return ((CanDetect()) ? String.Empty : Resources.ProductIsNotInstalled);
    }

    public void StartSearchUpdates() {
      this.Search();
    }

    /// <summary>
    /// Vrací kolekci aktualizaci
    /// </summary>
    /// <returns></returns>
    public Collection<Feature> GetCollectionUpdates() {
      Collection<Feature> result = new Collection<Feature>();

      if (CanDetect()) {
        FenixProduct instaledProdukt = BuildInstalled(configuration.Version.ToString(), configuration.Folder);

        if (instaledProdukt != null) {

          string fileName = "fenix.xml";
          string target = System.IO.Path.Combine(System.IO.Path.GetTempPath(), fileName);

          FileDownload download = new FileDownload();
          download.Download(instaledProdukt.BuildUpdatesUrl(), fileName, target);

          FenixProduct updatesProdukt = this.BuildUpdates(target);
          result = this.findUpdates(instaledProdukt, updatesProdukt);
        }
      }

      return result;
    }

    /// <summary>
    /// Poskládá dostupné verze funkcí Fenixu do struktury Feature
    /// </summary>
    /// <param name="fileName">Update XML soubor na serveru</param>
    public FenixProduct BuildUpdates(String fileName) {
      FenixProductXml builder = new FenixProductXml(new FenixProduct());
      return builder.RestoreFromXML(fileName);
    }

    /// <summary>
    /// Vrací true, pokud existuje aktualizace.
    /// </summary>
    /// <returns></returns>
    public Boolean IsUpdateAvailable() {
      return GetCollectionUpdates().Count > 0;
    }

    /// <summary>
    /// Vybuduje produkt ze známých informací a zjištěné verze v instalaci
    /// </summary>
    /// <returns></returns>
    public virtual Product BuildInstalled() {
      String version = detectMsiVersion();
      string folder = detectMsiInstallationFolder();
      return BuildInstalled(version, folder);
    }

    private string detectMsiVersion() {
      string result = new cMsi().ProductVersion;
      if (result == null) {
        result = "0.0.0.0";
      }
      return result;
    }

    /// <summary>
    /// Detekuje složku, kam je Fenix nainstalován
    /// </summary>
    /// <returns></returns>
    private string detectMsiInstallationFolder() {
      return new cApplication().ApplicationFolders.TargetPath;
    }

    /// <summary>
    /// Vybuduje produkt ze známých informací a zjištěné verze v instalaci
    /// </summary>
    /// <param name="version">Verze z MSI registrů</param>
    /// <param name="installationFolder">Složka, kam je Fenix nainstalován</param>
    /// <returns></returns>
    public FenixProduct BuildInstalled(String version, String installationFolder) {
      if (version == null) {
        throw new ArgumentNullException("version");
      }
      if (installationFolder == null) {
        throw new ArgumentNullException("installationFolder");
      }

      FenixProduct result = new FenixProduct(this);
      result.Version = new Version(version);

      if (!System.IO.Directory.Exists(installationFolder)) {
        return result;
      }

      addInstalledFeatures(result, installationFolder);

      return result;
    }

    /// <summary>
    /// Prohledá systém kvůli známým funkcím a pokusí se z dostupných informací funkce poskládat
    /// </summary>
    /// <param name="fenixProduct"></param>
    private void addInstalledFeatures(FenixProduct fenixProduct, String installationFolder) {
      foreach (Feature item in fenixProduct.KnownFeatures) {
        Feature newFeature = ((FileFeature)item).BuildInstalled();
        fenixProduct.Features.Add(newFeature);
      }
    }

    /// <summary>
    /// Porovná dva produkty a vrací kolekci nových funkcí z nového produktu
    /// </summary>
    /// <param name="currentFenixProduct"></param>
    /// <param name="newFenixProduct"></param>
    /// <returns></returns>
    private Collection<Feature> findUpdates(FenixProduct currentFenixProduct, FenixProduct newFenixProduct) {
      FeatureCollection result = new FeatureCollection();

      if (currentFenixProduct.Equals(newFenixProduct)) {
        foreach (Feature item in currentFenixProduct.Features) {
          if (newFenixProduct.Features.Contains(item.KeyName)) {
            if (newFenixProduct.Features[item.KeyName].IsNewerThen(item)) {
              result.Add(newFenixProduct.Features[item.KeyName]);
            }
          }
        }
      }
      return result;
    }
  }
}
