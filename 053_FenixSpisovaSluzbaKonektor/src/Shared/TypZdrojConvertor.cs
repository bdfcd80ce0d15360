/*
 * Turns a numeric source type into EnFenixZdrojTyp; only 10, 20 and 99 are accepted.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using System;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class TypZdrojConvertor
    {
        public static EnFenixZdrojTyp GetZdrojTyp(int zdroj_typ)
        {
            switch (zdroj_typ)
            {
                case 10: return EnFenixZdrojTyp.TypProcesDokument;
                case 20: return EnFenixZdrojTyp.EmailInBox;
                case 99: return EnFenixZdrojTyp.Ostatni;
                // Unlike the subject type, zero has no case here, so 0 throws like any other
                // unknown value.
                default: throw new Exception("Nepodporovaný zdroj typ");
            }
        }
    }
}
