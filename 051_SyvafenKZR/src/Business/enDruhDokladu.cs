/*
 * Lists the document kinds as plain enum members numbered from 0 by default.
 */
namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Druh dokladu.
    /// </summary>
    public enum enDruhDokladu
    {
        ID,
        OP,
        P,
        CA,
        IR,
        VS,
        PS,
        IX,
        IE,
    }
}
