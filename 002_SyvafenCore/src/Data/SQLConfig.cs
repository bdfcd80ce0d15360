/*
 * Holds the connection settings of one data store: database type, server, database, login and
 * password. These are read from and written to a named section of a configuration file through
 * Config, and they are turned into an OLE DB connection string. The constructors map an enUloziste
 * value to its section name (for PANTHEON first creating the section if it is missing) and then
 * read every parameter; a missing section or an unreadable value throws ConfigException. Ulozit
 * writes the current property values back into the same section.
 */
using System;
using System.Configuration;
using Syvafen.Core.Data;






namespace Syvafen.Core.Data
{
  public sealed class SQLConfig : ISQLConfig
  {
    /// <summary>
    /// Every alias below shares the value of one of the seven base stores, so switches and
    /// comparisons see only the base value; Enum.ToString on such a value may return any of the
    /// names that share it.
    /// </summary>
    public enum enUloziste : short
    {
      IDM,
      ROB,
      ROS,
      RUIAN,
      FENIX,
      FENIX_II,
      PANTHEON,
      // Names used by callers written against older versions: the ORS tables, the audit log and the
      // plain "SQL" store all lie in the IDM database.
      ORS = IDM,
      SQL = IDM,
      uloAudit = IDM,
      Idm = IDM,
      Default = IDM,
      IdmDataSQL = IDM,
      ulIDM = IDM,
      InterniDB = IDM,
      VnitrniRegistry = IDM,
      Rpp = IDM,
      Portal = IDM,
      Aplikacni = IDM,
      Server = IDM,
      ADO = IDM,
      tUlozisteKORADM = IDM,
      // The legacy user database (tables uzivatel, aplikace, aplskup, majitel, sau_*).
      Fenix1 = FENIX,
      ulFenix1 = FENIX,
      SAUFenix1 = FENIX,
      zdrojDatFenix1 = FENIX,
      Wpka = FENIX,
      OKHDB = FENIX,
      // The newer user database (usr_* tables).
      Fenix = FENIX_II,
      Fenix2 = FENIX_II,
      Fenix4 = FENIX_II,
      ulFenixII = FENIX_II,
      Okenni_zabezpeceni = FENIX_II,
      // Names the configuration editor (008) uses for its stores.
      Sdruzeny = FENIX,
      FenixKorist = FENIX,
      FenixPantheon = PANTHEON,
      FenixIdm = IDM,
      FenixIdmUser = IDM,
      // Names the KZR library (051), its service (039) and the register browser (001) use: the local
      // register copies (kzr_rn_*, code lists) lie in the RUIAN store, the ROB and ROS tables in theirs,
      // logs and statistics in the IDM database.
      KZR = RUIAN,
      KZRDB = RUIAN,
      kzr_rn = RUIAN,
      Ruian = RUIAN,
      IRZP = RUIAN,
      KodovnikySQL = RUIAN,
      SQLServerTransakce = RUIAN,
      SGM = RUIAN,
      rob = ROB,
      AIS_ZOR = ROB,
      Tabulky = ROB,
      ros = ROS,
      AIS_ROS = ROS,
      REGISTRY = ROS,
      CoreIdmConnection = IDM,
      SQL_IDMIsdp = IDM,
      MasterSOR = IDM,
      STATISTIKA = IDM,
      // Names the IDM client (007) uses.
      kIDM = IDM,
      idm = IDM,
      IdmDatabaze = IDM,
      DefaultEnum = IDM,
      Databaze = IDM,
      znalosti = IDM,
      AgendoveInformacniSystemy = IDM,
      fenix = FENIX,
      External = FENIX,
      CtiSpolecneSkladiste = FENIX,
      fenix2 = FENIX_II,
      moduly = FENIX_II,
      ruian = RUIAN
    }

    private const string cnstSectionNameIDM = "SQLConfigurationIDM";
    private const string cnstSectionNameRUIAN = "SQLConfigurationRUIAN";
    private const string cnstSectionNameROB = "SQLConfigurationROB";
    private const string cnstSectionNameROS = "SQLConfigurationROS";
    private const string cnstSectionNameFENIX = "SQLConfigurationFENIX";
    private const string cnstSectionNameFENIX_II = "SQLConfigurationFENIX_II";
    private const string cnstSectionNamePANTHEON = "SQLConfigurationPANTHEON";

