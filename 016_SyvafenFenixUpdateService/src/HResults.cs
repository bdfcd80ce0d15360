/*
 * Converts numeric error codes into COM HRESULT values, which the vault client uses as the error
 * code of the COMException objects it throws.
 */
namespace Syvafen.Fenix.UpdateService
{
    internal class HResults
    {
        public const int E_FAIL = unchecked((int)0x80004005);

        public static int MapCode(int code)
        {
            switch (code)
            {
                case 1: return unchecked((int)0x80004003); // E_POINTER
                case 2: return unchecked((int)0x80131509); // COR_E_INVALIDOPERATION
                case 3: return unchecked((int)0x8007000D); // ERROR_INVALID_DATA
                case 4: return unchecked((int)0x80070057); // E_INVALIDARG
                case 5: return unchecked((int)0x80070005); // E_ACCESSDENIED
                // Any code outside 1 to 5 falls back to E_FAIL, including 0 from an unparsable
                // reply and the client's default of 9.
                default: return E_FAIL;
            }
        }
    }
}
