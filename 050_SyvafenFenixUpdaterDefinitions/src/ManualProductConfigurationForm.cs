using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  ///Uživatelský prvek přidávající do rozhraní produktu prvky pro editaci konfigurace produktu
  /// </summary>
  public class ManualProductConfigurationForm : UserControl {

    /// <summary>
    /// Konstruktor uživatelského prvku přidávající do rozhraní produktu prvky pro editaci konfigurace produktu
    /// </summary>
    public ManualProductConfigurationForm() {
    }

    /// <summary>
    /// Aplikuje změny
    /// </summary>
    public virtual void ApplyChanges() {
      throw new NotSupportedException();
    }

    /// <summary>
    /// Vrací aktuální instanci konfigurace produktu
    /// </summary>
    /// <returns>Aktuální instance konfigurace produktu </returns>
    public virtual Configuration ConfigurationInstance() {
      throw new NotSupportedException();
    }
  }
}
