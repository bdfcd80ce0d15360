using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// Server helpers for the application id and for temporary tables.
    /// </summary>
    public interface ISpolServer
    {
        [ComVisible(true)]
        short DatIdAplikace(string prefixAplikace);

        /// <summary>
        /// Vytvoreni Temporary tabulky
        /// </summary>
        /// <param name="suggestedTableName">Navrzeny nazev tabulky, ktery je upresnen o jednoznacny identifikator vytvoreni (cas, ...)</param>
        [ComVisible(true)]
        string CreateTemporaryTable(string sqlCreateQuery, string suggestedTableName, bool throwErrorIfExists);
    }
}
