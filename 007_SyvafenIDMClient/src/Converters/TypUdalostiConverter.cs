using System;
using System.Windows.Data;
using System.Globalization;
using Syvafen.Fenix.Croseus.CroseusService.Rights.Enums;
using Syvafen.Fenix.Croseus.CroseusService.Rights.Contracts;

namespace Syvafen.IDM.Client.Converters
{
  /// <summary>
  /// Konvertor z typu události na název typu události
  /// </summary>
  public class TypUdalostiConverter : IValueConverter
  {
    /// <summary>
    /// Datový převodník z datového typu object na číselník TypUdalosti
    /// </summary>
    /// <param name="targetType">Cílový datew. typ</param>
    public Object Convert(Object value, Type targetType, Object parameter, CultureInfo culture)
    {
      // A null value converts to 0. A non-numeric value throws.
      int i = System.Convert.ToInt32(value);
      // A code with no matching event type member yields null, so the binding displays nothing.
      return Enum.GetName(typeof(IDM.Business.enTypUdalosti), (IDM.Business.enTypUdalosti)i);
	  }

    /// <summary>
    /// Převod zpět
    /// </summary>
    public Object ConvertBack(Object value, Type targetType, Object parameter, CultureInfo culture)
    {
      // The converter is one-way, so this always returns null.
      return null;
    }    
  }
}
