using System;
using System.Data;

namespace Syvafen.Core.Data
{
    /// <summary>
    /// Převody hodnot řádku a buňky v zápisu row.ToInt32("sloupec") / hodnota.ToDateTime(), jak je volají
    /// datové třídy IDM; převádí DAKonverze.
    /// </summary>
    public static class DataRowExtensions
    {
        public static int? ToInt32(this DataRow row, string polozka)
        {
            return DAKonverze.ToInt32(row, polozka);
        }

        public static short? ToShort(this DataRow row, string polozka)
        {
            return DAKonverze.ToShort(row, polozka);
        }

        public static DateTime? ToDateTime(this DataRow row, string polozka)
        {
            return DAKonverze.ToDateTime(row, polozka);
        }

        public static string ToString(this DataRow row, string polozka)
        {
            return DAKonverze.ToString(row, polozka);
        }

        public static DateTime? ToDateTime(this object value)
        {
            return DAKonverze.ToDateTime(value);
        }
    }
}
