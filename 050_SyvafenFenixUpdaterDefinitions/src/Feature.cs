/*
 * Newer means the same key name and a strictly greater version than the other feature.
 */
namespace Syvafen.Fenix.Updater.Definitions {

  /// <summary>
  /// Funkce
  /// </summary>
  public class Feature : Subject {

    public bool IsNewerThen(Feature that) {
      return this.KeyName.Equals(that.KeyName) && (this.Version.CompareTo(that.Version) > 0);
    }
  }
}
