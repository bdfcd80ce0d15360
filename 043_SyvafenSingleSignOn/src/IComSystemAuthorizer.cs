/*
 * COM interface for asking whether IDM is required for a subsystem and whether the current user
 * may use a subsystem or application.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.InteropServices;

namespace Syvafen.SingleSignOn
{
    [Guid("A3B31A21-AB16-472E-9D8A-BD973EAFFB5F")]
    [ComVisible(true)]
    public interface IComSystemAuthorizer
    {
        bool IsSubsystemPermitted(string subsystemName);

        bool IsApplicationPermitted(string subsystemName, string applicationName);

        bool MustUseIdm(string subsystemName);
    }
}
