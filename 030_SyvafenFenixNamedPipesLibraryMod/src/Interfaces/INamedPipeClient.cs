/*
 * Defines the late-bound COM surface of NamedPipeClient: start a reconnecting pipe client on a
 * name built from the pipe character and process ID, and cancel it later.
 */
using System;
using Syvafen.Fenix.NamedPipesLibrary.Models.Constants;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.NamedPipesLibrary.Models.Interfaces
{
    [ComVisible(true)]
    [Guid(ContractGuids.NamedPipeClientInterface)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface INamedPipeClient
    {
        [DispId(0x000000C8)]
        void CreateClientIn(string module, string pipeChar, int processId);

        [DispId(0x000000C9)]
        bool CancelClientPipe(bool forceStop);
    }
}
