/*
 * Internal two-valued marker numbered from 1, so default zero matches neither member.
 */
namespace Syvafen.Fenix.Cuzk
{
    internal enum EnClassState
    {
        NotModified = 1,
        Modified = 2
    }
}
