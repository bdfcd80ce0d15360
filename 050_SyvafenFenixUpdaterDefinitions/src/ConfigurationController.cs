using Syvafen.Fenix.Updater.Definitions.Forms;
using System;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  ///Controller konfigurace
  /// </summary>
  public class ConfigurationController {

    /// <summary>
    /// Konfigurace aplikace
    /// </summary>
    private Configuration model;

    /// <summary>
    /// Rozhraní konfigurace aplikace
    /// </summary>
    private IConfigurationView view;

    /// <summary>
    /// Konstruktor controlleru konfigurace
    /// </summary>
    /// <param name="model">Konfigurace aplikace</param>
    /// <param name="view">Rozhraní konfigurace</param>
    public ConfigurationController(Configuration model, IConfigurationView view) {
      this.model = model;
      this.view = view;
      view.Closing += onViewClosingEventHandler;
    }

    /// <summary>
    /// Obsluha události uzavření
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    private void onViewClosingEventHandler(object sender, EventArgs e) {
      Close();
    }

    /// <summary>
    /// Zobrazí konfigurační rozhraní
    /// </summary>
    public void Show() {
      model.Read();
      view.Paint(model);
    }

    /// <summary>
    /// Zavře okno aplikace a provede odpovídající úkony
    /// </summary>
    public void Close() {
      if (model.IsValid()) {
        model.Save();
      }
    }
  }
}
