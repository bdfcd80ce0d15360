/*
 * A103, at zero, is what an unset value holds; A103B and A103C are 1 and 2.
 */
namespace Syvafen.Fenix.Pohl.Reports.Filters
{
    public enum EnA103Variant
    {
        A103 = 0,
        A103B = 1,
        A103C = 2
    }
}
