using System;
using System.Windows.Data;
using System.Globalization;
using Syvafen.Fenix.Croseus.CroseusService.Contracts;
using Syvafen.Fenix.SpolecneKlient.Data;

namespace Syvafen.IDM.Client.Converters
{
  /// <summary>
  /// One-way converter from a response status code to its enum name.
  /// </summary>
  public class StatusOdpovediConverter : IValueConverter
  {
    /// <summary>
    /// Datový převodník z datového typu object na číselník StatusOdpovedi
    /// </summary>
    /// <param name="targetType">Cílový datew. typ</param>
    public Object Convert(Object value, Type targetType, Object parameter, CultureInfo culture)
    {
      // A null value converts to 0. A non-numeric value throws.
      int i = System.Convert.ToInt32(value);
      // A code with no matching member yields null, so nothing is displayed.
      return Enum.GetName(typeof(IDM.Business.enISZROdpovedStatus), (IDM.Business.enISZROdpovedStatus)i);
    }

    /// <summary>
    /// Převod zpět
    /// </summary>
    public Object ConvertBack(Object value, Type targetType, Object parameter, CultureInfo culture)
    {
      // Editing back is not supported, so this always returns null.
      return null;
    }
  }
}
