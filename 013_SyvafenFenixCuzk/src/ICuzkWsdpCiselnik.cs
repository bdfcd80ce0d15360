/*
 * Dual COM interface for code-list calls, where Initialize takes name and password and returns
 * bool and the list calls return generated response types.
 */
using Syvafen.Fenix.Cuzk.WSCzukCiselnik;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{
    [ComVisible(true)]
    [Guid("41153726-D66D-4A5B-9818-A5AEDBF821FF")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICuzkWsdpCiselnik
    {
        bool Initialize(string Jmeno, string Heslo);
        SeznamUceluResponseType SeznamUcelu();
        int SeznamUceluTestWSDP(ref string Message);
        SeznamZpravResponseType SeznamZprav();
    }

}
