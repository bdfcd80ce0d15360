using System;
using System.Globalization;
using System.Windows.Data;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Převodník celého čísla, pokud číslo obsahuje nulu, provede převod hodnoty na null
    /// </summary>
    public class IntegerConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // Null becomes 0 and so shows as empty; strings are parsed and fractions rounded to
            // even, so 2.5 shows as 2 and 0.4 as empty.
            Int32 toConvert = System.Convert.ToInt32(value);

            // The cast to object gives both branches one type.
            return toConvert == 0 ? null : toConvert;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return null;
        }
    }
}
