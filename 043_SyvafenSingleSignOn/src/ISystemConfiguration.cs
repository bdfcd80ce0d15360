/*
 * Resolves the effective settings for one named subsystem.
 */
namespace Syvafen.SingleSignOn
{
    public interface ISystemConfiguration
    {
        SubsystemConfiguration FindSubsystemConfiguration(string subsystemName);
    }
}
