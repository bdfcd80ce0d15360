/*
 * Turns a numeric subject type into EnFenixSubejktTyp, using fixed steps of ten.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using System;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class TypSubejktConvertor
    {
        public static EnFenixSubejktTyp GetSubejktTyp(int subejkt_typ)
        {
            switch (subejkt_typ)
            {
                // Zero is accepted and yields Undefined rather than throwing. Any value between
                // the steps, such as 15, or above 40 throws.
                case 0: return EnFenixSubejktTyp.Undefined;
                case 10: return EnFenixSubejktTyp.OsobaFyzicka;
                case 20: return EnFenixSubejktTyp.OsobaPravnicka;
                case 30: return EnFenixSubejktTyp.OsobaZPopisem;
                case 40: return EnFenixSubejktTyp.OvmPracoviste;
                default: throw new Exception("Nepodporovaný subejkt typ");
            }
        }
    }
}
