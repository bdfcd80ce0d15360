/*
 * Represents one row of usr_connect: application name, timeout, language, data source, catalog,
 * integrated security flag, user id and password. The id constructor loads a row, UlozitNovyZaznam
 * inserts the fields and keeps the new identity, and Ulozit rewrites the row matching IdConnect.
 * ExistujeZaznamPodleHodnot looks up a row whose eight columns all equal the fields. All of them
 * use the DataConnector for the Okenni_zabezpeceni store, the two writes require function 402 in
 * the active session, and akceOk tracks the last outcome.
 */
namespace Syvafen.IDM.Data
{
  using System;
  using System.Data;
  using System.Data.OleDb;
  using System.Collections.Generic;
  using Syvafen.Core.Data;
  using Syvafen.Core.Exceptions;
  using Syvafen.Core.Business;
  using Syvafen.Core.Security;
  using DataException = Syvafen.Core.Exceptions.DataException;

  public class Fenix2UsrConnect
  {
    protected int _idConnect;
    protected bool _integratedSecurity;
    protected int _idFenix;

    private bool _akceOk;
    private bool _prvotniNaplneni;
    
    private List<AuditLog> _auditChanges = new List<AuditLog>();
    
    protected string _applicationName = String.Empty;
    /// <summary>
    /// Defaults for a new object until a caller or a loaded row overwrites them.
    /// </summary>
    protected int _connectTimeout = 15;
    protected string _currentLanguage = "English";
    protected string _dataSource = String.Empty;
    protected string _initialCatalog = String.Empty;
    protected string _userId = String.Empty;
    protected string _password = String.Empty;

    /// <summary>
    /// DefaultInt as IdConnect marks the object as not yet stored.
    /// </summary>
    public Fenix2UsrConnect()
    {
      _idConnect = Syvafen.Core.Defaults.DefaultInt;
      
      _akceOk = true;
    }
    /// <summary>
    /// Loads only when exactly one row has that id_connect; otherwise the fields keep their
    /// defaults and no exception is raised. Null text columns become empty strings, and
    /// application_name is also trimmed. A null connect_timeout becomes 0, not the default 15.
    /// </summary>
    public Fenix2UsrConnect(int id)
    {
      try
      {
        DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
        OleDbCommand cmdSelect = dtconector.GetNewCommand();
        cmdSelect.CommandType = CommandType.Text;
        cmdSelect.Parameters.Add("@id", OleDbType.Integer).Value = id;

        cmdSelect.CommandText = "SELECT * FROM usr_connect WHERE id_connect = ?";
        DataTable dt = dtconector.GetData(cmdSelect);
        if (dt.Rows.Count == 1)
        {
          //id_connect
          _idConnect = id;

          //Application_Name
          _applicationName = (DAKonverze.ToString(dt.Rows[0]["application_name"]) ?? "").Trim(); 

          //Connect_Timeout
          _connectTimeout = DAKonverze.ToInt32(dt.Rows[0]["connect_timeout"]).GetValueOrDefault(); 

          //Current_Language
          _currentLanguage = DAKonverze.ToString(dt.Rows[0]["current_language"]) ?? "";

          //Data_Source
          _dataSource = DAKonverze.ToString(dt.Rows[0]["data_source"]) ?? ""; 

          //Initial_Catalog
          _initialCatalog = DAKonverze.ToString(dt.Rows[0]["initial_catalog"]) ?? ""; 

          //Integrated_Security
          _integratedSecurity = DAKonverze.ToBoolean(dt.Rows[0]["integrated_security"]).GetValueOrDefault(); 

          //User_Id
          _userId = DAKonverze.ToString(dt.Rows[0]["user_id"]) ?? "";

          //Password
          _password = DAKonverze.ToString(dt.Rows[0]["password"]) ?? "";

          _prvotniNaplneni = true;
          _akceOk = true;
        }
      }
      catch (Exception ex)
      {
        _akceOk = false;
        throw new DataException("Chyba při naplnění objektu skupiny z tabulky usr_connect (podle id_connect)", ex);
      }
      _akceOk = true;
    }
    public Fenix2UsrConnect(DataRow dr)
    {
    }

    #region Properties
    public string applicationName
    {
      get
      {
        return _applicationName;
      }
      set
      {
        _applicationName = value;
      }
    }

