/*
 * Turns a binding's validation error collection into one string with one message per line. As a
 * markup extension it can be written inline in XAML without declaring a resource.
 */
using System;
using System.Collections.ObjectModel;
using System.Linq;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Markup;

namespace Syvafen.IDM.Client.Validation
{
    [ValueConversion(typeof(ReadOnlyObservableCollection<ValidationError>), typeof(string))]
    public class ValidationErrorsToStringConverter : MarkupExtension, IValueConverter
    {
        public ValidationErrorsToStringConverter()
        { }

        public override object ProvideValue(IServiceProvider serviceProvider)
        {
            // Each XAML use gets a fresh instance; the converter holds no state.
            return new ValidationErrorsToStringConverter();
        }

        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            ReadOnlyObservableCollection<ValidationError> validationErrors = value as ReadOnlyObservableCollection<ValidationError>;

            if (validationErrors == null)
            {
                // Any value that is not the error collection, including null, shows as an empty
                // string.
                return string.Empty;
            }

            // ErrorContent that is not a string becomes null, which string.Join writes as an empty
            // entry; errors "A" and "B" give "A\nB".
            return string.Join("\n", validationErrors.Select(e => e.ErrorContent as string).ToArray());
        }

        public object ConvertBack(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            // The converter is one-way only.
            throw new NotSupportedException();
        }
    }
}
