/*
 * Translates between short text codes and EnUloha values in both directions. Two switch statements
 * hold the same sixteen pairs, so a code passed through GetUloha and then GetAplname comes back
 * unchanged. Anything outside those pairs stops with a plain Exception rather than a fallback
 * value.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using System;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class AplnameConvertor
    {
        /// <summary>
        /// Extension method on string. Matching is exact and case-sensitive, so "kdd" or " KDD"
        /// fall through to the default and throw. A null string matches no case and also throws.
        /// </summary>
        public static EnUloha GetUloha(this string aplname)
        {
            switch (aplname)
            {
                case "KDD": return EnUloha.FaktVydane;
                case "OBJ": return EnUloha.ObjednavkyDodav;
                case "POH": return EnUloha.PohledavkyPoplatky;
                case "KDF": return EnUloha.DosleFaktury;
                case "UCA": return EnUloha.Ucetnictvi;
                case "MAJ": return EnUloha.Majetek;
                case "MTZ": return EnUloha.Sklady;
                case "DMAJ": return EnUloha.DrobnyMajetekSpotrebniMaterial;
                case "POK": return EnUloha.Pokladna;
                case "RUV": return EnUloha.Rozpocet;
                case "BAN": return EnUloha.Banka;
                case "UCV": return EnUloha.VykaznictvisDotaceFKSP;
                case "SCH": return EnUloha.SchvalovaniFaktur;
                case "MAT": return EnUloha.Matrika;
                case "VID": return EnUloha.VidimaceLegalizace;
                case "JIN": return EnUloha.Jine;
                default: throw new Exception("Nepodporovaná úloha");
            }
        }

        /// <summary>
        /// Inverse of GetUloha. Any EnUloha value not listed here, such as an arbitrary number cast
        /// to the enum, throws. A new enum member therefore needs a case added in both methods.
        /// </summary>
        public static string GetAplname(EnUloha fenixUloha)
        {
            switch (fenixUloha)
            {
                case EnUloha.FaktVydane: return "KDD";
                case EnUloha.ObjednavkyDodav: return "OBJ";
                case EnUloha.PohledavkyPoplatky: return "POH";
                case EnUloha.DosleFaktury: return "KDF";
                case EnUloha.Ucetnictvi: return "UCA";
                case EnUloha.Majetek: return "MAJ";
                case EnUloha.Sklady: return "MTZ";
                case EnUloha.DrobnyMajetekSpotrebniMaterial: return "DMAJ";
                case EnUloha.Pokladna: return "POK";
                case EnUloha.Rozpocet: return "RUV";
                case EnUloha.Banka: return "BAN";
                case EnUloha.VykaznictvisDotaceFKSP: return "UCV";
                case EnUloha.SchvalovaniFaktur: return "SCH";
                case EnUloha.Matrika: return "MAT";
                case EnUloha.VidimaceLegalizace: return "VID";
                case EnUloha.Jine: return "JIN";
                default: throw new Exception("Nepodporovaná úloha");
            }
        }
    }
}
