/*
 * Dual COM interface whose Initialize takes a connection string, credentials, application and
 * purpose details and returns bool with a ref message.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{
    [ComVisible(true)]
    [Guid("9C2EB2B7-7741-40F5-80C2-04A0F4E3D0AE")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICuzkWsdpCtios
    {
        bool Initialize(string gConnect, string Jmeno, string Heslo, int AplSystem, string AplZkratka, string Ucel, bool Data, string Pozn, string JmenoWinUziv, string LoginUziv, ref string Message);
        bool CtiVlastnika(ref string[] POSIdent);
    }

}
