/*
 * Shared default values and date bounds, all fixed when the class loads.
 */
using System;

namespace Syvafen.Fenix.Cuzk.Core.Constans
{
    public class ConstantsFxI
    {
        private const int conNezadaneId = -1;
        public static readonly string DefaultString = String.Empty;
        public static readonly Guid DefaultGuid = Guid.Empty;
        /// <summary>
        /// Same value as conMaxDate, so a date left at this default also equals the maximum bound.
        /// </summary>
        public static readonly DateTime DefaultDatum = new DateTime(9999, 12, 31);
        public const short DefaultShort = 0;
        /// <summary>
        /// Note the different defaults: DefaultInteger is -1 while DefaultInt is 0.
        /// </summary>
        public const int DefaultInteger = -1;
        public const int DefaultInt = 0;
        public static readonly DateTime conMinDate = new DateTime(1753, 1, 1, 0, 0, 0);
        public static readonly DateTime conMaxDate = new DateTime(9999, 12, 31, 0, 0, 0);
    }
}
