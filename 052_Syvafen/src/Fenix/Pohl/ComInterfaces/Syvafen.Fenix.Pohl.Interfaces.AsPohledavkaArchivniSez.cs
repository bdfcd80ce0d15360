/*
 * Read-only COM view of AsPohledavkaArchivni items: an array copy, a non-generic enumerator and a
 * count, like SplatkaSez.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAsPohledavkaArchivniSez {
        [System.Runtime.InteropServices.ComVisible(true)]
        Syvafen.Fenix.Pohl.Business.AsPohledavkaArchivni[] GetArray {
            get;
        }
        [System.Runtime.InteropServices.ComVisible(true)]
        System.Collections.IEnumerator GetEnumerator();
        [System.Runtime.InteropServices.ComVisible(true)]
        int Count {
            get;
        }
    }
}
