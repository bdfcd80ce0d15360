/*
 * Holds one usr_zaz_uloz row (date, user uid, unique uid, scz, izm and local uid) and writes it to
 * the ORS database. Ulozit inserts while the id is still Defaults.DefaultInt. It first fills the
 * record fields, taking scz as ZiskatMaximalniHodnotuScz plus one, and keeps the identity returned
 * for the insert as the id. Any other id updates the row with that id. Saving requires the active
 * session to hold the Subjekt2_AdresarKop_EditA function right.
 */
using System;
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
	/// <summary>
	/// Třída s datovou implementací pro uživatele
	/// </summary>
	internal class Fenix2UsrZazUloz
	{
		#region vlastnosti tridy
		protected int _id;
		protected DateTime _datum;
		protected int _scz;
		protected int _izm;
		protected bool _akceOk;

		/// <summary>
		/// Systémové číslo.
		/// </summary>
		public int Id 
		{
			get {return _id;}
		}

		/// <summary>
		/// Datum vzniku záznamu.
		/// </summary>
		public DateTime datum 
		{
			get {return _datum;}
			set { _datum = value; }
		}

    /// <summary>
    /// UID uživatele, který v systému provedl zachycenou změnu.
    /// </summary>
    protected Guid _uziv = Guid.Empty;
    public Guid uziv
    {
      get { return _uziv; }
      set { _uziv = value; }
    }

    /// <summary>
    /// Univerzální jednoznačný identifikátor záznamu.
    /// </summary>
    protected Guid _uidUnik = Guid.Empty;
    public Guid uidUnik
    {
      get { return _uidUnik; }
      set { _uidUnik = value; }
    }
    
    /// <summary>
    /// UID lokální databáze, z níž pochází data.
    /// </summary>
    protected Guid _uidLokal = Guid.Empty;
    public Guid uidLokal
    {
      get { return _uidLokal; }
      set { _uidLokal = value; }
    }

		/// <summary>
		/// Clustering.
		/// </summary>
		public int scz 
		{
			get {return _scz;}
			set { _scz = value; }
		}

		/// <summary>
		/// Informace o výskytu změny.
		/// </summary>
		public int izm 
		{
			get {return _izm;}
			set { _izm = value; }
		}

		public bool akceOk {
			get { return _akceOk; }
			set { _akceOk = value; }
		}
		
		#endregion

		#region Konstruktory

		public Fenix2UsrZazUloz()
		{
			// Defaults.DefaultInt marks an unsaved object, which makes Ulozit insert instead of
			// update.
			_id = Defaults.DefaultInt;
			_akceOk = true;
		}

		public Fenix2UsrZazUloz(int id)
		{

			_akceOk = true;
		}

		/// <summary>
		/// Metoda pro získání maximální clustrovací hodnoty z tabulky Usr_Zaz_Uloz
		/// </summary>
		public int ZiskatMaximalniHodnotuScz()
		{
			DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
			OleDbCommand command = uloziste.GetNewCommand();
			command.CommandType = CommandType.Text;
			
			string query = "SELECT MAX(scz) FROM usr_zaz_uloz";

			try
			{
        command.CommandText = query;
      }
			catch (Exception ex)
			{
        _akceOk = false;
        DataException dataException = new DataException("Chyba při získání hodnoty z tabulky usr_zaz_uloz ", ex);
        throw dataException;
			}

      // The query runs here, outside the try above, so its errors reach the caller as GetScalar
      // throws them. A null result counts as 0, so the first scz that Ulozit assigns is 1. The
      // value is also kept in _scz.
      int result = uloziste.GetScalar(command) ?? 0;
			_scz = result;
			_akceOk = true;
			return result;

		}

		/// <summary>
		/// Metoda provadejici ulozeni objektu do databaze.
		/// </summary>
		public void Ulozit()
		{
			if (!Instance.ActiveSession.JeOpravnenProFunkci(Fenix2.FenixFunkce.Subjekt2_AdresarKop_EditA))
        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");

			if (_id == Defaults.DefaultInt)
			{
				// For a new record the date is the current local time, and uziv and uidLokal are
				// reset to Guid.Empty even if they were set. uidUnik keeps a value set by the
				// caller and gets a new Guid only while it is empty.
				_datum = DateTime.Now;
				_uziv = Guid.Empty;
				_uidUnik = (_uidUnik == Guid.Empty) ? Guid.NewGuid() : _uidUnik; 
				// scz is one above the table's current maximum, for example 42 when the highest
				// stored value is 41.
				_scz = ZiskatMaximalniHodnotuScz() + 1;
				_izm = 3;
				_uidLokal = Guid.Empty;
			}

			DataConnector uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.ORS);
			OleDbCommand command = uloziste.GetNewCommand();
			OleDbCommand commandAdd = uloziste.GetNewCommand();
			command.CommandType = CommandType.Text;
			 
			StringBuilder updatePart = new StringBuilder();

      // The six parameters serve both statements: their Add order matches both the INSERT column
      // list and the SET clause built in updatePart.
      commandAdd.Parameters.Add("@datum", OleDbType.DBTimeStamp).Value = _datum;
      updatePart.Append(" datum = ?");

      commandAdd.Parameters.Add("@uziv", OleDbType.Guid).Value = _uziv;
      updatePart.Append(", uziv = ?");

      commandAdd.Parameters.Add("@uid_unik", OleDbType.Guid).Value = _uidUnik;
      updatePart.Append(", uid_unik = ?");

      commandAdd.Parameters.Add("@scz", OleDbType.Integer).Value = _scz;
      updatePart.Append(", scz = ?");

      commandAdd.Parameters.Add("@izm", OleDbType.Integer).Value = _izm;
      updatePart.Append(", izm = ?");

      commandAdd.Parameters.Add("@uid_lokal", OleDbType.Guid).Value = _uidLokal;
      updatePart.Append(", uid_lokal = ?");

			#region Provedení dotazu
			try
			{
				if (_id == Defaults.DefaultInt)
				{
          commandAdd.CommandText = "INSERT INTO usr_zaz_uloz (datum, uziv, uid_unik, scz, izm, uid_lokal) Values (?, ?, ?, ?, ?, ?)";
					// _id takes the value GetIdentity returns for the insert, so further Ulozit
					// calls on this object take the UPDATE branch unless that value equals
					// Defaults.DefaultInt.
					_id = uloziste.GetIdentity(commandAdd);
				}
				else
				{
          // The id is added after the six SET values because it fills the final ? in "Where id =
          // ?".
          commandAdd.Parameters.Add("@id", OleDbType.Integer).Value = _id;
          string query = String.Format("Update usr_zaz_uloz Set {0} Where id = ?", updatePart.ToString());
          commandAdd.CommandText = query; 
          
          uloziste.ExecuteNonQuery(commandAdd);

				}

			}
			catch (Exception ex)
			{
				// After a failed insert _id still holds Defaults.DefaultInt, because the
				// assignment never completed, so the message names the insert.
				if (_id == Defaults.DefaultInt)
        {
          DataException dataException = new DataException("Chyba při insertu dat do tabulky usr_zaz_uloz ", ex);
          throw dataException;
        }
				else
        {
          DataException dataException = new DataException("Chyba při update tabulky usr_zaz_uloz ", ex);
          throw dataException;
        }
			}
			#endregion
		}

		#endregion

	}
}
