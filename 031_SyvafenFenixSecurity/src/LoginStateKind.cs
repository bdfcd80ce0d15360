/*
 * Defines the integer codes for login states.
 */
namespace Syvafen.Fenix.Security
{
    public enum LoginStateKind : int
    {
        /// <summary>
        /// Zero, so an unset or default value reads as unknown.
        /// </summary>
        UnknownLoginState = 0,
        PwdIncorrectLoginState = 1,
        OneShotPwdLoginState = 2,
        FinalizedLoginState = 3
    }
}
