/*
 * Loads, inserts and updates single rows of usr_apl_opravs through the DataConnector for the
 * Okenni_zabezpeceni store. The (idAplikace, idSubjekt) constructor fills the fields from the one
 * row for that pair whose id_zaz equals id_zaz_smaz. Callers may then change values through the
 * properties, and UlozitNovy or Ulozit writes all six columns back. Both writes require the active
 * session to hold function 402, and every operation records its outcome in AkceOk.
 */
namespace Syvafen.IDM.Data
{
  using System;
  using System.Text;
  using System.Data;
  using System.Data.OleDb;
  using System.Collections.Generic;
  using Syvafen.Core.Data;
  using Syvafen.Core.Exceptions;
  using Syvafen.Core.Business;
  using Syvafen.Core.Security;
  using DataException = Syvafen.Core.Exceptions.DataException;
  
  public class Fenix2UsrAplOpravs
  {
    /// <summary>
    /// These fields mirror the six columns of usr_apl_opravs one to one; id_apl_subj is the key
    /// that Ulozit matches on.
    /// </summary>
    protected int _idAplSubj;
    protected int _idApl;
    protected int _idOpravs;
    protected int _idZaz;
    protected int _idZazSmaz;
    protected int _isAdmin;
    /// <summary>
    /// Set false before or when an operation fails, and true once it completes; callers read it
    /// through AkceOk.
    /// </summary>
    private bool _akceOk;

    public Fenix2UsrAplOpravs()
    {
    }

    /// <summary>
    /// Expects exactly one matching row. Zero or several rows raise a DataException inside the try,
    /// and the catch below wraps it again as the general fill error, with the count message as the
    /// inner exception. id_apl and id_opravs take the arguments rather than the row, and null
    /// integer columns become 0 through GetValueOrDefault.
    /// </summary>
    public Fenix2UsrAplOpravs(int idAplikace, int idSubjekt)
    {
      try
      {
        DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
        OleDbCommand cmdSelect = dtconector.GetNewCommand();
        cmdSelect.CommandType = CommandType.Text;
        cmdSelect.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
        cmdSelect.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;
        // OleDb binds ? placeholders by position, not by name, so the two parameters above must
        // stay in id_apl, id_opravs order.
        cmdSelect.CommandText = "SELECT * from usr_apl_opravs a WHERE a.id_zaz=a.id_zaz_smaz AND a.id_apl=? AND a.id_opravs=?";
        DataTable dt = dtconector.GetData(cmdSelect);

        if (dt.Rows.Count > 1)
        {
          _akceOk = false;
          throw new DataException("Nalezen více než 1 záznam v tabulce usr_apl_opravs (podle id_apl a id_opravs)");
        }
        else if (dt.Rows.Count == 0)
        {
          _akceOk = false;
          throw new DataException("Nenalezen žádný záznam v tabulce usr_apl_opravs (podle id_apl a id_opravs)");
        }
        else if (dt.Rows.Count == 1)
        {
          // id_apl_subj
          _idAplSubj = DAKonverze.ToInt32(dt.Rows[0]["id_apl_subj"]).GetValueOrDefault();
          // id_apl
          _idApl = idAplikace;
          // id_opravs
          _idOpravs = idSubjekt;
          // id_zaz
          _idZaz = DAKonverze.ToInt32(dt.Rows[0]["id_zaz"]).GetValueOrDefault();
          // id_zaz_smaz
          _idZazSmaz = DAKonverze.ToInt32(dt.Rows[0]["id_zaz_smaz"]).GetValueOrDefault();
          // is_admin
          _isAdmin = DAKonverze.ToInt32(dt.Rows[0]["is_admin"]).GetValueOrDefault();
        }
      }
      catch (Exception ex)
      {
        _akceOk = false;
        throw new DataException("Chyba při naplnění objektu z tabulky usr_apl_opravs (podle id_apl a id_opravs)", ex);
      }
      // Reached only when exactly one row was read, because every other path throws.
      _akceOk = true;
    }

    public Fenix2UsrAplOpravs(int id)
    {
    }

    #region Properties
    public int idAplSubj
    {
      get
      {
        return _idAplSubj;
      }
      set
      {
        _idAplSubj = value;
      }
    }

    public int idApl
    {
      get
      {
        return _idApl;
      }
      set
      {
        _idApl = value;
      }
    }

    public int idOpravs
    {
      get
      {
        return _idOpravs;
      }
      set
      {
        _idOpravs = value;
      }
    }

    public int idZaz
    {
      get
      {
        return _idZaz;
      }
      set
      {
        _idZaz = value;
      }
    }

    public int idZazSmaz
    {
      get
      {
        return _idZazSmaz;
      }
      set
      {
        _idZazSmaz = value;
      }
    }

