/*
 * Holds an immutable pair of a code and a name, both required: the constructor throws
 * ArgumentNullException for a null, empty or whitespace-only value, and neither value can change
 * afterwards.
 */
namespace Syvafen.IDM.Business
{
    using System;

    public class ApplicationDescription
    {
        private readonly string kod;

        private readonly string nazev;

        public string Kod => this.kod;

        public string Nazev => this.nazev;

        public ApplicationDescription(string kod, string nazev)
        {
            if (string.IsNullOrWhiteSpace(kod))
            {
                throw new ArgumentNullException(nameof(kod));
            }

            if (string.IsNullOrWhiteSpace(nazev))
            {
                throw new ArgumentNullException(nameof(nazev));
            }

            this.kod = kod;
            this.nazev = nazev;
        }
    }
}
