/*
 * Converts text to and from strings of two-digit hexadecimal byte codes using ASCII.
 */
using System;
using System.Linq;
using System.Text;

namespace Syvafen.Fenix.UpdateService
{
    internal class StringToHexaConvertor
    {
        public static string HexaToText(string hexaText)
        {
            // Reads two characters at each even offset, so the input needs an even length; with an
            // odd length the last Substring throws.
            var bytes = Enumerable.Range(0, hexaText.Length)
                .Where(x => x % 2 == 0)
                .Select(x => Convert.ToByte(hexaText.Substring(x, 2), 16))
                .ToArray();

            return Encoding.ASCII.GetString(bytes);
        }

        public static string TextToHexa(string text)
        {
            var bytes = Encoding.ASCII.GetBytes(text);
            StringBuilder hex = new StringBuilder(bytes.Length * 2);
            foreach (byte b in bytes)
                hex.AppendFormat("{0:x2}", b);

            // Output is uppercase; non-ASCII characters were already encoded as '?'.
            return hex.ToString().ToUpper();
        }
    }
}
