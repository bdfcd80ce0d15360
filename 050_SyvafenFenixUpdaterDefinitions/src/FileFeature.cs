using Syvafen.Fenix.Utilities.Text;
using System;
using System.IO;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Soubor v systému, který může být ve verzi.
  /// </summary>
  public abstract class FileFeature : Feature {

    /// <summary>
    /// Vrací klíčem dané umístění
    /// </summary>
    public abstract String FullName {
      get;
    }

    /// <summary>
    /// Objekt|služba čtoucí verzi souboru.
    /// </summary>
    public FileVersion FileVersionReader { get; set; }

    public FileFeature() {
      this.FileVersionReader = new FileVersion();
    }

    /// <summary>
    /// Vytvoří instalovaný produkt
    /// </summary>
    /// <returns>Funkce s vyplněnou realnou verzí v systému</returns>
    public Feature BuildInstalled() {
      FileFeature result = this.Create();

      if (result == null) {
        throw new InvalidOperationException("Create returned null. Should return instance.");
      }

      CopyTo(result);
      result.Version = FileVersionReader.GetVersion(FullName);
      return result;
    }

    /// <summary>
    /// Vytvoří produkt, který je stejného typu
    /// </summary>
    /// <returns></returns>
    public abstract FileFeature Create();

    /// <summary>
    /// Zkopíruje informace o feature do targetu
    /// </summary>
    /// <param name="target"></param>
    public virtual void CopyTo(FileFeature target) {
      target.Description = this.Description;
      target.KeyName = this.KeyName;
    }

    /// <summary>
    /// Produkt existuje v systému
    /// </summary>
    /// <returns></returns>
    public Boolean Exists() {
      return File.Exists(FullName);
    }

    private String ExistsAsText() {
      return ((Exists()) ? "Soubor nalezen" : "Soubor nenalezen");
    }

    /// <summary>
    /// Vrací textovou reprezentaci
    /// </summary>
    /// <returns></returns>
    public override string ToString() {
      TextBuilder result = new TextBuilder();
      result.AppendSeparatedValues(";",
        base.ToString(),
        this.FullName,
        this.ExistsAsText());
      return result.ToString();
    }
  }
}
