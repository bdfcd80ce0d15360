using System;
using System.Globalization;
using System.Windows.Data;
using Syvafen.Core;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Převodník z datového typu datetime do stringu, pokud datetime obsahuje výchozí (defaultní hodnotu), provede převod hodnoty na null
    /// </summary>
    public class DateConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // A null value casts to a null DateTime?, which never equals the default and so is
            // returned as null; a value of any other type throws on this cast.
            DateTime? toConvert = (DateTime?)value;

            return toConvert == Defaults.DefaultDatetime ? null : toConvert;
        }

        /// <summary>
        /// Only one-way display is supported; an edited value is not converted back and the source
        /// receives null.
        /// </summary>
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return null;
        }
    }
}