    public int connectTimeout
    {
      get
      {
        return _connectTimeout;
      }
      set
      {
        _connectTimeout = value;
      }
    }

    public string currentLanguage
    {
      get
      {
        return _currentLanguage;
      }
      set
      {
        _currentLanguage = value;
      }
    }

    public string dataSource
    {
      get
      {
        return _dataSource;
      }
      set
      {
        _dataSource = value;
      }
    }

    /// <summary>
    /// Read-only; it is set only by the id constructor and by UlozitNovyZaznam.
    /// </summary>
    public int IdConnect
    {
      get
      {
        return _idConnect;
      }
    }

    public string initialCatalog
    {
      get
      {
        return _initialCatalog;
      }
      set
      {
        _initialCatalog = value;
      }
    }

    public bool integratedSecurity
    {
      get
      {
        return _integratedSecurity;
      }
      set
      {
        _integratedSecurity = value;
      }
    }

    public string password
    {
      get
      {
        return _password;
      }
      set
      {
        _password = value;
      }
    }

    public string userId
    {
      get
      {
        return _userId;
      }
      set
      {
        _userId = value;
      }
    }

    public bool akceOk
    {
      get
      {
        return _akceOk;
      }
      set
      {
        _akceOk = value;
      }
    }

    public int idFenix
    {
      get { return _idFenix; }
      set { _idFenix = value; }
    }
    #endregion

    /// <summary>
    /// Inserts the eight fields and returns the new id_connect, which is also stored for IdConnect.
    /// The permission check sits inside the try, so a missing right surfaces as the general save
    /// DataException, with the permission message as the inner exception. The method returns only
    /// on success; on failure it throws.
    /// </summary>
    public int UlozitNovyZaznam()
    {
      _akceOk = false;
      int result = 0;
      try
      {
        Session aktSession = Syvafen.Core.Data.Instance.ActiveSession;
        if (!aktSession.JeOpravnenProFunkci(402))
        { throw new DataException("Nemáte dostatečná oprávnění k provedení této operace."); }

        DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
        OleDbCommand cmdInsert = dtconector.GetNewCommand();
        cmdInsert.CommandType = CommandType.Text;

        // The order must match the INSERT column list, because OleDb binds placeholders by
        // position.
        cmdInsert.Parameters.Add("@applicationName", OleDbType.VarChar).Value = this._applicationName;
        cmdInsert.Parameters.Add("@connectTimeout", OleDbType.Integer).Value = this._connectTimeout;
        cmdInsert.Parameters.Add("@currentLanguage", OleDbType.VarChar).Value = this._currentLanguage;
        cmdInsert.Parameters.Add("@dataSource", OleDbType.VarChar).Value = this._dataSource;
        // The catalog is written trimmed, and a null value becomes an empty string;
        // ExistujeZaznamPodleHodnot compares it the same way.
        cmdInsert.Parameters.Add("@initialCatalog", OleDbType.VarChar).Value = string.IsNullOrEmpty(this._initialCatalog) ? "" : this._initialCatalog.Trim();
        cmdInsert.Parameters.Add("@integratedSecurity", OleDbType.SmallInt).Value = this._integratedSecurity;
        cmdInsert.Parameters.Add("@userId", OleDbType.VarChar).Value = this._userId;
        cmdInsert.Parameters.Add("@password", OleDbType.VarChar).Value = this._password;

        cmdInsert.CommandText = "INSERT INTO usr_connect (application_name, connect_timeout, current_language, data_source, initial_catalog, integrated_security, user_id, password) "
                              + " Values (?, ?, ?, ?, ?, ?, ?, ?)";

        this._idConnect = dtconector.GetIdentity(cmdInsert);
            
        result = this._idConnect;
        _akceOk = true;
      }
      catch (Exception ex)
      {
        _akceOk = false;
        result = 0;
        throw new DataException("Chyba při ukládání dat do tabulky usr_connect ", ex);
      }

      return result;
    }

