/*
 * Holds an empty internal class with only a parameterless constructor.
 */
namespace Syvafen.Fenix.Security
{
    internal class StaticDataProtection
    {
        public StaticDataProtection()
        {
        }
    }
}
