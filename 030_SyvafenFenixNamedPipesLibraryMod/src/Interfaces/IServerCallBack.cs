using System.Runtime.InteropServices;
using Syvafen.Fenix.NamedPipesLibrary.Models.Constants;

namespace Syvafen.Fenix.NamedPipesLibrary.Models.Interfaces
{
    /// <summary>
    /// Event source interface of NamedPipeServer; the server raises no events, so it has no members.
    /// </summary>
    [ComVisible(true)]
    [Guid(ContractGuids.ServerCallBackInterface)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IServerCallBack
    {
    }
}
