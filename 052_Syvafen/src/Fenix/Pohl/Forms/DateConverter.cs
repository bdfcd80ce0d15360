/*
 * A WPF value converter that shows DateTime.MinValue, the value DbConvert.DateTimeFromSql returns
 * for DBNull, as null so that a bound date appears empty; other dates pass through.
 */
using System;
using System.Globalization;
using System.Windows.Data;

namespace Syvafen.Fenix.Pohl.Forms
{
    /// <summary>
    /// Converter, který převádí datum v novotném formátu na nullable
    /// </summary>
    internal class DateConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // The cast accepts a boxed DateTime or null; any other type throws
            // InvalidCastException.
            var date = (DateTime?)value;
            if (date.Equals(DateTime.MinValue))
            {
                return null;
            }
            else
            {
                return date;
            }
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return null;
        }
    }
}
