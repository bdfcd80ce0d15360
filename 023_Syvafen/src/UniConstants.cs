using System;
using System.Text;

/// <summary>
/// Shared layout strings and defaults; the 75-character lines match LineLength.
/// </summary>
static class UniConstants
{
    public static readonly string EmptyString = string.Empty;                // prázdný string
    public static readonly string DashLine = string.Empty.PadRight(LineLength, '-');          // string se znaky na celou delku
    public static readonly string DoubleLine = string.Empty.PadRight(LineLength, '=');          // string se znaky na celou delku
    /// <summary>
    /// Each of these prefixes a CRLF so a separator can be appended straight after text already
    /// written.
    /// </summary>
    public static readonly string NewLineDashLine = "\r\n" + string.Empty.PadRight(LineLength, '-');        // string se znaky na celou delku
    public static readonly string NewLineDoubleLine = "\r\n" + string.Empty.PadRight(LineLength, '=');        // string se znaky na celou delku
    public const string chyba = "! Přerušeno chybou: ";
    public const short LineLength = 75;                 // string se znaky na celou delku
    public const string Space = " ";
    public const string NewLine = "\r\n";
    public const string DoubleNewLine = "\r\n\r\n";
    /// <summary>
    /// Encoding.Default follows the machine's ANSI code page, so log bytes can differ between
    /// hosts.
    /// </summary>
    public static readonly Encoding defaCP = Encoding.Default;
    /// <summary>
    /// 31.12.9999 serves as the value for an empty date.
    /// </summary>
    public static readonly DateTime emptyDT = new DateTime(9999, 12, 31);

    public const string nactUdaj = "-- Načítání údajů ------------------------------------------------------------";
    public const string prNacSo = "Načtení ze souboru: ";
    public const short timeODBCconn = 5;
    public const short timeODBCcom = 5;
}
