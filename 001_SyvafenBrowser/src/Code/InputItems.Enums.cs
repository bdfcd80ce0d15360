/*
 * Declares three enums nested in the static partial class InputItems: kinds of data box with Czech
 * display texts, kinds of house number for address filters, and kinds of statutory person.
 */
using System.ComponentModel.DataAnnotations;

namespace Syvafen.Browser.Code
{
    public static partial class InputItems
    {
        /// <summary>
        /// Values are grouped by tens: 10–13 are public-authority boxes, 20–22 legal persons, 30–33
        /// business natural persons and 40 a natural person. Each Description attribute carries the
        /// display text, and default(DSTyp) is 0, which matches no member.
        /// </summary>
        public enum DSTyp
        {
            [System.ComponentModel.Description("DS orgánu veřejné moci")]
            OVM = 10,
            [System.ComponentModel.Description("DS notáře")]
            OVM_NOTAR = 11,
            [System.ComponentModel.Description("DS soudního exekutora")]
            OVM_EXEKUT = 12,
            [System.ComponentModel.Description("podřízená (aditivní) DS typu OVM vzniklá na žádost (§6 a 7)")]
            OVM_REQ = 13,
            [System.ComponentModel.Description("DS právnické osoby (z obchodního rejstříku)")]
            PO = 20,
            [System.ComponentModel.Description("DS PO zřízené zákonem, nejsouv OR")]
            PO_ZAK = 21,
            [System.ComponentModel.Description("DS PO, vzniklá na žádost dle §5 odst. 2 (není v OR)")]
            PO_REQ = 22,
            [System.ComponentModel.Description("DS podnikající fyzické osoby")]
            PFO = 30,
            [System.ComponentModel.Description("DS advokáta")]
            PFO_ADVOK = 31,
            [System.ComponentModel.Description("DS daňového poradce")]
            PFO_DANPOR = 32,
            [System.ComponentModel.Description("DS insolvenčního správce")]
            PFO_INSSPR = 33,
            [System.ComponentModel.Description("DS fyzické osoby")]
            FO = 40
        }

        /// <summary>
        /// The explicit numbers are what the address filter carries. ZRData's address filters
        /// always set BudovaCP (1).
        /// </summary>
        public enum EnTypCislaDomovniho
        {
            /// <summary>
            /// Budova s číslem popisným
            /// </summary>
            BudovaCP = 1,
            /// <summary>
            /// Budova s číslem evidenčním
            /// </summary>
            BudovaCE = 2,
            /// <summary>
            /// Budova bez čísla popisného/evidenčního
            /// </summary>
            BudovaBezCPCE = 3,
            /// <summary>
            /// Rozestavěná budova
            /// </summary>
            RozestavenaBudova = 4,
            /// <summary>
            /// Vodní dílo
            /// </summary>
            VodniDilo = 6
        }

        /// <summary>
        /// Numbering starts at 1, so an unset value (0) matches none of the three members.
        /// </summary>
        public enum StatutarTyp
        {
            Obyvatel = 1,
            Podnikající_osoba = 2,
            Ostatní = 3
        }

    }
}
