using System;
using System.Globalization;
using System.Windows;
using System.Windows.Data;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    /// <summary>
    /// viditelnost  je reprezentována typem Visibility kde 0 je viditelnost 2 je
    /// neviditelnost, je to tri stavové.
    /// Convertor je zaměren na bool -true,false a visibility Visible ,Collapsed
    /// </summary>
    public class BooleanToVisibilityConverter : IValueConverter
    {
        /// <summary>
        /// With no parameter, false shows and true collapses. A parameter of "1" or "true" in any
        /// case reverses this. The parameter must be a string or the cast throws.
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            bool ParameterTermToBeInverted = false;
            if (parameter != null && (((string)parameter).Equals("1") || ((string)parameter).ToLower().Equals("true")))
                ParameterTermToBeInverted = true;

            bool b = false;
            if (value is bool)
                b = (bool)value;
            else if (value != null && !string.IsNullOrEmpty(value.ToString()))
            {
                bool bb;
                if (bool.TryParse(value.ToString(), out bb))
                    b = bb;
                else
                    b = true;
            }
            if (b == ParameterTermToBeInverted)
                return Visibility.Visible;
            return Visibility.Collapsed;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // Only Visible maps back to true; Hidden and Collapsed both give false.
            return (Visibility)value == Visibility.Visible;
        }
    }

    /// <summary>
    /// Null convertor -data romání nulu patří sem vše.
    /// </summary>
    public class NotNullConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // Any non-null value gives true, including an empty string.
            return value != null;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            throw new NotSupportedException();
        }
    }
}
