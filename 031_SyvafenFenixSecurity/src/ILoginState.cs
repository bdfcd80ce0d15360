using System;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Token handed out by UserPasswordRoutines.AuthenticateUser; its kind and age decide which
    /// follow-up action (sending or renewing a one-shot password) the caller may take.
    /// </summary>
    public interface ILoginState
    {
        DateTime Created { get; }

        LoginStateKind Kind { get; }

        int Lifetime { get; }
    }
}
