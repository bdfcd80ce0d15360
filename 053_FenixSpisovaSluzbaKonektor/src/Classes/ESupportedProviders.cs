namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    /// <summary>
    /// OLE DB providers that an ODBC data source is mapped to (same values as the other Fenix connection helpers).
    /// </summary>
    public enum ESupportedProviders { Unknown = -1, MSSQL_OLEDB = 0, Oracle_MS_OLEDB = 1, Oracle_Ora_OLEDB = 2 };
}
