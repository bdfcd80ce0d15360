/*
 * Three options with fixed values; KladneIZaporne, at zero, is what an unset value holds.
 */
namespace Syvafen.Fenix.Pohl.Reports.Filters
{
    public enum EnZahrnoutZustatky
    {
        KladneIZaporne = 0,
        JenZaporne = 1,
        JenKladne = 2
    }
}
