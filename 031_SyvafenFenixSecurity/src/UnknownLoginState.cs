/*
 * Login state of unknown kind, reporting a fixed lifetime of zero.
 */
namespace Syvafen.Fenix.Security
{
    internal sealed class UnknownLoginState : LoginState
    {
        public override LoginStateKind Kind => LoginStateKind.UnknownLoginState;

        public override int Lifetime => 0;
    }
}
