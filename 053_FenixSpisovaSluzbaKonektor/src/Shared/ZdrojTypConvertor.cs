/*
 * Maps a human-readable source label to EnUloha, covering the same sixteen tasks as
 * AplnameConvertor. Its result can be passed to GetAplname to obtain the short code.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using System;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class ZdrojTypConvertor
    {
        /// <summary>
        /// Labels must match exactly, including diacritics, case and the slash in
        /// Vidimace/Legalizace. A null or differently spelled label throws with the same message
        /// AplnameConvertor uses, so the message alone does not tell which lookup failed.
        /// </summary>
        public static EnUloha GetUloha(string zdrojTyp)
        {
            switch (zdrojTyp)
            {
                case "Faktury vydané": return EnUloha.FaktVydane;
                case "Objednávky dodavatelské": return EnUloha.ObjednavkyDodav;
                case "Pohledávky a poplatky": return EnUloha.PohledavkyPoplatky;
                case "Faktury došlé": return EnUloha.DosleFaktury;
                case "Účetnictví": return EnUloha.Ucetnictvi;
                case "Majetek": return EnUloha.Majetek;
                case "Sklady": return EnUloha.Sklady;
                case "Drobný majetek": return EnUloha.DrobnyMajetekSpotrebniMaterial;
                case "Pokladna": return EnUloha.Pokladna;
                case "Rozpočet": return EnUloha.Rozpocet;
                case "Banka": return EnUloha.Banka;
                case "Výkaznictví": return EnUloha.VykaznictvisDotaceFKSP;
                case "Schvalování": return EnUloha.SchvalovaniFaktur;
                case "Matrika": return EnUloha.Matrika;
                case "Vidimace/Legalizace": return EnUloha.VidimaceLegalizace;
                case "Jiné": return EnUloha.Jine;
                default: throw new Exception("Nepodporovaná úloha");
            }
        }
    }
}
