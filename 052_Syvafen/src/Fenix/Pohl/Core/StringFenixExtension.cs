/*
 * Converts any value to text with each CR LF pair shortened to a lone CR, so "a\r\nb" becomes
 * "a\rb".
 */
using System;

namespace Syvafen.Fenix.Pohl.Core
{
    internal static class StringFenixExtension
    {
        internal static string ToStringFenix < T >(this T value)
        {
            return value.ToString().Replace("\r\n", ((char)13).ToString()).Replace("\r\n", ((char)13).ToString());
        }
    }
}
