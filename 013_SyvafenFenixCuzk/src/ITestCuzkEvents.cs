/*
 * Late-bound IDispatch COM callback interface that passes a file name, block name, record count or
 * block arrays by ref, so handlers may change them.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{
    [ComVisible(true)]
    [Guid("CE7DCF5F-5141-4B15-9C38-C2CF3FB1D1A2")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ITestCuzkEvents
    {
        void TestCuzkEvent01(ref string[] dataBloks, ref string[] dbNumbers);
        void CuzkEventFileNameVfk(ref string fileName);
        void CuzkEventCurrentDataBlock(ref string blockName);
        void CuzkEventNumberRecordsDataBlock(ref int number);
        
    }
}
