using System;
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Kolekce funkcí
  /// </summary>
  public class FeatureCollection : KeyedCollection<String, Feature> {

    /// <summary>
    /// Vrací kod procesu pro dodaný argument
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    protected override string GetKeyForItem(Feature item) {
      if (item == null) {
        throw new ArgumentNullException("item");
      }
      return item.KeyName;
    }

    /// <summary>
    /// Vytvoří textový report
    /// </summary>
    /// <returns></returns>
    public String CreateReport() {
      Utilities.Text.TextBuilder result = new Utilities.Text.TextBuilder();

      foreach (Feature feature in this) {
        result.AppendLine(feature.ToString());
      }

      return result.ToString();
    }
  }
}
