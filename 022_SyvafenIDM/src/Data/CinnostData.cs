using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Metoda vlastní práci s daty dané činnosti spolu s přístupem do databáze.
    /// </summary>
    public class CinnostData : BaseDataObject
    {

    }
}
