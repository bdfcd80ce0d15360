using System;
using System.Collections.Generic;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Konfigurace aplikace
  /// </summary>
  public abstract class Configuration {

    /// <summary>
    /// Název aplikace
    /// </summary>
    public virtual String ApplicationName {
      get { return applicationName; }
    }

    /// <summary>
    /// Název aplikace
    /// </summary>
    private String applicationName = String.Empty;

    /// <summary>
    /// Zkontroluje aktuální hodnoty
    /// </summary>
    /// <returns>Je aktuální konfigurace v pořádku</returns>
    public abstract Boolean IsValid();

    /// <summary>
    /// Konstruktor konfigurace
    /// </summary>
    /// <param name="applicationName">Název aplikace, pro kterou se bude konfigurace ukládat</param>
    public Configuration(String applicationName) {
      this.applicationName = applicationName;
    }

    /// <summary>
    ///  Zapíše konfiguraci do souboru
    /// </summary>
    public virtual void Save() {
      GetStore().Save(toData());
    }

    /// <summary>
    /// Připraví data z konfigurace do formátu, který lze zapsat do souboru
    /// </summary>
    /// <returns></returns>
    protected abstract Dictionary<String, String> toData();

    /// <summary>
    /// Načte konfiguraci ze souboru
    /// </summary>
    public virtual void Read() {
      Dictionary<string, string> loaded = GetStore().Load();
      if (loaded.Count > 0) {
        setupConfiguredValues(loaded);
      } else {
        setupDefaultValues();
      }
    }

    protected abstract void setupConfiguredValues(Dictionary<String, String> loaded);

    protected abstract void setupDefaultValues();

    public ConfigurationStore GetStore() {
      return new ConfigurationStore(applicationName);
    }
  }
}
