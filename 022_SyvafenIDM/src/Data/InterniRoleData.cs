using Syvafen.IDM.Business;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Třída data layeru pro roli uživatelů a skupin.
    /// </summary>
    public class InterniRoleData: BaseDataObject
    {
    }
}
