/*
 * Login state after an incorrect password, reporting a fixed lifetime of two.
 */
namespace Syvafen.Fenix.Security
{
    internal sealed class PwdIncorrectLoginState : LoginState
    {
        public override LoginStateKind Kind => LoginStateKind.PwdIncorrectLoginState;

        public override int Lifetime => 2;
    }
}