    /// <summary>
    /// Set by both public constructors and used by Ulozit and ToString; an object made by the
    /// private constructor leaves it null.
    /// </summary>
    private string _ConfiguredSectionName;

    #region Vlastnosti
    public enDatabaze TypDatabaze { get; set; }
    public string Server { get; set; }
    public string Database { get; set; }
    public string Login { get; set; }
    public string Password { get; set; }

    public string ConfigFileName
    {
      get
      {
        return _config.ConfigFileName;
      }
    }
    #endregion

    /// <summary>
    /// Defaults to a new Config; the constructor taking a Config replaces it before any section is
    /// read.
    /// </summary>
    private Config _config = new Config();
    #region Metody

    /// <summary>
    /// Writes all five values into the section chosen at construction; TypDatabaze is stored by its
    /// enum name, which initialize parses back. Only Password is passed with true as the third
    /// argument.
    /// </summary>
    public void Ulozit()
    {
      _config.SetParametrValue(_ConfiguredSectionName, "TypDB", false, TypDatabaze.ToString());
      _config.SetParametrValue(_ConfiguredSectionName, "Server", false, Server);
      _config.SetParametrValue(_ConfiguredSectionName, "Database", false, Database);
      _config.SetParametrValue(_ConfiguredSectionName, "Login", false, Login);
      _config.SetParametrValue(_ConfiguredSectionName, "Password", true, Password);
    }

    private SQLConfig()
    {
    }

    /// <summary>
    /// Both constructors run the PANTHEON check before initialize, because initialize throws
    /// ConfigException when the section is absent.
    /// </summary>
    public SQLConfig(enUloziste Uloziste, Config config)
    {
      _config = config;
      ExistujeSekceUlozistePantheon(Uloziste);
      this.initialize(Uloziste);
    }

    public SQLConfig(enUloziste Uloziste)
    {
      this.ExistujeSekceUlozistePantheon(Uloziste);
      this.initialize(Uloziste);
    }

    /// <summary>
    /// Acts only for PANTHEON. When its section is absent, the section is added to the file,
    /// refreshed in ConfigurationManager and the file is reloaded into a new Config; a
    /// ConfigException follows if the section is still missing. Other stores pass through
    /// unchanged.
    /// </summary>
    private void ExistujeSekceUlozistePantheon(enUloziste Uloziste)
    {
      if (Uloziste == enUloziste.PANTHEON)
      {
        _ConfiguredSectionName = cnstSectionNamePANTHEON;
        if (_config.GetSection(_ConfiguredSectionName) == null)
        {
          try
          {
            _config.AddSectionPantheon(cnstSectionNamePANTHEON);
          }
          catch (Exception ex)
          {
            // The message advises running the application as administrator and appends the
            // original message; the exception itself is not passed on as inner exception.
            throw new Syvafen.Core.Exceptions.ConfigException(
              "Chyba při založení sekce " + cnstSectionNamePANTHEON + " v konfiguračním souboru." + Environment.NewLine +
              Environment.NewLine + "Spusťte aplikace jako správce." + Environment.NewLine +
              Environment.NewLine + ex.Message);
          }
          ConfigurationManager.RefreshSection(cnstSectionNamePANTHEON);
          // A new Config over the same file name replaces the old instance, so the check below
          // reads the file as it is after the section was added.
          var newConfig = new Config(_config.ConfigFileName);
          _config = newConfig;
          if (_config.GetSection(cnstSectionNamePANTHEON) == null)
            throw new Syvafen.Core.Exceptions.ConfigException(
              "Nepodařilo se založit v konfiguračním souboru sekci " + cnstSectionNamePANTHEON + ".");
        }
      }
    }