    /// <summary>
    /// Overwrites all eight columns of the row whose id_connect equals IdConnect. As in
    /// UlozitNovyZaznam, a permission failure is wrapped into the save DataException, and akceOk
    /// turns true only after the statement runs.
    /// </summary>
    public void Ulozit()
    {
      _akceOk = false;
      try
      {
        Session aktSession = Syvafen.Core.Data.Instance.ActiveSession;
        if (!aktSession.JeOpravnenProFunkci(402))
        { throw new DataException("Nemáte dostatečná oprávnění k provedení této operace."); }

        DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
        OleDbCommand cmdUpdate = dtconector.GetNewCommand();
        cmdUpdate.CommandType = CommandType.Text;

        cmdUpdate.Parameters.Add("@applicationName", OleDbType.VarChar).Value = this._applicationName;
        cmdUpdate.Parameters.Add("@connectTimeout", OleDbType.Integer).Value = this._connectTimeout;
        cmdUpdate.Parameters.Add("@currentLanguage", OleDbType.VarChar).Value = this._currentLanguage;
        cmdUpdate.Parameters.Add("@dataSource", OleDbType.VarChar).Value = this._dataSource;
        cmdUpdate.Parameters.Add("@initialCatalog", OleDbType.VarChar).Value = string.IsNullOrEmpty(this._initialCatalog) ? "" : this._initialCatalog.Trim();
        cmdUpdate.Parameters.Add("@integratedSecurity", OleDbType.SmallInt).Value = this._integratedSecurity;
        cmdUpdate.Parameters.Add("@userId", OleDbType.VarChar).Value = this._userId;
        cmdUpdate.Parameters.Add("@password", OleDbType.VarChar).Value = this._password;
        // Added last so that it binds to the WHERE placeholder after the eight SET values.
        cmdUpdate.Parameters.Add("@idConnect", OleDbType.Integer).Value = this._idConnect;

        cmdUpdate.CommandText = "UPDATE usr_connect SET application_name=?, connect_timeout=?, current_language=?, data_source=?, initial_catalog=?, integrated_security=?, user_id=?, password=? "
        + " WHERE id_connect=?";

        dtconector.ExecuteNonQuery(cmdUpdate);

        _akceOk = true;
      }
      catch (Exception ex)
      {
        _akceOk = false;
        throw new DataException("Chyba při ukládání změn do tabulky usr_connect ", ex);
      }
    }

    /// <summary>
    /// Returns the id_connect of a row whose eight columns equal the current fields, or 0 when
    /// GetScalar yields no value. No permission check is made. akceOk is cleared first and set true
    /// only after the query succeeds.
    /// </summary>
    public int ExistujeZaznamPodleHodnot()
    {
      _akceOk = false;
      int result = 0;
      int? inResult = 0;

      DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
      OleDbCommand cmdSelect = dtconector.GetNewCommand();
      cmdSelect.CommandType = CommandType.Text;

      cmdSelect.Parameters.Add("@applicationName", OleDbType.VarChar).Value = this._applicationName;
      cmdSelect.Parameters.Add("@connectTimeout", OleDbType.Integer).Value = this._connectTimeout;
      cmdSelect.Parameters.Add("@currentLanguage", OleDbType.VarChar).Value = this._currentLanguage;
      cmdSelect.Parameters.Add("@dataSource", OleDbType.VarChar).Value = this._dataSource;
      cmdSelect.Parameters.Add("@initialCatalog", OleDbType.VarChar).Value = string.IsNullOrEmpty(this._initialCatalog) ? "" : this._initialCatalog.Trim();
      // The flag is sent as 1 or 0 for comparison with integrated_security.
      cmdSelect.Parameters.Add("@integratedSecurity", OleDbType.SmallInt).Value = (this._integratedSecurity) ? 1 : 0;
      cmdSelect.Parameters.Add("@userId", OleDbType.VarChar).Value = this._userId;
      cmdSelect.Parameters.Add("@password", OleDbType.VarChar).Value = this._password;

      string strCommandText = "SELECT id_connect FROM usr_connect WHERE (application_name=?) AND (connect_timeout=?) AND (current_language=?) AND (data_source=?) AND (initial_catalog=?) AND (integrated_security=?) AND (user_id=?) AND (password=?)";
      try
      {
        cmdSelect.CommandText = strCommandText;

        inResult = dtconector.GetScalar(cmdSelect);
        if (inResult.HasValue)
          result = inResult.Value;

        _akceOk = true;
      }
      catch (Exception ex)
      {
        // akceOk keeps the false value set at the start of the method.
        throw new DataException("Chyba při ověření duplicity existence záznamu v tabulce usr_connect", ex);
      }
      return result;
    }
  }
}
