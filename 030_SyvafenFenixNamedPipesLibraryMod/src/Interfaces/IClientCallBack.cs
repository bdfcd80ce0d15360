/*
 * Declares the IDispatch event interface through which NamedPipeClient raises RetrivePipeCommand
 * to COM subscribers; the string a handler returns becomes the client's pipe reply.
 */
using System.Runtime.InteropServices;
using Syvafen.Fenix.NamedPipesLibrary.Models.Constants;

namespace Syvafen.Fenix.NamedPipesLibrary.Models.Interfaces
{
    [ComVisible(true)]
    [Guid(ContractGuids.ClientCallBackInterface)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IClientCallBack
    {
        [DispId(0x00000001)]
        string RetrivePipeCommand(string Text);
    }
}
