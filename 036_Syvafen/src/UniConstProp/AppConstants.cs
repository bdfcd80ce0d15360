/*
 * Holds shared values for report formatting, the default text encoding, a far-future date and ODBC
 * timeouts.
 */
namespace UniConstProp {
    using System;
    using System.Text;
    /// <summary>
    /// Obecné konstanty
    /// </summary>
    static class AppConstants {
        // obecné
        public const string chyba = "! Přerušeno chybou: ";
        public static readonly string Empty = string.Empty;
        public const short LineLength = 75;
        /// <summary>
        /// LineLength gives 75 dashes; the NewLine variants below are 77 characters long.
        /// </summary>
        public static readonly string DashLine = string.Empty.PadRight(LineLength, '-');
        public static readonly string EqualsLine = string.Empty.PadRight(LineLength, '=');
        public const string Space = " ";
        public const string NewLine = "\r\n";
        public const string DoubleNewLine = "\r\n\r\n";
        public static readonly string NewLineDashLine = NewLine + string.Empty.PadRight(LineLength, '-');
        public static readonly string NewLineEqualsLine = NewLine + string.Empty.PadRight(LineLength, '=');
        /// <summary>
        /// WriLog uses this encoding when no other is given.
        /// </summary>
        public static readonly Encoding defaCP = Encoding.Default;
        /// <summary>
        /// 9999-12-31 serves as an "empty" date value.
        /// </summary>
        public static readonly DateTime emptyDT = new DateTime(9999, 12, 31);

        // texty
        public const string nactUdaj = "-- Načítání údajů ------------------------------------------------------------";
        public const string LoadFromFilePrefix = "Načtení ze souboru: ";

        /// <summary>
        /// SqlFunc.columnSize applies both timeouts, giving 5 seconds to connect and 5 seconds to
        /// run a command.
        /// </summary>
        public const short timeODBCconn = 5;    // v sec - Time-out pro připojení k SQL ODBC
        public const short timeODBCcom = 5;    // v sec - Time-out pro vykonání příkazu v SQL ODBC
    }
}
