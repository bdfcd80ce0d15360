using System;
using Syvafen.Fenix.Spol;

namespace Syvafen.Fenix.Pohl.Core
{
    public static class Constants
    {
        /// <summary>
        /// -1 marks an id that has not been entered.
        /// </summary>
        public const int NezadaneId = -1;

        //min v systému = hodnota pro zobrazení nenastavené nebo položka není v seznamu a je pohledávka z minulosti, starší než systémové 1900 - pak ukazuji hodnotu z DB
        public static readonly DateTime ConMinDate = new DateTime(1950, 1, 1);
        /// <summary>
        /// Follows the shared Konstanty.conMaxDate.
        /// </summary>
        public static readonly DateTime ConMaxDate = Konstanty.conMaxDate;

        /// <summary>
        /// Two to three decimals with group separators, e.g. 1234.5 gives 1,234.50 under the
        /// invariant culture.
        /// </summary>
        public const string ConFormatCastkyProSestavy = "#,0.00#";
        public const string ConFiltrText = "Filtr: ";
    }
}
