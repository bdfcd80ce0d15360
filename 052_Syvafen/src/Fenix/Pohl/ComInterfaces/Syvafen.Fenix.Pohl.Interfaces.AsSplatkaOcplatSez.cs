/*
 * Read-only COM view of AsSplatkaOcplat items: an array copy, a non-generic enumerator and a
 * count.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAsSplatkaOcplatSez {
        [System.Runtime.InteropServices.ComVisible(true)]
        Syvafen.Fenix.Pohl.Business.AsSplatkaOcplat[] GetArray {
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
