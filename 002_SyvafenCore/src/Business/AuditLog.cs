/*
 * Maps one row of idm_audit_log, which records that one attribute of one object changed from an
 * old value to a new one, by whom and when. The id constructor loads the row, while the other
 * constructors only fill properties in memory. Ulozit inserts while _idAuditLog still holds
 * Defaults.DefaultInt and keeps the new identity, so later calls update that row. Smazat deletes
 * the row. All database work uses the IDM store of DataConnector, and failures are rethrown as
 * DataException wrapping the original exception.
 */
namespace Syvafen.Core.Business
{
  using System;
  using System.Data;
  using System.Data.OleDb;
  using Data;
  using Exceptions;
  using DataException = Exceptions.DataException;

  public class AuditLog
  {
    #region Public Properties

    public Int32 IdAuditLog
    {
      get
      {
        return _idAuditLog;
      }
    }

    public Int32 IdObjekt { get; internal set; }
    public Data.enTrida Trida { get; internal set; }
    public String NazevAtributu { get; internal set; }
    public String PuvodniHodnota { get; set; }
    public String NovaHodnota { get; set; }
    public String AutorZmeny { get; set; }
    public DateTime? DatumCasZmeny { get; set; }
    #endregion

    /// <summary>
    /// True once _idAuditLog differs from Defaults.DefaultInt, that is after the id constructor
    /// found its row or after the first Ulozit.
    /// </summary>
    public Boolean Existuje()
    {
      if (_idAuditLog == Defaults.DefaultInt)
        return false;
      return true;
    }

    public void Ulozit()
    {
      try
      {
        DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

        OleDbCommand cmd = dc.GetNewCommand();
        cmd.CommandType = CommandType.Text;

        // OLE DB text commands bind ? markers by position, not by name, so these parameters must
        // stay in column order; the id is added last, in the UPDATE branch only, to match its
        // WHERE clause.
        cmd.Parameters.Add("@idObjekt", OleDbType.Integer).Value = IdObjekt;
        cmd.Parameters.Add("@trida", OleDbType.SmallInt).Value = Trida;
        // Null strings are sent as DBNull.Value so the column is stored as NULL.
        cmd.Parameters.Add("@nazevAtributu", OleDbType.VarChar).Value = (object)NazevAtributu ?? DBNull.Value;
        cmd.Parameters.Add("@puvodniHodnota", OleDbType.VarChar).Value = (object)PuvodniHodnota ?? DBNull.Value;
        cmd.Parameters.Add("@novaHodnota", OleDbType.VarChar).Value = (object)NovaHodnota ?? DBNull.Value;
        cmd.Parameters.Add("@autorZmeny", OleDbType.VarChar).Value = (object)AutorZmeny ?? DBNull.Value;

        if (_idAuditLog == Defaults.DefaultInt)
        {
          // DatumCasZmeny is never sent: both statements stamp the time with the server's
          // getdate(), so a time set through a constructor or the property is not what gets
          // stored.
          cmd.CommandText
            = "INSERT INTO idm_audit_log (id_objekt, trida, nazev_atributu, puvodni_hodnota" +
              ",nova_hodnota,autor_zmeny,datum_cas_zmeny) Values (?, ?, ?, ?, ?, ?, getdate())";
          // Keeping the id returned by GetIdentity switches every later Ulozit on this object to
          // the UPDATE branch.
          _idAuditLog = dc.GetIdentity(cmd);
        }
        else
        {
          cmd.Parameters.Add("@auditLogId", OleDbType.Integer).Value = _idAuditLog;
          cmd.CommandText
            = "UPDATE idm_audit_log SET id_objekt=?, trida=?, nazev_atributu=?, puvodni_hodnota=?" +
              ",nova_hodnota=?,autor_zmeny=?,datum_cas_zmeny=getdate() WHERE id_audit_log=?";
          dc.ExecuteNonQuery(cmd);
        }
      }
      catch (Exception ex)
      {
        throw new DataException("Chyba při ukládání dat do tabulky audit logu", ex);
      }
    }

