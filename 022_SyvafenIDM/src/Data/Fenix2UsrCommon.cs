/*
 * Holds one usr_common row from the IDM storage and the defaults needed to create one. The int
 * constructor loads a row by id, and Ulozit inserts when Id still holds Defaults.DefaultInt or
 * otherwise updates every column by id. UlozitPoznamku writes only pozn, handing new objects to
 * Ulozit. Callers read akceOk after the load constructor or Ulozit to learn whether it succeeded.
 * Ulozit and ZiskatMaximalniHodnotuScz both write _scz.
 */
namespace Syvafen.IDM.Data
{
	using System;
	using System.Collections.Generic;
	using System.Data;
	using System.Data.OleDb;
	using Syvafen.Core;
	using Syvafen.Core.Data;
	using Syvafen.Core.Exceptions;
	using Syvafen.IDM.Data;
    using System.Text;

	/// <summary>
	///  Data managmen pro tabulku usr_common
	/// </summary>
	public class Fenix2UsrCommon : BaseDataObject
	{
		#region Private atributy
		/// <summary>
		/// Reset to false at the start of the load constructor and of Ulozit, and set true only
		/// once the load or the write succeeded.
		/// </summary>
		private bool _akceOk;
		private DateTime _datum;
		private int _id;
		private int _izm;
		private string _pozn = string.Empty;

		private int _scz;
		private short _stavHist;
		private Guid _uid = Guid.Empty;
		private Guid _uidLokal = Guid.Empty;
		private Guid _uidUnik = Guid.Empty;
		private Guid _uziv = Guid.Empty;
		#endregion

		#region public atributy
		
		public bool akceOk
		{
			get { return _akceOk; }
			set { _akceOk = value; }
		}
		public DateTime Datum
		{
			get { return _datum; }
			set { _datum = value; }
		}
		public int Id
		{
			get { return _id; }
			set { _id = value; }
		}
		public int Izm
		{
			get { return _izm; }
			set { _izm = value; }
		}
		public  string Pozn
		{
			get { return _pozn; }
			set { _pozn = value; }
		}		
		public int Scz
		{
			get { return _scz; }
			set { _scz = value; }
		}
		public short StavHist
		{
			get { return _stavHist; }
			set { _stavHist = value; }
		}
		public Guid uid
		{
			get { return _uid; }
			set { _uid = value; }
		}
		public Guid UidLokal
		{
			get { return _uidLokal; }
			set { _uidLokal = value; }
		}
		public Guid UidUnik
		{
			get { return _uidUnik; }
			set { _uidUnik = value; }
		}
		public Guid Uziv
		{
			get { return _uziv; }
			set { _uziv = value; }
		}
		#endregion

