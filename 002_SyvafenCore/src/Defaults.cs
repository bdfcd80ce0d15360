/*
 * Shared constants: -1 marks an absent int or short value, which TraceLog checks to omit row
 * counts; '#' is the join separator.
 */
namespace Syvafen.Core
{
    public static class Defaults
    {
        public static readonly short DefaultShort = -1;
        public static readonly int DefaultInt = -1;
        public static readonly System.DateTime DefaultDatetime = new System.DateTime(9999, 12, 31);
        public static readonly char JoinSeparator = '#';
        public static readonly int MaxPocetZaznamuPoslanychDoZR = 250;
    }
}
