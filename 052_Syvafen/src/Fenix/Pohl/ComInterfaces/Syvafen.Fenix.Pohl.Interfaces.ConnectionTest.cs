/*
 * COM contract: Test returns a bool with text through out, and GetVersion returns a string.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IConnectionTest {
        [System.Runtime.InteropServices.ComVisible(true)]
        bool Test(out string result);
        [System.Runtime.InteropServices.ComVisible(true)]
        string GetVersion();
    }
}
