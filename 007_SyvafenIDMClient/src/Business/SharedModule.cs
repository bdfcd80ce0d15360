using Syvafen.Core.Data;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Values shared by the legacy user database windows: the file store's database is the legacy
    /// user database (SAU).
    /// </summary>
    static class SharedModule
    {
        public const SQLConfig.enUloziste defUloziste = SQLConfig.enUloziste.Fenix1;
    }
}
