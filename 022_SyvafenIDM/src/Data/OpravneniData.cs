using Syvafen.IDM.Business;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Properties;
using Syvafen.ORS.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Třída data layeru oprávnění.
    /// </summary>
    public class OpravneniData: BaseDataObject
    {
    }
}
