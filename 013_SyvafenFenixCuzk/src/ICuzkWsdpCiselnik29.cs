/*
 * Dual COM interface where Initialize takes name and password, and StavSluzby returns bool with
 * text passed back by ref.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{
    [ComVisible(true)]
    [Guid("1A603C75-D7FD-4655-BA1E-903A601ACC25")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]

    public interface ICuzkWsdpCiselnik29
    {
        bool Initialize(string Jmeno, string Heslo);
        bool StavSluzby(ref string Message);
        
    }
}
