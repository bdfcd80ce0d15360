/*
 * Holds one row of usr_asoc_common and saves it through the DataConnector for the
 * Okenni_zabezpeceni store. An object built with the default constructor carries
 * Defaults.DefaultInt as id, and Ulozit treats that as a new record. It generates uid_unik, takes
 * scz as the current maximum plus one, sets izm to 3, inserts the row and stores the returned
 * identity. An object loaded by id is updated in place instead, and saving requires function 402
 * in the active session.
 */
namespace Syvafen.IDM.Data
{
  using System;
  using System.Data;
  using System.Data.OleDb;
  using System.Text;
  using Syvafen.Core.Data;
  using Syvafen.Core.Exceptions;
  using Syvafen.Core.Business;
  using Syvafen.Core.Security;
  using DataException = Syvafen.Core.Exceptions.DataException;

  internal class Fenix2UsrAsocCommon
  {
    protected int _id;
    protected Guid? _uidUnik = new Guid(Guid.Empty.ToString());
    protected int _izm;
    protected int _scz;
    protected Guid? _uidLokal = new Guid(Guid.Empty.ToString());
    protected bool _akceOk;
    /// <summary>
    /// Set only when the id constructor finds its row.
    /// </summary>
    private bool _prvotniNaplneni;

    #region Properties
    public int id
    {
      get
      {
        return _id;
      }
      set
      {
        _id = value;
      }
    }

    public Guid? uidUnik
    {
      get
      {
        return _uidUnik;
      }
      set
      {
        _uidUnik = value;
      }
    }

    public int izm
    {
      get
      {
        return _izm;
      }
      set
      {
        _izm = value;
      }
    }

    public int scz
    {
      get
      {
        return _scz;
      }
      set
      {
        _scz = value;
      }
    }

