/*
 * Holds one row of usr_skup_opravs (group id, subject id and the id_zaz/id_zaz_smaz pair) and
 * moves it between the object and the ORS database. The object is filled either by id_skup_opravs,
 * or by group and subject. The group-and-subject lookup takes only rows whose group appears in
 * usr_common with stav_hist 3 and whose id_zaz equals id_zaz_smaz. UlozitNovyZaznam inserts the
 * fields with an explicit id_skup_opravs, and Ulozit rewrites the other four columns of the row
 * with that id. Both writes first require the active session to hold the Subjekt2_AdresarKop_EditA
 * function right, and they rethrow database errors as DataException.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data;
using System.Data.OleDb;

using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Interfaces;

using DataException = Syvafen.Core.Exceptions.DataException;


namespace Syvafen.IDM.Data
{

  internal class Fenix2UsrSkupOpravs
	{
    #region vlastnosti tridy
    protected int _idSkupOpravs;
    protected int _idSkup;
    protected int _idOpravSubj;
    protected int _idZaz;
    protected int _idZazSmaz;
    /// <summary>
    /// Set false just before a constructor rethrows and set true when a constructor finishes
    /// normally.
    /// </summary>
    protected bool _akceOk;

    /// <summary>
    /// Becomes true only when a constructor has copied a database row into the fields.
    /// </summary>
    private bool _prvotniNaplneni = false;

    /// <summary>
    /// Systémové číslo.
    /// </summary>
    public int IdSkupOpravs 
	  {
		  get {return _idSkupOpravs;}
		  set { _idSkupOpravs = value; }
	  }

    public int idSkup
    {
      get { return _idSkup; }
      set { _idSkup = value; }
    }

    public int idOpravSubj
    {
      get { return _idOpravSubj; }
      set { _idOpravSubj = value; }
    }

    public int idZaz
    {
      get { return _idZaz; }
      set { _idZaz = value; }
    }

    public int idZazSmaz
    {
      get { return _idZazSmaz; }
      set { _idZazSmaz = value; }
    }

    public bool akceOk {
			get { return _akceOk; }
			set { _akceOk = value; }
		}
		
    #endregion

    #region Konstruktory

    public Fenix2UsrSkupOpravs()
		{
			// IdSkupOpravs holds Defaults.DefaultInt until the caller assigns the id that
			// UlozitNovyZaznam will insert, because this table's id is not generated here.
			_idSkupOpravs = Defaults.DefaultInt;
			_akceOk = true;
		}

		public Fenix2UsrSkupOpravs(int id)
		{
			try
			{
				DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
				OleDbCommand command = uloziste.GetNewCommand();
				command.CommandType = CommandType.Text;
				command.Parameters.Add("@id", OleDbType.Integer).Value = id;
				command.CommandText = "SELECT * from usr_skup_opravs WHERE id_skup_opravs=?";

				DataTable dataTable = uloziste.GetData(command);

				// If no row, or more than one, has this id, nothing is copied and nothing is
				// thrown. The int fields then stay 0, IdSkupOpravs included, because this
				// constructor does not run the parameterless one.
				if (dataTable.Rows.Count == 1)
				{
					_idSkupOpravs = id;
          // DAKonverze.ToInt32 yields a nullable int, and GetValueOrDefault turns a NULL column
          // into 0.
          _idSkup = DAKonverze.ToInt32(dataTable.Rows[0]["id_skup"]).GetValueOrDefault();
          _idOpravSubj = DAKonverze.ToInt32(dataTable.Rows[0]["id_oprav_subj"]).GetValueOrDefault();
          _idZaz = DAKonverze.ToInt32(dataTable.Rows[0]["id_zaz"]).GetValueOrDefault();
          _idZazSmaz = DAKonverze.ToInt32(dataTable.Rows[0]["id_zaz_smaz"]).GetValueOrDefault(); 

					_prvotniNaplneni = true;
				}
				
			}
			catch (Exception ex)
			{
				_akceOk = false;
        DataException dataException = new DataException("Chyba při naplnění objektu z tabulky usr_skup_opravs (podle id_skup_opravs)", ex);
        throw dataException;
			}
			// Reached only on success, whether or not a row was found.
			_akceOk = true;
		}

    /// <summary>
    /// Konstruktor, který zajistí načtení předmětného záznamu z tabulky usr_skup_opravs.
    /// </summary>
    /// <param name="idSkupina">Id skupiny.</param>
    /// <param name="idOpravSubj">Id oprávněného subjektu.</param>
    public Fenix2UsrSkupOpravs(int idSkupina, int idOpravSubj)
    {
      try
      {
        DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
        OleDbCommand command = uloziste.GetNewCommand();
        command.CommandType = CommandType.Text;
        command.Parameters.Add("@id_skup", OleDbType.Integer).Value = idSkupina;
        command.Parameters.Add("@id_oprav_subj", OleDbType.Integer).Value = idOpravSubj;
        // Joins each row to usr_common by group id and keeps only groups with stav_hist 3 and rows
        // whose id_zaz equals id_zaz_smaz. The two ? marks take idSkupina and then idOpravSubj, in
        // Add order.
        command.CommandText = "SELECT * from usr_skup_opravs a, usr_common b  WHERE a.id_skup=b.id AND b.stav_hist=3 AND a.id_skup=? AND a.id_oprav_subj=? AND a.id_zaz=a.id_zaz_smaz";

        DataTable dataTable = uloziste.GetData(command);

        // Zero or several matches both throw. These DataExceptions are caught below and rethrown
        // wrapped, so the caller sees the general message with the specific one as the inner
        // exception.
        if (dataTable.Rows.Count > 1)
        {
          _akceOk = false;
          throw new DataException("Nalezen více než 1 záznam v tabulce usr_skup_opravs (podle id_skup a id_skup_opravs)");
        }
        if (dataTable.Rows.Count == 0)
        {
          _akceOk = false;
          throw new DataException("Nenalezen žádný záznam v tabulce usr_skup_opravs (podle id_skup a id_skup_opravs)");
        }
        
        if (dataTable.Rows.Count == 1)
        {
          // Only id_skup_opravs, id_zaz and id_zaz_smaz come from the row; group and subject are
          // the arguments that already matched.
          _idSkupOpravs = DAKonverze.ToInt32(dataTable.Rows[0]["id_skup_opravs"]).GetValueOrDefault();
          _idSkup = idSkupina;
          _idOpravSubj = idOpravSubj;
          _idZaz = DAKonverze.ToInt32(dataTable.Rows[0]["id_zaz"]).GetValueOrDefault();
          _idZazSmaz = DAKonverze.ToInt32(dataTable.Rows[0]["id_zaz_smaz"]).GetValueOrDefault();

          _prvotniNaplneni = true;
        }
      }
      catch (Exception ex)
      {
        _akceOk = false;
        DataException dataException = new DataException("Chyba při naplnění objektu z tabulky usr_skup_opravs (podle id_skup a id_skup_opravs)", ex);
        throw dataException;
      }
      _akceOk = true;
    }



		/// <summary>
		/// Metoda provadejici ulozeni objektu do databaze.
		/// </summary>
		public void UlozitNovyZaznam()
		{
			// The right is checked before any database work, so a caller without it gets a
			// DataException and nothing is written.
			if (!Instance.ActiveSession.JeOpravnenProFunkci(Fenix2.FenixFunkce.Subjekt2_AdresarKop_EditA))
				throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");

			DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
			OleDbCommand command = uloziste.GetNewCommand();
			OleDbCommand commandAdd = uloziste.GetNewCommand();
			command.CommandType = CommandType.Text;
			
			// All five values are bound in the column order of the INSERT below, including the
			// caller-supplied id_skup_opravs.
			commandAdd.Parameters.Add("@idSkupOpravs", OleDbType.Integer).Value = _idSkupOpravs;
      commandAdd.Parameters.Add("@idSkup", OleDbType.Integer).Value = _idSkup;
      commandAdd.Parameters.Add("@idOpravSubj", OleDbType.Integer).Value = _idOpravSubj;
      commandAdd.Parameters.Add("@idZaz", OleDbType.Integer).Value = _idZaz;
      commandAdd.Parameters.Add("@idZazSmaz", OleDbType.Integer).Value = _idZazSmaz;
			
			try
			{
        commandAdd.CommandText = "INSERT INTO usr_skup_opravs (id_skup_opravs, id_skup, id_oprav_subj, id_zaz, id_zaz_smaz) Values (?, ?, ?, ?, ?)";
        uloziste.ExecuteNonQuery(commandAdd);
			}
			catch (Exception ex)
			{
        DataException dataException = new DataException("Chyba při insertu dat do tabulky usr_skup_opravs ", ex);
        throw dataException;
			}
			
		}

    public void Ulozit()
    {
      if (!Instance.ActiveSession.JeOpravnenProFunkci(Fenix2.FenixFunkce.Subjekt2_AdresarKop_EditA))
        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");

      DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
      OleDbCommand command = uloziste.GetNewCommand();
      OleDbCommand commandAdd = uloziste.GetNewCommand();
      command.CommandType = CommandType.Text;

      // The SET text grows alongside the parameters so each ? lines up with its Add order, giving
      // " id_skup = ?, id_oprav_subj = ?, id_zaz = ?, id_zaz_smaz = ?".
      StringBuilder updatePart = new StringBuilder();

      commandAdd.Parameters.Add("@idSkup", OleDbType.Integer).Value = _idSkup;
      updatePart.Append(" id_skup = ?");

      commandAdd.Parameters.Add("@idOpravSubj", OleDbType.Integer).Value = _idOpravSubj;
      updatePart.Append(", id_oprav_subj = ?");

      commandAdd.Parameters.Add("@idZaz", OleDbType.Integer).Value = _idZaz;
      updatePart.Append(", id_zaz = ?");

      commandAdd.Parameters.Add("@idZazSmaz", OleDbType.Integer).Value = _idZazSmaz;
      updatePart.Append(", id_zaz_smaz = ?");

      #region Provedení dotazu
      try
      {
        // The key is added last because it fills the ? of the WHERE clause, which comes after the
        // four SET placeholders.
        commandAdd.Parameters.Add("@idSkupOpravs", OleDbType.Integer).Value = _idSkupOpravs;
        string query = String.Format("Update usr_skup_opravs Set {0} Where id_skup_opravs = ?", updatePart.ToString());
        commandAdd.CommandText = query; 
        
        uloziste.ExecuteNonQuery(commandAdd);

      }
      catch (Exception ex)
      {
        DataException dataException = new DataException("Chyba při insertu dat do tabulky usr_skup_opravs ", ex);
        throw dataException;
      }
      #endregion
    }

		#endregion
	}
}
