/*
 * IDispatch callback through which a late-bound COM client receives step, total and message
 * progress.
 */
using System.Runtime.InteropServices;
namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IProcessEvent
    {
        void OnProgress(int step, int totalSteps, string message);
    }
}
