/*
 * Holds the fixed GUID strings used by the COM attributes on the pipe interfaces, classes and
 * event interfaces, so each contract keeps the same identity for COM clients.
 */
namespace Syvafen.Fenix.NamedPipesLibrary.Models.Constants
{
    public static class ContractGuids
    {
        public const string NamedPipeServerInterface = "4B55CA6F-66FD-42DD-BC5B-97E70A258AAE";
        public const string NamedPipeServerClass = "966975DF-7057-491E-AC12-504363ACCD49";
        public const string NamedPipeClientInterface = "94166F5D-6D75-4B30-B1B1-B0E64EB2C4DA";
        public const string NamedPipeClientClass = "02E49406-C3A6-46D1-9421-5656B9A7BF99";
        /// <summary>
        /// These two identify the event interfaces that the client and server classes expose
        /// through ComSourceInterfaces.
        /// </summary>
        public const string ClientCallBackInterface = "4BC51DBB-5BA9-4EDC-B670-7F09FDA67444";
        public const string ServerCallBackInterface = "5F9DD8E5-BE12-4306-B925-4FAD281473DB";
    }
}