    public void Smazat()
    {
      if (_idAuditLog != Defaults.DefaultInt)
      {
        try
        {
          DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

          OleDbCommand cmd = dc.GetNewCommand();
          cmd.CommandType = CommandType.Text;

          cmd.Parameters.Add("@aplikaceId", OleDbType.Integer).Value = _idAuditLog;
          cmd.CommandText = "DELETE FROM idm_audit_log WHERE id_audit_log=?";

          dc.ExecuteNonQuery(cmd);
        }
        catch (Exception ex)
        {
          throw new DataException("Chyba při mazání dat tabulky audit logu", ex);
        }
      }
    }

    /// <summary>
    /// Holds Defaults.DefaultInt until the object is tied to a row; being internal, other code in
    /// this assembly can set it too.
    /// </summary>
    internal Int32 _idAuditLog = Defaults.DefaultInt;

    public AuditLog(Int32 id)
    {
      try
      {
        DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

        OleDbCommand cmd = dc.GetNewCommand();
        cmd.CommandType = CommandType.Text;

        cmd.Parameters.Add("@idAuditLog", OleDbType.Integer).Value = id;
        cmd.CommandText = "SELECT * from idm_audit_log WHERE id_audit_log=?";
        DataTable tab = dc.GetData(cmd);
        // When no row or more than one row matches, nothing is assigned and no exception is
        // thrown; the object keeps the default id, so Existuje returns false.
        if (tab.Rows.Count == 1)
        {
          _idAuditLog = id;
          IdObjekt = Convert.ToInt32(tab.Rows[0]["id_objekt"]);
          // Takes .Value of the converted trida, so a NULL in that column throws and surfaces as
          // the DataException below.
          Trida = (Data.enTrida)DAKonverze.ToShort(tab.Rows[0]["trida"]).Value;
          NazevAtributu = DAKonverze.ToString(tab.Rows[0]["nazev_atributu"]);
          PuvodniHodnota = DAKonverze.ToString(tab.Rows[0]["puvodni_hodnota"]);
          NovaHodnota = DAKonverze.ToString(tab.Rows[0]["nova_hodnota"]);
          AutorZmeny = DAKonverze.ToString(tab.Rows[0]["autor_zmeny"]);
          DatumCasZmeny = DAKonverze.ToDateTime(tab.Rows[0]["datum_cas_zmeny"]);
        }
      }
      catch (Exception ex)
      {
        throw new DataException("Chyba při výběru dat z tabulky audit logu", ex);
      }
    }

    public AuditLog(Int32 objektId, Data.enTrida trida, String nazevAtr
        , String puvodniHodnota, String novaHodnota, Data.IZamestnanec prihlasenyZamestnanec
        , DateTime datumCasZmeny)
    {
      IdObjekt = objektId;
      Trida = trida;
      NazevAtributu = nazevAtr;
      PuvodniHodnota = puvodniHodnota;
      NovaHodnota = novaHodnota;
      // The author is stored as first name, a space and surname; a null employee throws
      // NullReferenceException here.
      AutorZmeny = prihlasenyZamestnanec.Jmeno + " " + prihlasenyZamestnanec.Prijmeni;
      DatumCasZmeny = datumCasZmeny;
    }

    public AuditLog(Int32 objektId, Data.enTrida trida, String nazevAtr
         , String puvodniHodnota, String novaHodnota)
    {
      IdObjekt = objektId;
      Trida = trida;
      NazevAtributu = nazevAtr;
      PuvodniHodnota = puvodniHodnota;
      NovaHodnota = novaHodnota;
      // Without an active session AutorZmeny stays null and Ulozit stores NULL.
      if (Data.Instance.ActiveSession != null)
        AutorZmeny = Data.Instance.ActiveSession.PrihlasenyZamestnanec.Jmeno + " " + Data.Instance.ActiveSession.PrihlasenyZamestnanec.Prijmeni;
    }
    public AuditLog()
    {
    }
  }
}
