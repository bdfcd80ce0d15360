Imports Syvafen.Data
Imports Xunit

' The OLE DB builder itself (ToConnectionStringBuilder) throws NotImplementedException under Mono,
' so these tests stop at the parts that run here: display text, database type and dialect.
Public Class ConnectionStringPartsTests
    <Fact>
    Public Sub PartsShowServerWithCatalogOrUserAndKeepTheirDatabaseType()
        Dim sql As New SqlConnectionStringParts() With {.DataSource = "srv", .UserId = "fenix", .InitialCatalog = "Ucetnictvi"}
        Dim oracle As New OracleConnectionStringParts() With {.DataSource = "orcl", .UserId = "fenix"}

        Assert.Equal("[srv].Ucetnictvi", sql.DisplayText)
        Assert.Equal("[orcl].fenix", oracle.DisplayText)
        Assert.Equal(SupportedDatabases.MicrosoftSql, sql.DatabaseType)
        Assert.Equal(SupportedDatabases.Oracle, oracle.DatabaseType)
        Assert.Equal(SupportedDatabases.MySql, New MySqlConnectionStringParts().DatabaseType)
    End Sub

    <Fact>
    Public Sub FactoryGivesEachDatabaseItsDialectAndRefusesMySql()
        Dim oracle As ISqlDialect = DatabaseFactory.CreateSqlDialect(SupportedDatabases.Oracle)
        Dim sql As ISqlDialect = DatabaseFactory.CreateSqlDialect(SupportedDatabases.MicrosoftSql)

        Assert.Equal("SUBSTR(nazev, 1, 3)", oracle.Substring("nazev", 1, 3))
        Assert.Equal("SELECT 'o''neil' FROM DUAL", oracle.SelectUsersDefaultSchemaSql("o'neil"))
        Assert.Equal("GETDATE()", sql.GetDateFunction)
        Assert.Throws(Of NotImplementedException)(Function() DatabaseFactory.CreateSqlDialect(SupportedDatabases.MySql))
    End Sub
End Class
