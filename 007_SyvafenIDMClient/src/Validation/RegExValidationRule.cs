/*
 * WPF binding validation rule that accepts a value only if its text matches a case-insensitive
 * regular expression, and reports ErrorMessage otherwise.
 */
using System.Windows.Controls;
using System.Text.RegularExpressions;

namespace Syvafen.IDM.Client.Validation
{
    public class RegExValidationRule : ValidationRule
    {
        private string pattern;
        private Regex regex;

        public string Pattern
        {
            get { return pattern; }

            set
            {
                pattern = value;
                // The regex is built only here, so Pattern must be set before Validate runs; the
                // match is unanchored unless the pattern itself uses ^ and $.
                regex = new Regex(pattern, RegexOptions.IgnoreCase);
            }
        }
        public string ErrorMessage { get; set; }

        public RegExValidationRule()
            : base()
        { }


        public override ValidationResult Validate(object value, System.Globalization.CultureInfo cultureInfo)
        {
            // Null fails; any other value is matched through its ToString text.
            if (value == null || !regex.Match(value.ToString()).Success)
            {
                return new ValidationResult(false, ErrorMessage);
            }

            return new ValidationResult(true, null);
        }
    }
}
