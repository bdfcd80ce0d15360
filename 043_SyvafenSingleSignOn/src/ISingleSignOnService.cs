/*
 * Remote permission checks for a domain login against a subsystem or application, plus summary
 * text.
 */
namespace Syvafen.SingleSignOn
{
    public interface ISingleSignOnService
    {
        bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsystem);

        bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsystem, string application);

        string GetSummary(string subsystem);
    }
}
