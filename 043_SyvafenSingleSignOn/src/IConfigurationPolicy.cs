/*
 * Contract for one configuration source: each value has a flag telling whether this source sets
 * it, so chains can fall through.
 */
namespace Syvafen.SingleSignOn
{
    /// <summary>
    /// Politika konfigurace.
    /// </summary>
    public interface IConfigurationPolicy
    {
        bool IsMustUseIdmConfigured { get; }
        bool MustUseIdm { get; }
        bool IsServiceUrlConfigured { get; }
        string ServiceUrl { get; }
        bool IsConfigured { get; }
    }
}
