using System;
using System.Text.RegularExpressions;

namespace Syvafen.Fenix.Updater.Definitions {
  /// <summary>
  /// Funkce
  /// </summary>
  public class FenixCommon {
    /// <summary>
    /// Konstanta formátu verze
    /// </summary>
    private const String conFormatVersion = "{0}.{1:D2}.{2}.{3}";

    /// <summary>
    /// Konstanta formátu verze ve ztvaru major.minor
    /// </summary>
    private const String conFormatProductVersion = "{0}.{1:D2}";

    /// <summary>
    /// Konstanta formátu verze ve ztvaru major.minor
    /// </summary>
    private const String conFormatUpdaterProductVersion = "{0}.{1}";

    /// <summary>
    /// Konstanta formátu verze funkce
    /// </summary>
    private const String conFormatFeatureVersion = "{0}.{1:D2}.{2:D3}";

    /// <summary>
    /// Formátuje objekt Version
    /// </summary>
    /// <param name="value">Formátovaný objekt</param>
    /// <returns></returns>
    public static String FormatVersion(Version value) {
      return String.Format(conFormatVersion, value.Major, value.Minor, value.Build, value.Revision);
    }

    /// <summary>
    /// Formátuje objekt Version major.minor
    /// </summary>
    /// <param name="value"></param>
    /// <returns></returns>
    public static String FormatProductVersion(Version value) {
      return String.Format(conFormatProductVersion, value.Major, value.Minor);
    }

    /// <summary>
    /// Formátuje objekt Version major.minor
    /// </summary>
    /// <param name="value"></param>
    /// <returns></returns>
    public static String FormatUpdaterProductVersion(Version value) {
      return String.Format(conFormatUpdaterProductVersion, value.Major, value.Minor);
    }

    public static String FormatProductVersion(String strTextEntry) {
      if (IsTextVersionValidated(strTextEntry)) {
        return String.Format(conFormatProductVersion, strTextEntry.Substring(0, 1), strTextEntry.Substring(1, 2));
      } else {
        throw new ArgumentException("Chybný parametr", "strTextEntry");
      }
    }

    /// <summary>
    /// Formátuje objekt Version
    /// </summary>
    /// <param name="value">Formátovaný objekt</param>
    /// <returns></returns>
    public static String FormatFeatureVersion(Version value) {
      return String.Format(conFormatFeatureVersion, value.Major, value.Minor, value.Revision);
    }

    static Boolean IsTextVersionValidated(String strTextEntry) {
      return strTextEntry.Trim().Length == 3 && IsNumeric(strTextEntry);
    }

    static Boolean IsNumeric(String strTextEntry) {
      Regex regex = new Regex("[^0-9]");
      return !(regex.IsMatch(strTextEntry)) && (strTextEntry != "");
    }
  }
}
