/*
 * Late-bound IDispatch COM contract for VFK file work, where Initialize takes a connection string
 * and user name, other calls check or import files, and ref parameters pass changed values back.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{

    [ComVisible(true)]
    [Guid("276FD321-9FA5-496D-BF4A-ECA4470132A4")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICuzkVfk
    {
        [ComVisible(true)]
        COMResult Initialize(string aConStringFx, string aUserName);

        [ComVisible(true)]
        COMResult CheckFile(string fileName);

        [ComVisible(true)]
        COMResult StateImport(ref string[] VfkFiles);

        [ComVisible(true)]
        bool GetPositionLine(string filename, ref string message);
    }
}