    private void initialize(enUloziste Uloziste)
    {
      // Aliases share their base value, so these seven cases cover every name of the enum.
      switch (Uloziste)
      {
        case enUloziste.IDM:
          _ConfiguredSectionName = cnstSectionNameIDM;
          break;
        case enUloziste.RUIAN:
          _ConfiguredSectionName = cnstSectionNameRUIAN;
          break;
        case enUloziste.ROS:
          _ConfiguredSectionName = cnstSectionNameROS;
          break;
        case enUloziste.ROB:
          _ConfiguredSectionName = cnstSectionNameROB;
          break;
        case enUloziste.FENIX:
          _ConfiguredSectionName = cnstSectionNameFENIX;
          break;
        case enUloziste.FENIX_II:
          _ConfiguredSectionName = cnstSectionNameFENIX_II;
          break;
        case enUloziste.PANTHEON:
          _ConfiguredSectionName = cnstSectionNamePANTHEON;
          break;
      }
      if (_config.GetSection(_ConfiguredSectionName) == null)
        throw new Syvafen.Core.Exceptions.ConfigException(
          "V konfiguračním souboru nebyla nalezena sekce: " + _ConfiguredSectionName);
      try
      {
        _config.GetParametrValue(_ConfiguredSectionName, "TypDB", false);
          // TypDB is optional: when it is empty, TypDatabaze keeps its default value. Otherwise it
          // is parsed ignoring case, so mssql matches MSSQL, and an unknown name throws and is
          // rethrown as ConfigException.
          if (!String.IsNullOrEmpty(_config.GetParametrValue(_ConfiguredSectionName, "TypDB", false)))
        {
          TypDatabaze = (enDatabaze) Enum.Parse(typeof (enDatabaze),
            _config.GetParametrValue(_ConfiguredSectionName, "TypDB", false), true);
        }
          Server = _config.GetParametrValue(_ConfiguredSectionName, "Server", false);
        Database = _config.GetParametrValue(_ConfiguredSectionName, "Database", false);
        Login = _config.GetParametrValue(_ConfiguredSectionName, "Login", false);
        Password = _config.GetParametrValue(_ConfiguredSectionName, "Password", true);
      }
      catch (Exception ex)
      {
        throw new Syvafen.Core.Exceptions.ConfigException(
          "Nepodařilo se najít požadované datové uložiště v konfiguračním souboru " + "(sekce " +
          _ConfiguredSectionName + ").", ex);
      }
    }

    /// <summary>
    /// Fills a fixed template chosen by TypDatabaze. With Server db1 and Database idm, MSSQL yields
    /// a SQLOLEDB string containing Data Source=db1;Initial Catalog=idm; while Oracle yields an
    /// OraOLEDB string in which the server is the data source and the database does not appear. Any
    /// other type returns an empty string. A null property makes Replace remove its placeholder,
    /// leaving for example User ID=;.
    /// </summary>
    public string GetConnectStringFile2DB()
    {
      string retVal = String.Empty;
      string ConnectStrForSQLServer = "Provider=SQLOLEDB.1;Persist Security Info=True;" +
                                      "Data Source=[Server];Initial Catalog=[Database];" +
                                      "User ID=[Login];Password=[Password]";
      string ConnectStrForOracle = "Provider=OraOLEDB.Oracle;Data Source=[Server];" +
                                   "User ID=[Login];Password=[Password]";
      switch (TypDatabaze)
      {
        case enDatabaze.MSSQL:
          ConnectStrForSQLServer = ConnectStrForSQLServer.Replace("[Server]", Server);
          ConnectStrForSQLServer = ConnectStrForSQLServer.Replace("[Database]", Database);
          ConnectStrForSQLServer = ConnectStrForSQLServer.Replace("[Login]", Login);
          ConnectStrForSQLServer = ConnectStrForSQLServer.Replace("[Password]", Password);
          retVal = ConnectStrForSQLServer;
          break;
        case enDatabaze.Oracle:
          ConnectStrForOracle = ConnectStrForOracle.Replace("[Server]", Server);
          ConnectStrForOracle = ConnectStrForOracle.Replace("[Database]", Database);
          ConnectStrForOracle = ConnectStrForOracle.Replace("[Login]", Login);
          ConnectStrForOracle = ConnectStrForOracle.Replace("[Password]", Password);
          retVal = ConnectStrForOracle;
          break;
      }
      return retVal;
    }
    #endregion

    /// <summary>
    /// Appends the section name to the full type name, e.g. Syvafen.Core.Data.SQLConfig:
    /// SQLConfigurationIDM.
    /// </summary>
    public override string ToString()
    {
      return base.ToString() + ": " + _ConfiguredSectionName;
    }
  }
}
