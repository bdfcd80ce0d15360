/*
 * Gathers shared definitions: error codes, a date range, enumerations used elsewhere
 * (enValidateResult backs CValidateResult), setting-name constants and two small helpers.
 * StringToPoleBytu is static, while BoolToString is an instance method and needs a Spol object.
 */
using System;

namespace Syvafen.Fenix.Pohl.Core
{
    /// <summary>
    /// ClassInterfaceType.None makes COM generate no class interface for Spol.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class Spol
    {
        /// <summary>
        /// The codes count up from conPohCisloPrvniUzivatelskeChyby: exChybaNespecifikovana is
        /// -2147220981, exArgument is -2147220980, and so on up to exDbChybaDatVDatabazi at
        /// -2147220975.
        /// </summary>
        public enum ex
        {
            exChybaNespecifikovana = conPohCisloPrvniUzivatelskeChyby,
            exArgument,
            exInvalidOperation,
            exInternalError,
            exChybaDatDodavanychAutorskymTymem,
            exDbPreruseniTransakce,
            exDbChybaDatVDatabazi
        }

        private const int conPohCisloPrvniUzivatelskeChyby = -2147220981;
        public const int conIdNeurceno = -1;

        /// <summary>
        /// This is a wider range than Constants.ConMinDate, which starts at 1950.
        /// </summary>
        public static readonly DateTime conMinDate = new DateTime(1800, 1, 1);
        public static readonly DateTime conMaxDate = new DateTime(2100, 12, 31);

        public static byte[] StringToPoleBytu(string aRetezec)
        {
            // An empty string throws, and concatenating the enum puts its name, exArgument, at the
            // start of the message.
            if (aRetezec.Length <= 0) { throw new Exception(Spol.ex.exArgument + " CSpol.StringToPoleBytu: (Len(aRetezec) <= 0)."); }
            var temp_string = string.Empty;
            byte[] tmpgetData;
            tmpgetData = new byte[aRetezec.Length];
            for (var i = 1; i <= aRetezec.Length; i++)
            {
                temp_string = aRetezec.Substring(i - 1, 1);
                // Each character becomes one byte from its Asc code, so "AB" gives {65, 66}; a
                // code outside 0 to 255 makes Convert.ToByte throw OverflowException.
                tmpgetData[i - 1] = Convert.ToByte(Microsoft.VisualBasic.Strings.Asc(temp_string));
            }
            return tmpgetData;
        }


        /// <summary>
        /// Returns upper-case TRUE or FALSE.
        /// </summary>
        public string BoolToString(bool b)
        {
            var result = "FALSE";
            if (b)
            {
                result = "TRUE";
            }

            return result;
        }

        public enum enTypCislaJednaciho
        {
            enTypCj_neurcen = 0,
            enTypCj_rucne = 1,
            enTypCj_automat = 2,
            enTypCj_urcena_predpona_pripona = 3,
            enTypCj_ze_spisovky = 4,

        }

        public enum enValidateResult
        {
            Valid = 0,
            Invalid = 1,
            Warning = 2
        }

        public enum enZpusobDoruceniVeSpisovce
        {
            enZpusobDoruceniVeSpisovce_Neurceno = 0,
            enZpusobDoruceniVeSpisovce_DodejkouDoruceno = 1,
            enZpusobDoruceniVeSpisovce_DodejkouVraceno = 2,
            enZpusobDoruceniVeSpisovce_DodejkouOdmitnuto = 3,
            enZpusobDoruceniVeSpisovce_DatovouSchrankouDoruceno = 4,
            enZpusobDoruceniVeSpisovce_DatovouSchrankouOdmitnuto = 5
        };

        internal enum enTypSpisovky
        {
            enTypSpisovky_Neurcen = 0,
            enTypSpisovky_Ezop = 1,
            enTypSpisovky_eObec = 2
        }

        public enum enSplatkaPredpisu_TypZaznamu
        {
            Neurceno = -1,
            VytvorenoAutomaticky = 0,
            ZapsanoUzivatelem = 1
        }

        public const string conNazUzivNast_Spisovka_TypSpisovky = "TypSpisovky";
        public const string conNazUzivNast_Spisovka_CislaJednaciCistZeSpisovky = "CislaJednaciCistZeSpisovky";
        public const string conNazUzivNast_Spisovka_DokumentyUkladatDoSpisovky = "DokumentyUkladatDoSpisovky";
        public const string conNazUzivNast_Spisovka_OdesilatPresSpisovku = "OdesilatPresSpisovku";
        public const string conNazUzivNast_Spisovka_DoruceniCistZaSpisovky = "DoruceniCistZeSpisovky";
    }
}
