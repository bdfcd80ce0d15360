using System;
using System.Globalization;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Com.UniServer;
using Microsoft.VisualBasic;

namespace Syvafen.Fenix.Pohl.Core
{
    internal static class DbConvert
    {
        /// <summary>
        /// Provede formátování DateTime do formátu podporovaném v SQL
        /// </summary>
        /// <param name="value">Datum</param>
        /// <returns>datum ve formátu Convert(DateTime, '20081016 00:00:00.000', 112)</returns>
        internal static string DateTimeToSql(DateTime value)
        {
            string result;

            var technology = CUniServer.DbServer().DatTypDatabaze();
            // oracle
            if (technology == CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                technology == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra)
            {
                // Explicit D4/D2 padding keeps the literal independent of the current culture and
                // matches the TO_DATE mask below.
                var dateString = "'" + value.Year.ToString("D4") + "-" + value.Month.ToString("D2") + "-" + value.Day.ToString("D2") + " " + 
                                 value.Hour.ToString("D2") + ":" + value.Minute.ToString("D2") + ":" + value.Second.ToString("D2") + "'";
                result = string.Format("TO_DATE({0}, 'YYYY-MM-DD HH24:MI:SS')", dateString);
            }
            else // MsSqlServer
            {
                result = "Convert(DateTime, '" + Strings.Format(value, "yyyyMMdd HH:mm:ss.") + value.Millisecond.ToString("000") + "', 112)";
            }
            return result;
        }

        /// <summary>
        /// Konvertuje datum z SQL na .NET formát
        /// </summary>
        internal static DateTime DateTimeFromSql(object value)
        {
            DateTime result;

            if (value is DBNull)
            {
                result = DateTime.MinValue;
            }
            else
            {
                // String values are parsed with the invariant culture.
                result = (DateTime)Convert.ChangeType(value, typeof(DateTime), CultureInfo.InvariantCulture);
            }

            return result;
        }

        /// <summary>
        /// Tries a comma decimal separator first, then a dot. "12,5" parses on the first pass and
        /// "12.5" on the second, both to 12.5. If both fail, returns false and sets returnValue to
        /// defaultValue.
        /// </summary>
        internal static bool DBValueToDecimal(object dbValue, out decimal returnValue, decimal defaultValue)
        {
            //zkusímě nejdříve převod s desetinnou čárkou a za chybi považováme nesouhlas jako - neumím převést na decimal
            var numberInfo = new NumberFormatInfo { NumberDecimalSeparator = ",", NegativeSign = "-" };

            var toReturn = decimal.TryParse(dbValue.ToString(), NumberStyles.Float, numberInfo, out returnValue);
            if (!toReturn)
            {
                //podařilo se mi nějaký databázový server nastavit na desetinnou tečku -> zde mě to musí nechat bez problému projít
                numberInfo = new NumberFormatInfo { NumberDecimalSeparator = ".", NegativeSign = "-" };
                toReturn = decimal.TryParse(dbValue.ToString(), NumberStyles.Float, numberInfo, out returnValue);
            }
            if (toReturn == false)
            {
                returnValue = defaultValue;
            }
            return toReturn;
        }

        /// <summary>
        /// Always uses a dot separator and no grouping, whatever the thread culture, e.g. -1234.5m
        /// gives "-1234.5".
        /// </summary>
        internal static string DecimalToDB(decimal value)
        {
            var numberInfo = new NumberFormatInfo { NumberDecimalSeparator = ".", NegativeSign = "-" };
            return value.ToString(numberInfo);
        }
    }
}