		#region ctor
		/// <summary>
		/// Konstruktor třídy nastavující implicitní hodnoty
		/// </summary>
		public Fenix2UsrCommon()
		{
			// Defaults.DefaultInt in _id marks an object with no stored row; Ulozit and
			// UlozitPoznamku test for it to choose insert over update.
			this._id = Defaults.DefaultInt;
			this._stavHist = Defaults.DefaultShort;
			this._scz = Defaults.DefaultInt;
			this._uid = Guid.Empty;
			this._datum = Defaults.DefaultDatetime;
			this._uidUnik = Guid.Empty;
		}
		/// <summary>
		/// Konstruktor třídy načítající hodnoty z databáze podle id.
		/// </summary>
		/// <param name="id">id položky, jejíž hodnoty mají být načteny z databáze.</param>
		public Fenix2UsrCommon(int id)
		{
			_akceOk = false;
			try
			{
				DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
				OleDbCommand selectCommand = cn.GetNewCommand();
				selectCommand.CommandType = CommandType.Text;
				// OleDb binds ? placeholders by position, not by name, so parameters must be added
				// in the order their ? appear in the text.
				selectCommand.Parameters.Add("@id", OleDbType.Integer).Value = id;
				selectCommand.CommandText = "SELECT * from usr_common WHERE id=?";

				DataTable tabResult = cn.GetData(selectCommand);

				// With zero rows or several rows nothing is copied and akceOk stays false, which
				// is how a caller tells a missing id from a loaded one.
				if (tabResult.Rows.Count == 1)
				{
					_id = id;
					// If a conversion yields no value, .Value throws, and the catch below rewraps
					// that as a DataException.
					_uid = DAKonverze.ToGUID(tabResult.Rows[0]["uid"]).Value;
					_pozn = DAKonverze.ToString(tabResult.Rows[0]["pozn"]);
					_stavHist = DAKonverze.ToShort(tabResult.Rows[0]["stav_hist"]).Value;
					// Unlike the other columns, a null datum does not throw; it falls back to
					// Defaults.DefaultDatetime.
					_datum = (DAKonverze.ToDateTime(tabResult.Rows[0]["datum"])).HasValue ? (DAKonverze.ToDateTime(tabResult.Rows[0]["datum"])).GetValueOrDefault() : Defaults.DefaultDatetime;
					_uziv = DAKonverze.ToGUID(tabResult.Rows[0]["uziv"]).Value;
					_uidUnik = DAKonverze.ToGUID(tabResult.Rows[0]["uid_unik"]).Value;
					_scz = DAKonverze.ToInt32(tabResult.Rows[0]["scz"]).Value;
					_izm = DAKonverze.ToInt32(tabResult.Rows[0]["izm"]).Value;
					_uidLokal = DAKonverze.ToGUID(tabResult.Rows[0]["uid_lokal"]).Value;
					_akceOk = true;
				}
			}
			catch (Exception ex)
			{
				throw new Syvafen.Core.Exceptions.DataException("Chyba při inicializaci objektu ors_common podle Id", ex);
			}
		}
		#endregion


		#region metody

		/// <summary>
		/// Metoda zapisuje nový záznam do databáze, pokud má id výchozí hodnotu. V opačném případě záznam v databázi updatuje.
		/// </summary>
		public void Ulozit()
		{
			_akceOk = false;

			// The check runs before any field is changed, so a refused call leaves the object as
			// it was apart from akceOk being false.
			if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
			{
				throw new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace.");
			}

			// Example for an object from the parameterless constructor: uid and uid_unik get new
			// Guids, stav_hist 3, datum the current time, izm 3, and uziv and uid_lokal empty. If
			// the highest scz is 41, scz becomes 42. Any uziv or uid_lokal set by the caller is
			// replaced here.
			if (_id == Defaults.DefaultInt)
			{
				_uid = (_uid == Guid.Empty) ? Guid.NewGuid() : _uid;
				_stavHist = _stavHist == Defaults.DefaultShort ? (short)3 : _stavHist;
				_datum = _datum == Defaults.DefaultDatetime ? DateTime.Now : _datum;
				_uziv = Guid.Empty;
				_uidUnik = (_uidUnik == Guid.Empty) ? Guid.NewGuid() : _uidUnik;
				// ZiskatMaximalniHodnotuScz has already stored the maximum in _scz; this line
				// overwrites it with the maximum plus one.
				_scz = ZiskatMaximalniHodnotuScz() + 1;
				_izm = 3;
				_uidLokal = Guid.Empty;
			}

			DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
			OleDbCommand selectCommand = cn.GetNewCommand();
			OleDbCommand dmlCommand = cn.GetNewCommand();
			selectCommand.CommandType = CommandType.Text;
			StringBuilder sb = new StringBuilder();

			// The parameters follow both the INSERT column list and the SET clause built in sb.
			// For the update, @id is appended last to match the final "Where id = ?".
			dmlCommand.Parameters.Add("@uid", OleDbType.Guid).Value = _uid;
			sb.Append(" uid = ?");
			dmlCommand.Parameters.Add("@pozn", OleDbType.VarChar).Value = _pozn;
			sb.Append(", pozn = ?");
			dmlCommand.Parameters.Add("@stav_hist", OleDbType.SmallInt).Value = _stavHist;
			sb.Append(", stav_hist = ?");
			dmlCommand.Parameters.Add("@datum", OleDbType.DBTimeStamp).Value = _datum;
			sb.Append(", datum = ?");
			dmlCommand.Parameters.Add("@uziv", OleDbType.Guid).Value = _uziv;
			sb.Append(", uziv = ?");
			dmlCommand.Parameters.Add("@uid_unik", OleDbType.Guid).Value = _uidUnik;
			sb.Append(", uid_unik = ?");
			dmlCommand.Parameters.Add("@scz", OleDbType.Integer).Value = _scz;
			sb.Append(", scz = ?");
			dmlCommand.Parameters.Add("@izm", OleDbType.Integer).Value = _izm;
			sb.Append(", izm = ?");
			dmlCommand.Parameters.Add("@uid_lokal", OleDbType.Guid).Value = _uidLokal;
			sb.Append(", uid_lokal = ?");

			try
			{
				if (_id == Defaults.DefaultInt)
				{
					dmlCommand.CommandText = "INSERT INTO usr_common (uid, pozn, stav_hist, datum, uziv, uid_unik, scz, izm, uid_lokal) " +
											 "Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
					// GetIdentity returns the generated key, and keeping it in _id makes the next
					// Ulozit update this row instead of inserting another.
					_id = cn.GetIdentity(dmlCommand);
					_akceOk = true;
				}
				else
				{
					dmlCommand.Parameters.Add("@id", OleDbType.Integer).Value = _id;
					string updatePar = string.Format("Update usr_common Set {0} Where id = ?", sb.ToString());
					dmlCommand.CommandText = updatePar;
					cn.ExecuteNonQuery(dmlCommand);
					_akceOk = true;
				}
			}
			catch (Exception ex)
			{
				// After a failed insert _id is still the default, so the insert message is chosen,
				// and akceOk stays false in both branches.
				if (_id == Defaults.DefaultInt)
					throw new Syvafen.Core.Exceptions.DataException("Chyba při insertu dat do tabulky usr_common ", ex);
				else
					throw new Syvafen.Core.Exceptions.DataException("Chyba při update tabulky usr_common ", ex);
			}
		}