    public Guid? uidLokal
    {
      get
      {
        return _uidLokal;
      }
      set
      {
        _uidLokal = value;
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
    #endregion
    /// <summary>
    /// DefaultInt as id marks the object as not yet stored; Ulozit relies on exactly this value to
    /// choose INSERT.
    /// </summary>
    public Fenix2UsrAsocCommon()
    {
      _id = Syvafen.Core.Defaults.DefaultInt;
      _akceOk = true;
    }
    /// <summary>
    /// Fills the fields only when exactly one row has that id. With none, the fields keep their
    /// initial values, no exception is raised and akceOk still ends true. Null integer columns
    /// become 0.
    /// </summary>
    public Fenix2UsrAsocCommon(int id)
    {
      try
      {
        DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
        OleDbCommand cmdSelect = dtconector.GetNewCommand();
        cmdSelect.CommandType = CommandType.Text;
        cmdSelect.Parameters.Add("@id", OleDbType.Integer).Value = id;
        cmdSelect.CommandText = "SELECT * from usr_asoc_common WHERE id=?";
        DataTable dt = dtconector.GetData(cmdSelect);
        if (dt.Rows.Count == 1)
        {
          //id
          this._id = id;
          //uid_unik
          this._uidUnik = DAKonverze.ToGUID(dt.Rows[0]["uid_unik"]);
          //izm
          this._izm = DAKonverze.ToInt32(dt.Rows[0]["izm"]).GetValueOrDefault();
          //scz
          this._scz = DAKonverze.ToInt32(dt.Rows[0]["scz"]).GetValueOrDefault();
          //uid_lokal
          this._uidLokal = DAKonverze.ToGUID(dt.Rows[0]["uid_lokal"]);

          _prvotniNaplneni = true;
        }
      }
      catch (Exception ex)
      {
        _akceOk = false;
        throw new DataException("Chyba při naplnění objektu z tabulky usr_asoc_common", ex);
      }
      _akceOk = true;
    }

    /// <summary>
    /// Reads MAX(scz) across the whole table and stores it in _scz as well as returning it. When
    /// GetScalar yields no value the result is 0, so the first record gets scz 1 in Ulozit. Only
    /// the CommandText assignment sits inside the try, so an exception from GetScalar propagates
    /// without the DataException wrapper.
    /// </summary>
    public Int32 ZiskatMaximalniHodnotuScz()
    {
      DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
      OleDbCommand cmdSelect = dtconector.GetNewCommand();
      cmdSelect.CommandType = CommandType.Text;
      string strCommandText = "SELECT MAX(scz) FROM usr_asoc_common";
      try
      {
        cmdSelect.CommandText = strCommandText;
      }
      catch (Exception ex)
      {
        _akceOk = false;
        throw new DataException("Chyba při získání hodnoty z tabulky usr_asoc_common ", ex);
      }
      Int32 tmpScz = dtconector.GetScalar(cmdSelect).GetValueOrDefault();
      _scz = tmpScz;

      _akceOk = true;
      return tmpScz;
    }


    public void Ulozit()
    {
      Session aktSession = Syvafen.Core.Data.Instance.ActiveSession;
      if (!aktSession.JeOpravnenProFunkci(402)) { throw new DataException("Nemáte dostatečná oprávnění k provedení této operace."); }

      // New record: for example, with MAX(scz) = 41 the new row gets scz 42. The maximum is read
      // in a separate statement before the insert.
      if (this._id == Syvafen.Core.Defaults.DefaultInt)
      {
        _uidUnik = Guid.NewGuid();
        _scz = this.ZiskatMaximalniHodnotuScz() + 1;
        _izm = 3;
        _uidLokal = new Guid(Guid.Empty.ToString());
      }

      DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
      OleDbCommand cmd = dtconector.GetNewCommand();
      OleDbCommand cmdUpdate = dtconector.GetNewCommand();
      cmd.CommandType = CommandType.Text;

      StringBuilder updateSB = new StringBuilder();

      // These four parameters serve both the INSERT and the UPDATE, so their order must match the
      // INSERT column list and the SET clause built alongside.
      cmdUpdate.Parameters.Add("@uid_unik", OleDbType.Guid).Value = _uidUnik;
      updateSB.Append(" uid_unik = ?");
      cmdUpdate.Parameters.Add("@scz", OleDbType.Integer).Value = _scz;
      updateSB.Append(", scz = ?");
      cmdUpdate.Parameters.Add("@izm", OleDbType.Integer).Value = _izm;
      updateSB.Append(", izm = ?");
      cmdUpdate.Parameters.Add("@uid_lokal", OleDbType.Guid).Value = _uidLokal;
      updateSB.Append(", uid_lokal = ?");

      _akceOk = true;
      try
      {
        if (this._id == Syvafen.Core.Defaults.DefaultInt)
        {
          cmdUpdate.CommandText = "INSERT INTO usr_asoc_common (uid_unik, scz, izm, uid_lokal) Values (?, ?, ?, ?)";
          // GetIdentity runs the insert and its result becomes the id, so a second Ulozit on the
          // same object performs an update.
          this._id = dtconector.GetIdentity(cmdUpdate);
        }
        else
        {
          // Appended after the four SET values so that it binds to the WHERE placeholder.
          cmdUpdate.Parameters.Add("@id", OleDbType.Integer).Value = this._id;
          string SQLUpdate = String.Format("Update usr_asoc_common Set {0} Where id = ?", updateSB.ToString());
          cmdUpdate.CommandText = SQLUpdate;
          dtconector.ExecuteNonQuery(cmdUpdate);
        }
      }
      catch (Exception ex)
      {
        _akceOk = false;
        // After a failed insert, _id still holds DefaultInt, which selects the insert message.
        if (this._id == Syvafen.Core.Defaults.DefaultInt)
          throw new DataException("Chyba při insertu dat do tabulky usr_asoc_common ", ex);
        else
          throw new DataException("Chyba při update tabulky usr_asoc_common ", ex);
      }
    }
  }
}
