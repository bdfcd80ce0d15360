/*
 * Login state for a one-shot password step, reporting a fixed lifetime of three.
 */
namespace Syvafen.Fenix.Security
{
    internal sealed class OneShotPwdLoginState : LoginState
    {
        public override LoginStateKind Kind => LoginStateKind.OneShotPwdLoginState;

        public override int Lifetime => 3;
    }
}