        /// <summary>
		/// Metoda updatuje sloupec poznámka v tabulce usr_common.
		/// </summary>
		public void UlozitPoznamku()
		{
			try
			{

				DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
				OleDbCommand dmlCommand = cn.GetNewCommand();
				dmlCommand.CommandType = CommandType.Text;
				dmlCommand.Parameters.Add("@poznam", OleDbType.VarChar).Value = _pozn;


				// A new object is stored in full by Ulozit, which also checks permission 402 and
				// assigns the id. For an existing one, only pozn is updated for that id.
				if (_id == Defaults.DefaultInt)
				{
					Ulozit();
				}
				else
				{
					dmlCommand.Parameters.Add("@Id", OleDbType.Integer).Value = _id;
					dmlCommand.CommandText = "UPDATE usr_common SET pozn=?  WHERE id=?";
					cn.ExecuteNonQuery(dmlCommand);
				}
			}
			catch (Exception ex)
			{
				// Exceptions from Ulozit, including its permission DataException, are wrapped a
				// second time here.
				throw new Syvafen.Core.Exceptions.DataException("Chyba při ukládání dat do tabulky usr_common ", ex);
			}
		}

		/// <summary>
		/// Metoda získá maximální hodnotu ze sloupce scz v tabulce usr_common.
		/// </summary>
		/// <returns> Vrací maximální hodnotu ze sloupce scz v tabulce usr_common.</returns>
		public int ZiskatMaximalniHodnotuScz()
		{
			DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
			OleDbCommand selectCommand = cn.GetNewCommand();
			selectCommand.CommandType = CommandType.Text;

			string cmd = "SELECT MAX(scz) FROM usr_common";
			int _MaxScz;
			try
			{
				selectCommand.CommandText = cmd;
			}
			catch (Exception ex)
			{
				throw new Syvafen.Core.Exceptions.DataException("Chyba při získání hodnoty z tabulky usr_common ", ex);
			}

			// An empty table, where MAX(scz) is null, gives 0.
			_MaxScz = (cn.GetScalar(selectCommand).GetValueOrDefault());
			// Calling this alone also changes the object's scz to the current maximum.
			_scz = _MaxScz;

			return _MaxScz;
		}

		#endregion
	}
}
