/*
 * Defines the late-bound COM surface of NamedPipeServer. SetName must come first, because each
 * send creates a pipe under the stored name and blocks until the client replies, the pipe ends or,
 * for SendWithResponseCommand, a timeout expires.
 */
using Syvafen.Fenix.NamedPipesLibrary.Models.Constants;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.NamedPipesLibrary.Models.Interfaces
{
    [ComVisible(true)]
    [Guid(ContractGuids.NamedPipeServerInterface)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface INamedPipeServer
    {
        [DispId(0x00000064)]
        void SetName(string module, string pipeChar, int processId);

        [DispId(0x00000065)]
        string SendWithResponseCommand(string commandText);

        [DispId(0x00000066)]
        bool StopServerPipe(bool forceStop);

        [DispId(0x00000067)]
        string SendNamedValue(string name, string value);
    }
}
