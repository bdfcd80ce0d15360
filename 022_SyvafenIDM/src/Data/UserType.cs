#region Using


#endregion

#region namespace
namespace Syvafen.IDM.Data

#endregion
{
    #region enum
    /// <summary>
    /// Numbers are explicit; keep them unchanged if stored or compared numerically.
    /// </summary>
    public enum UserType
    {
        AD = 0,

        FENIX = 1,

        Heslo = FENIX,

        // Names the IDM client (007) uses for the same password-signed users.
        Man = FENIX,

        Red = FENIX,

        Default = 2
    }
    #endregion

}
