/*
 * Base for business objects that need a database server. The constructor obtains the server once,
 * and derived classes use it for their queries.
 */
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Business
{
  using Syvafen.Fenix.Com.UniServer;
  using Syvafen.Fenix.Data;

  public abstract class BoInstance
  {
    protected readonly CDbServer DbServer;
    /// <summary>
    /// True for both the native Oracle connection type and the ODBC Oracle one; it queries the type
    /// each time it is read.
    /// </summary>
    protected bool IsOracle => DbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                               DbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra;

    internal Configuration Configuration(decimal ico)
    {
      // Looks the configuration up by `ico` through the shared `Cache` tied to this server.
      return Cache.Instance(DbServer).Configuration(ico);
    }

    protected BoInstance()
    {
      DbServer = CUniServer.DbServer();
    }
  }
}