    public int isAdmin
    {
      get
      {
        return _isAdmin;
      }
      set
      {
        _isAdmin = value;
      }
    }

    public bool AkceOk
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
    /// Inserts the current fields as a new row, including id_apl_subj from the field, so it must be
    /// set beforehand; no identity is read back. If the permission check fails, AkceOk keeps its
    /// previous value.
    /// </summary>
    public void UlozitNovy()
    {
      Session aktSession = Syvafen.Core.Data.Instance.ActiveSession;

      if (!aktSession.JeOpravnenProFunkci(402)) { throw new DataException("Nemáte dostatečná oprávnění k provedení této operace."); }

      _akceOk = true;

      DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
      OleDbCommand cmd = dtconector.GetNewCommand();
      OleDbCommand cmdInsert = dtconector.GetNewCommand();
      cmd.CommandType = CommandType.Text;

      // The order must follow the INSERT column list below, because OleDb ignores the names and
      // binds by position.
      cmdInsert.Parameters.Add("@idAplSubj", OleDbType.Integer).Value = _idAplSubj;
      cmdInsert.Parameters.Add("@idApl", OleDbType.Integer).Value = _idApl;
      cmdInsert.Parameters.Add("@idOpravs", OleDbType.Integer).Value = _idOpravs;
      cmdInsert.Parameters.Add("@idZaz", OleDbType.Integer).Value = _idZaz;
      cmdInsert.Parameters.Add("@idZazSmaz", OleDbType.Integer).Value = _idZazSmaz;
      cmdInsert.Parameters.Add("@isAdmin", OleDbType.SmallInt).Value = _isAdmin;

      cmdInsert.CommandText = "INSERT INTO usr_apl_opravs (id_apl_subj, id_apl, id_opravs, id_zaz, id_zaz_smaz, is_admin) "
                            + "Values (?, ?, ?, ?, ?, ?)";

      try
      {
        dtconector.ExecuteNonQuery(cmdInsert);
      }
      catch (Exception ex)
      {
        _akceOk = false;
        throw new DataException("Chyba při insertu dat do tabulky usr_apl_opravs ", ex);
      }
    }

    /// <summary>
    /// Updates the row whose id_apl_subj equals the field, writing the other five columns. AkceOk
    /// is cleared first, so it stays false if the permission check or the update throws.
    /// </summary>
    public void Ulozit()
    {
      _akceOk = false;

      Session aktSession = Syvafen.Core.Data.Instance.ActiveSession;
      if (!aktSession.JeOpravnenProFunkci(402)) { throw new DataException("Nemáte dostatečná oprávnění k provedení této operace."); }

      DataConnector dtconector = DataConnector.GetInstance(SQLConfig.enUloziste.Okenni_zabezpeceni);
      OleDbCommand cmd = dtconector.GetNewCommand();
      OleDbCommand cmdUpdate = dtconector.GetNewCommand();
      // The SET clause is built in step with the parameters: each Append matches the parameter
      // added just before it.
      StringBuilder updateSB = new StringBuilder();
      cmd.CommandType = CommandType.Text;

      //id_apl, id_opravs, id_zaz, id_zaz_smaz, is_admin
      cmdUpdate.Parameters.Add("@idApl", OleDbType.Integer).Value = _idApl;
      updateSB.Append(" id_apl = ?");

      cmdUpdate.Parameters.Add("@idOpravs", OleDbType.Integer).Value = _idOpravs;
      updateSB.Append(", id_opravs = ?");

      cmdUpdate.Parameters.Add("@idZaz", OleDbType.Integer).Value = _idZaz;
      updateSB.Append(", id_zaz = ?");

      cmdUpdate.Parameters.Add("@idZazSmaz", OleDbType.Integer).Value = _idZazSmaz;
      updateSB.Append(", id_zaz_smaz = ?");

      cmdUpdate.Parameters.Add("@isAdmin", OleDbType.Integer).Value = _isAdmin;
      updateSB.Append(", is_admin = ?");

      try
      {
        // Added last because its placeholder follows the five SET placeholders, giving "UPDATE
        // usr_apl_opravs Set id_apl = ?, ..., is_admin = ? WHERE id_apl_subj = ?" with six
        // parameters.
        cmdUpdate.Parameters.Add("@idAplSubj", OleDbType.Integer).Value = _idAplSubj;
        string SQLUpdate = String.Format("UPDATE usr_apl_opravs Set {0} WHERE id_apl_subj = ?", updateSB.ToString());
        cmdUpdate.CommandText = SQLUpdate;
        dtconector.ExecuteNonQuery(cmdUpdate);
      }
      catch (Exception ex)
      {
        throw new DataException("Chyba při update dat do tabulky usr_apl_opravs ", ex);
      }

      _akceOk = true;
    }
  }
}
