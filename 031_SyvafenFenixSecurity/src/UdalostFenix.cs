/*
 * Declares an empty class whose only member is a parameterless constructor.
 */
using System.Data.OleDb;
using System.Security.Principal;


namespace Syvafen.Fenix.Security
{
    class UdalostFenix
    {
        public UdalostFenix()
        {
        }
    }
}
