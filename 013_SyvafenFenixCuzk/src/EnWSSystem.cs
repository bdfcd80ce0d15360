/*
 * Web service selector with one member valued 1, so zero names none.
 */
namespace Syvafen.Fenix.Cuzk
{
    public enum EnWSSystem
    {
        WSDPCuzk = 1
    }
}
