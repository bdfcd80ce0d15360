/*
 * Base for login states, whose subclasses each supply a constant Kind and Lifetime.
 */
using System;

namespace Syvafen.Fenix.Security
{
    internal abstract class LoginState : ILoginState
    {
        /// <summary>
        /// Stamped once in UTC when the instance is constructed.
        /// </summary>
        public DateTime Created { get; } = DateTime.UtcNow;

        public abstract LoginStateKind Kind { get; }

        public abstract int Lifetime { get; }
    }
}
