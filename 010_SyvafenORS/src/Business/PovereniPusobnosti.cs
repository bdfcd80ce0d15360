/*
 * Maps one row of idm_ors_povereni_pusobnosti, which holds an OkruhPusobnosti id and a Funkce id
 * together with validity dates and reasons. Rows are found by key or by that pair of ids, and both
 * paths end in Naplnit. Naplnit reads the row, builds a Funkce object, copies the display text
 * from the linked OkruhPusobnosti and then sets _prvotniNaplneni. After that, changes to the dates
 * and reasons queue AuditLog entries that Ulozit writes only after an UPDATE. Saving and deleting
 * use the same permission check and insert-or-update rule keyed on Defaults.DefaultInt.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.ORS.Properties;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.ORS.Business
{
	public class PovereniPusobnosti
	{
		/// <summary>
		/// Defaults.DefaultInt until loaded or inserted; while it has that value, Ulozit inserts
		/// and Smazat does nothing.
		/// </summary>
		public int IdPovereniPusobnosti { get { return _IdPovereniPusobnosti; } }

		private bool _prvotniNaplneni;
		private int _idOkruhPusobnosti;
		private DateTime? _platnostOd;
		private string _duvodOd;
		private DateTime? _platnostDo;
		private string _duvodDo;
		private string _okruhPusobnostiPopisNazevorgJednotka;
		private readonly String _nazevUvazek;
		private int? _idFunkce;
		private int _idUvazek;
		private Funkce _funkce;

		public int IdFunkce
		{
			// A null id reads as 0, and 0 is then what Ulozit writes to id_funkce.
			get => _idFunkce ?? 0;
			set
			{
				if (_idFunkce != value)
				{
					_idFunkce = value;
				}
			}
		}

		public int IdUvazek
		{
			get => _idUvazek;
			set
			{
				if (_idUvazek != value)
				{
					_idUvazek = value;
				}
			}
		}

		public Funkce Funkce
		{
			// Built only by Naplnit when id_funkce is not null; otherwise it is null, and it is
			// not rebuilt when IdFunkce changes.
			get => _funkce;
		}

		public int IdOkruhPusobnosti
		{
			get => _idOkruhPusobnosti;
			set
			{
				if (_idOkruhPusobnosti != value)
				{
					_idOkruhPusobnosti = value;
				}
			}
		}

		public DateTime? PlatnostOd
		{
			get => _platnostOd;
			set
			{
				// Null becomes the current server date. On a loaded object the old value is
				// non-null, because Naplnit passes Defaults.DefaultDatetime for a null column, so
				// the .Value below has a date to format.
				DateTime? casPlatnostiOd = value ?? DataConnector.GetInstance().getServerDate();
				if (!Nullable.Equals(_platnostOd, casPlatnostiOd))
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdPovereniPusobnosti, enTrida.ORSPovereniPusobnosti, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), casPlatnostiOd.Value.ToShortDateString()));
					}
					_platnostOd = casPlatnostiOd;
				}
			}
		}

		public string DuvodOd
		{
			get => _duvodOd;
			set
			{
				if (_duvodOd != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdPovereniPusobnosti, enTrida.ORSPovereniPusobnosti, Resources.DetailDuvodOd, _duvodOd, value));
					}
					_duvodOd = value;
				}
			}
		}

		public DateTime? PlatnostDo
		{
			get => _platnostDo;
			set
			{

				// Null becomes Defaults.DefaultDatetime, so this field is never null after its
				// first assignment.
				DateTime? casPlatnostiDo = value ?? Defaults.DefaultDatetime;
				if (!Nullable.Equals(_platnostDo, casPlatnostiDo))
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdPovereniPusobnosti, enTrida.ORSPovereniPusobnosti, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), casPlatnostiDo.Value.ToShortDateString()));
					}
					_platnostDo = casPlatnostiDo;
				}
			}
		}

		public string DuvodDo
		{
			get => _duvodDo;
			set
			{
				if (_duvodDo != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdPovereniPusobnosti, enTrida.ORSPovereniPusobnosti, Resources.DetailDuvodDo, _duvodDo, value));
					}
					_duvodDo = value;
				}
			}
		}

		public bool JeAktualnePlatny
		{
			get
			{
				// The start is compared with the server date and time and the end with the server
				// date only, both inclusive; a null date on either side gives false.
				DateTime dnes = DataConnector.GetInstance().getServerDateTime();

				if (PlatnostOd <= dnes)
				{
					if (PlatnostDo >= dnes.Date)
					{
						return true;
					}
				}
				return false;
			}
		}

		public string OkruhPusobnostiPopisNazevFunkce
		{
			// Holds the PopisNazevOrgJednotka text of the linked OkruhPusobnosti as read in
			// Naplnit, or null when no row was loaded or its id is 0.
			get { return _okruhPusobnostiPopisNazevorgJednotka; }
		}

		public string NazevUvazek
		{
			get
			{
				return _nazevUvazek;
			}
		}

		internal int _IdPovereniPusobnosti = Defaults.DefaultInt;

		/// <summary>
		/// Filled only by the four date and reason setters after loading; changes to IdFunkce and
		/// IdOkruhPusobnosti are never audited.
		/// </summary>
		private List<AuditLog> _auditChanges = new List<AuditLog>();

		public PovereniPusobnosti(int id)
		{
			Naplnit(id);
		}

		/// <summary>
		/// Looks up the row by the pair of ids and, when exactly one matches, reloads it by key
		/// through Naplnit; otherwise the object stays unsaved. A failure inside Naplnit ends up
		/// wrapped in a second DataException here.
		/// </summary>
		public PovereniPusobnosti(int okruhPusobnosti, int idFunkce)
		{
			DataConnector da = DataConnector.GetInstance();

			try
			{
				OleDbCommand cmd = da.GetNewCommand();
				cmd.CommandType = CommandType.Text;

				cmd.Parameters.Add("@okruhPusobnosti", OleDbType.Integer).Value = okruhPusobnosti;
				cmd.Parameters.Add("@idFunkce", OleDbType.Integer).Value = idFunkce;

				cmd.CommandText = "SELECT * from idm_ors_povereni_pusobnosti WHERE id_okruh_pusobnosti = ? and id_funkce = ?";
				DataTable dt = da.GetData(cmd);
				if (dt.Rows.Count == 1)
				{
					// The cast requires the key column to hold a non-null integer; a failed cast
					// is caught below and rethrown.
					_IdPovereniPusobnosti = (int)dt.Rows[0]["id_povereni_pusobnosti"];
					Naplnit((int)dt.Rows[0]["id_povereni_pusobnosti"]);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při výběru dat z tabulky pověření působností", ex);
			}
		}

		public PovereniPusobnosti()
		{

		}

		/// <summary>
		/// On day D this stores D−1 as PlatnostDo, which makes JeAktualnePlatny false, and then
		/// saves.
		/// </summary>
		public void Zneplatnit()
		{
			DataConnector da = DataConnector.GetInstance();
			PlatnostDo = da.getServerDate().AddDays(-1);
			Ulozit();
		}

		public void Ulozit()
		{
			try
			{
				if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(302))
				{
					throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
				}

				DataConnector da = DataConnector.GetInstance();
				OleDbCommand cmd = da.GetNewCommand();

				cmd.CommandType = CommandType.Text;
				// Parameters follow the ? order of the INSERT column list; id_uvazek is written as
				// Defaults.DefaultInt whatever IdUvazek holds.
				cmd.Parameters.Add("@idUvazek", OleDbType.Integer).Value = Defaults.DefaultInt;
				cmd.Parameters.Add("@idOkruhPusobnosti", OleDbType.Integer).Value = IdOkruhPusobnosti;
				cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
				cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
				cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
				cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
				cmd.Parameters.Add("@idFunkce", OleDbType.Integer).Value = IdFunkce;
				foreach (OleDbParameter par in cmd.Parameters)
				{
					if (par.Value == null) { par.Value = DBNull.Value; }
				}
				if (_IdPovereniPusobnosti == Defaults.DefaultInt)
				{
					cmd.CommandText = "INSERT INTO idm_ors_povereni_pusobnosti (id_uvazek, id_okruh_pusobnosti, platnost_od, duvod_od, platnost_do, duvod_do, id_funkce) Values (?, ?, ?, ?, ?, ?, ?)";
					_IdPovereniPusobnosti = da.GetIdentity(cmd);
				}
				else
				{
					// Appended as the eighth parameter so it binds to the ? in the WHERE clause.
					cmd.Parameters.Add("@povereniPusobnostiId", OleDbType.Integer).Value = _IdPovereniPusobnosti;

					cmd.CommandText = "UPDATE idm_ors_povereni_pusobnosti SET "
						+ " id_uvazek=?, id_okruh_pusobnosti=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=?, id_funkce=? "
						+ " WHERE id_povereni_pusobnosti=?";
					da.ExecuteNonQuery(cmd);

					// Audit entries are stored only on update and are then removed from the list.
					foreach (AuditLog a in _auditChanges)
					{
						a.Ulozit();
					}
					_auditChanges.Clear();
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při ukládání dat do tabulky pověření působnosti ", ex);
			}
		}

		public void Smazat()
		{
			// Skipped when no row is stored; a permission failure is wrapped in the delete error.
			if (_IdPovereniPusobnosti != Defaults.DefaultInt)
			{
				try
				{
					if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(302))
					{
						throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
					}

					DataConnector da = DataConnector.GetInstance();
					OleDbCommand cmd = da.GetNewCommand();

					cmd.CommandType = CommandType.Text;
					cmd.Parameters.Add("@povereniPusobnostiId", OleDbType.Integer).Value = _IdPovereniPusobnosti;


					cmd.CommandText = "DELETE FROM idm_ors_povereni_pusobnosti WHERE id_povereni_pusobnosti=?";
					da.ExecuteNonQuery(cmd);
				}
				catch (Exception ex)
				{
					throw new DataException("Chyba při mazání dat tabulky pověření působnosti", ex);
				}
			}
		}

		private void Naplnit(int id)
		{
			DataConnector da = DataConnector.GetInstance();
			try
			{
				OleDbCommand cmd = da.GetNewCommand();
				cmd.CommandType = CommandType.Text;

				cmd.Parameters.Add("@idPovereniPusobnosti", OleDbType.Integer).Value = id;


				cmd.CommandText = "SELECT * from idm_ors_povereni_pusobnosti WHERE id_povereni_pusobnosti=?";
				DataTable dt = da.GetData(cmd);
				if (dt.Rows.Count == 1)
				{
					_IdPovereniPusobnosti = id;
					// Written to the field rather than through IdFunkce so that a null id stays
					// null; the getter then reports it as 0.
					_idFunkce = DAKonverze.ToInt32(dt.Rows[0]["id_funkce"]);
					if (_idFunkce != null)
					{
						_funkce = new Funkce(_idFunkce.Value);
					}
					IdOkruhPusobnosti = DAKonverze.ToInt32(dt.Rows[0]["id_okruh_pusobnosti"]) ?? 0;
					this._okruhPusobnostiPopisNazevorgJednotka = null;
					// With id 0 no OkruhPusobnosti is loaded and the text stays null.
					if (IdOkruhPusobnosti != 0)
					{
						OkruhPusobnosti opuh = new OkruhPusobnosti(IdOkruhPusobnosti);
						_okruhPusobnostiPopisNazevorgJednotka = opuh.PopisNazevOrgJednotka;
					}



					PlatnostOd = DAKonverze.ToDateTime(dt.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
					PlatnostDo = DAKonverze.ToDateTime(dt.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
					DuvodOd = DAKonverze.ToString(dt.Rows[0]["duvod_od"]);
					DuvodDo = DAKonverze.ToString(dt.Rows[0]["duvod_do"]);
					// Set last so that the date and reason assignments above queue no audit
					// entries.
					_prvotniNaplneni = true;
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při výběru dat z tabulky pověření působností", ex);
			}
		}
	}
}
