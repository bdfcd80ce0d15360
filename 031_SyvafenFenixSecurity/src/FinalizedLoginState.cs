/*
 * Represents a finalized login, reporting a fixed lifetime of zero, like the unknown state.
 */
namespace Syvafen.Fenix.Security
{
    internal sealed class FinalizedLoginState : LoginState
    {
        public override LoginStateKind Kind => LoginStateKind.FinalizedLoginState;

        public override int Lifetime => 0;
    }
}
