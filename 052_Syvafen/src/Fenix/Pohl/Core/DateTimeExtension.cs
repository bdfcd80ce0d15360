using System;

namespace Syvafen.Fenix.Pohl.Core
{
    internal static class DateTimeExtension
    {
        /// <summary>
        /// True when the date lies between the two bounds, both bounds excluded (the filters use
        /// ConMinDate and ConMaxDate as "not set").
        /// </summary>
        internal static bool IsBetweenEE(this DateTime value, DateTime from, DateTime to)
        {
            return value > from && value < to;
        }
    }
}
