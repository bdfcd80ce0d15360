/*
 * Declares one operation taking a Pohledavka and a native owner window handle.
 */
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    public interface IFormsLogic
    {
        void PohledavkaStav(Pohledavka pohledavka, System.IntPtr hwndOwner);
    }
}
