/*
 * Reads and writes rows of usr_opravneni, each linking an application (id_apl), a permission uid
 * (uid_oprav) and a subject (id_oprav_subj) with an allow value. Every method builds its own text
 * command on the ORS connector and binds positional OLE DB parameters, whose Add order must match
 * the ? marks in the SQL. Callers pass permission ids, which ZiskatUidOpravneniJad first resolves
 * to uids through jad_f2_opravneni. OpravneniZmenitPovoleni then asks ZiskatIdOpravneniExistuje
 * for an existing row and chooses UPDATE or INSERT, while OpravneniVymazat deletes by uid,
 * application and subject. Database failures are rethrown as DataException with the original as
 * inner exception.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Interfaces;

using DataException = Syvafen.Core.Exceptions.DataException;


namespace Syvafen.IDM.Data
{
  /// <summary>
  /// Trida provadejici praci s daty z tabulky usr_opravneni.
  /// </summary>
  public class Fenix2UsrOpravneniData : BaseDataObject
  {

    #region Statické metody

    /// <summary>
    /// Metoda vraci libovolnou entitu - seznam existujících oprávnění subjektu k aplikaci
    /// </summary>
    /// <param name="idAplikace"> id aplikace</param>
    /// <param name="idSubjekt"> id subjektu</param>
    public static List<Fenix2UsrOpravneni> SeznamExistujicichOpravneniSubjektuKAplikaci( int idAplikace, int idSubjekt )
    {
      // The list starts empty, so a null table or a table without rows yields an empty list, never
      // null.
      List<Fenix2UsrOpravneni> result = new List<Fenix2UsrOpravneni>();
      DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
      OleDbCommand command = connector.GetNewCommand();

      command.CommandType = CommandType.Text;

      // OLE DB binds by position and ignores these names, so the two Adds must stay in the order
      // of id_apl=? and id_oprav_subj=?.
      command.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
      command.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;

      string sqlcommant = "select * from usr_opravneni where id_apl=? AND id_oprav_subj=?";
      command.CommandText = sqlcommant;

      try
      {
        DataTable dataTable = connector.GetData(command);

        if (dataTable != null)
        {
          // Each row of the result becomes one Fenix2UsrOpravneni built from its DataRow.
          foreach (DataRow dataRow in dataTable.Rows)
          {
            result.Add(new Fenix2UsrOpravneni(dataRow));
          }
        }
        return result;
      }

      catch (Exception ex)
      {
        // Any exception from the query or from building the items is wrapped, with the original
        // kept as the inner exception.
        DataException dataException = new DataException("Chyba při načítání seznamu oprávnění subjektu k aplikaci Fenix .NET", ex);
        throw dataException;
      }
      finally
      {
        // CloseDatabase runs on both the return path and the exception path.
        connector.CloseDatabase();
      }
    }


    /// <summary>
    /// Metoda vraci true jsou-li existují oprávnění subjektu k aplikaci
    /// </summary>
    /// <param name="idAplikace"> id aplikace</param>
    /// <param name="idSubjekt"> id subjektu</param>
    public static bool ExistujiOpravneniSubjektuKAplikaci(int idAplikace, int idSubjekt)
    {
      bool result = false;
      DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
      OleDbCommand command = connector.GetNewCommand();

      command.CommandType = CommandType.Text;

      command.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
      command.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;
      
      string sqlcommant = "select * from usr_opravneni where id_apl=? AND id_oprav_subj=?";
      
      command.CommandText = sqlcommant;

      try
      {
        // A null scalar counts as 0, so only a value above zero makes the method return true; the
        // SELECT is the same one used by SeznamExistujicichOpravneniSubjektuKAplikaci.
        int? scalar = connector.GetScalar(command);

        if ((scalar ?? 0) > 0) result = true;

        return result;
      }
      catch (Exception ex)
      {
        DataException dataException = new DataException("Chyba při načítání počtu oprávnění subjektu k aplikaci Fenix .NET", ex);
        throw dataException;
      }
      finally
      {
        connector.CloseDatabase();
      }
    }
    
    /// <summary>
    /// Metoda mazajici polozku v tabulce usr_opravneni
    /// </summary>
    /// <param name="idOpravneni">id oprávnění</param>
    /// <param name="idAplikace">id aplikace</param>
    /// <param name="idSubjekt">id subjektu</param>
    public static void OpravneniVymazat(int idOpravneni, int idAplikace, int idSubjekt)
    {
      // usr_opravneni rows are matched by uid_oprav, so the permission id is first resolved to its
      // uid in jad_f2_opravneni.
      string uidOpravneni = ZiskatUidOpravneniJad(idOpravneni);
      
      // An empty uid stops the delete with a DataException that has no inner exception.
      if (String.IsNullOrEmpty(uidOpravneni))
        throw new DataException("Nelze získat uid oprávnění z tabulky jad_f2_opravneni (pro vymazání oprávnění)", null);


      if (!String.IsNullOrEmpty(uidOpravneni))
      {
        string sqlCmd = String.Empty;
        DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
        OleDbCommand command = uloziste.GetNewCommand();
        command.CommandType = CommandType.Text;
        
        // The uid text is parsed into a Guid for the OleDbType.Guid parameter; text not in Guid
        // format makes the Guid constructor throw before the try is entered.
        Guid uidOpr = new Guid(uidOpravneni);

        command.Parameters.Add("@uidOpravneni", OleDbType.Guid).Value = uidOpr;
        command.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
        command.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;
        
        // All three conditions must match, so the same uid granted to another application or
        // subject is not touched; the Add order above follows uid_oprav, id_apl, id_oprav_subj.
        sqlCmd = "DELETE FROM usr_opravneni WHERE uid_oprav=? AND id_apl=? AND id_oprav_subj=?";
        
        try
        {
          command.CommandText = sqlCmd;
          uloziste.ExecuteNonQuery(command);
        }
        catch (Exception ex)
        {
          throw new DataException("Chyba při odstraňování oprávnění subjektu k aplikaci v tabulce usr_opravneni", ex);
        }
      }
    }

    /// <summary>
    /// Metoda provádějící změnu povolení.
    /// </summary>
    /// <param name="idOpravneni">Id oprávnění.</param>
    /// <param name="idAplikace">Id aplikace.</param>
    /// <param name="idSubjekt">Subjekt pro který mají být oprávnění uložena.</param>
    /// <param name="opravneniAllow">Akce.</param>
    /// <returns>Vrací informaci o úspěchu při zápisu.</returns>
    /// <remarks>
    /// Metoda provádí update/insert v závislosti na stavu.
    /// </remarks>
    public static bool OpravneniZmenitPovoleni(enFenix2AkceOpravneni opravneniAllow, int idOpravneni, int idAplikace, int idSubjekt)
    {
      bool result = false;
      string uidOpravneni = ZiskatUidOpravneniJad(idOpravneni);
      // idOpr is the id_oprav of the single existing row for this application, uid and subject, or
      // 0 when there is no such row or more than one.
      int idOpr = ZiskatIdOpravneniExistuje(uidOpravneni, idAplikace, idSubjekt);

      if (String.IsNullOrEmpty(uidOpravneni))
        throw new DataException("Nelze získat uid oprávnění z tabulky jad_f2_opravneni (pro změnu povolení oprávnění)", null);
      

      if (!String.IsNullOrEmpty(uidOpravneni))
      {
        string sqlCmd = String.Empty;
        DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
        OleDbCommand command = uloziste.GetNewCommand();
        command.CommandType = CommandType.Text;
                
        Guid uidOpr = new Guid(uidOpravneni);

        // Jestliže nalezneme v tabulce usr_opravneni již záznam s takovýmto oprávněním, provedeme UPDATE, kde se bude
        // změnit hodnota allow na zadanou.
        if (idOpr > 0)
        {
          // The enum value is cast to int for the SmallInt allow column; the two parameters follow
          // allow=? and then id_oprav=?.
          command.Parameters.Add("@allow", OleDbType.SmallInt).Value = (int) opravneniAllow;
          command.Parameters.Add("@idOpravneni", OleDbType.Integer).Value = idOpr;
          sqlCmd = "UPDATE usr_opravneni SET allow=? WHERE id_oprav=?";
        }
        else
        {
          // Four parameters fill five columns because use_condition is the literal 0; the Add
          // order id_apl, uid_oprav, allow, id_oprav_subj matches the column list.
          command.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
          command.Parameters.Add("@uidOpravneni", OleDbType.Guid).Value = uidOpr;
          command.Parameters.Add("@allow", OleDbType.SmallInt).Value = (int)opravneniAllow;
          command.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;
          sqlCmd = "INSERT INTO usr_opravneni (id_apl, uid_oprav, allow, use_condition, id_oprav_subj) VALUES (?, ?, ?, 0, ?)";
        }
        
        try
        {
          command.CommandText = sqlCmd;
          uloziste.ExecuteNonQuery(command);
          // An empty uid throws earlier and a failed write throws below, so whenever this method
          // returns, it returns true.
          result = true;
        }
        catch (Exception ex)
        {
          throw new DataException("Chyba při zápisu oprávnění subjektu k aplikaci do tabulce usr_opravneni", ex);
        }
      }

      return result;
    }

    public static void OpravneniOdeprit(int idOpravneni)
    {

    }

    /// <summary>
    /// Metoda zjisťující, jestli je oprávnění v tabulce již korektně nakonfigurováno pro danou aplikaci/oprávnění/akci.
    /// </summary>
    /// <param name="uidOpravneni">UID přístupového oprávnění.</param>
    /// <param name="idAplikace">Id aplikace.</param>
    /// <param name="idSubjekt">Id subjektu.</param>
    public static int ZiskatIdOpravneniExistuje(string uidOpravneni, int idAplikace, int idSubjekt)
    {
      // 0 is the value OpravneniZmenitPovoleni reads as no existing row, because it updates only
      // when the id is above zero.
      int id = 0;

      string sqlCmd = String.Empty;
      DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
      OleDbCommand command = uloziste.GetNewCommand();
      command.CommandType = CommandType.Text;

      // The uid is parsed before the try, so a malformed or null uid surfaces as the Guid
      // constructor's exception rather than as DataException.
      Guid uidOpr = new Guid(uidOpravneni);

      command.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
      command.Parameters.Add("@uidOpravneni", OleDbType.Guid).Value = uidOpr;
      command.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;

      sqlCmd = "SELECT id_oprav FROM usr_opravneni WHERE id_apl=? AND uid_oprav=? AND id_oprav_subj=?";

      try
      {
        command.CommandText = sqlCmd;
        DataTable dataTable = uloziste.GetData(command);

        // Only exactly one match yields its id_oprav. With zero or two matches the result stays 0,
        // and OpravneniZmenitPovoleni then inserts a new row.
        if (dataTable.Rows.Count == 1)
          id = Convert.ToInt32(dataTable.Rows[0]["id_oprav"]);
          
      }
      catch (Exception ex)
      {
        throw new DataException("Chyba při získání id oprávnění z tabulky usr_opravneni", ex);
      }

      return id;
    }

    /// <summary>
    /// Metoda získávající uid oprávnění z tabulky jad_f2_opravneni.
    /// </summary>
    /// <param name="idOpravneni">Id oprávnění.</param>
    public static string ZiskatUidOpravneniJad(int idOpravneni)
    {
      // The empty string is returned when the query yields a null table, and callers treat it as a
      // lookup failure.
      string uidOpr = String.Empty;
      string sqlCmd = String.Empty;
      DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
      OleDbCommand command = uloziste.GetNewCommand();
      command.CommandType = CommandType.Text;
      
      command.Parameters.Add("@idOpravneni", OleDbType.Integer).Value = idOpravneni;

      sqlCmd = "SELECT uid_opravneni FROM jad_f2_opravneni WHERE id_opravneni=?";

      try
      {
        command.CommandText = sqlCmd;
        DataTable dataTable = uloziste.GetData(command);

        // Only the first row is read; a non-null table with no rows makes Rows[0] throw, and the
        // catch turns that into DataException.
        if (dataTable != null)
          uidOpr = Convert.ToString(dataTable.Rows[0]["uid_opravneni"]);
        
      }
      catch (Exception ex)
      {
        throw new DataException("Chyba při získání uid oprávnění z tabulky jad_f2_opravneni", ex);
      }

      return uidOpr;
    }


    #endregion


  }
}
