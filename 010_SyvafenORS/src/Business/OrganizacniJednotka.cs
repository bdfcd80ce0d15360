/*
 * Loads, edits, saves and deletes one row of idm_ors_organizacni_jednotka through the shared
 * DataConnector. The id constructor reads the row into the properties and only then sets
 * _prvotniNaplneni. After that, each change to an audited property queues an AuditLog with the old
 * and new value, and Ulozit writes the queued entries only after an UPDATE. Ulozit inserts while
 * the key still equals Defaults.DefaultInt and takes the new key from GetIdentity; otherwise it
 * updates. Zneplatnit ends validity by moving PlatnostDo to the day before the server date and
 * saving, while Smazat removes the row.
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
	/// <summary>
	/// Every setter compares with the stored value first, so assigning an equal value neither
	/// changes state nor logs an audit entry; IdOvm, IdOrgJednotkaNadr, IdAdresa and IdUmisteni are
	/// never audited.
	/// </summary>
	public class OrganizacniJednotka
	{
		/// <summary>
		/// Stays Defaults.DefaultInt until a row is loaded or inserted; Ulozit and Smazat use that
		/// value to tell a new object from a stored one.
		/// </summary>
		public int IdOrgJednotka { get { return _IdOrgJednotka; } }

		public int IdOvm
		{
			get => _idOvm;
			set
			{
				if (_idOvm != value)
				{
					_idOvm = value;
				}
			}
		}

		public string Utvar
		{
			get => _utvar;
			set
			{
				if (_utvar != value)
				{
					// False while the constructor fills the fields from the database, so loading a
					// row produces no audit entries; the same check repeats in each audited
					// setter.
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailOjUtvar, _utvar, value));
					}
					_utvar = value;
				}
			}
		}

		public int Uroven
		{
			get => _uroven;
			set
			{
				if (_uroven != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailOjUroven, Convert.ToString(_uroven), Convert.ToString(value)));
					}
					_uroven = value;
				}
			}
		}

		public int? IdOrgJednotkaNadr
		{
			get => _idOrgJednotkaNadr;
			set
			{
				if (!Nullable.Equals(_idOrgJednotkaNadr, value))
				{
					_idOrgJednotkaNadr = value;
				}
			}
		}

		public int? IdAdresa
		{
			get => _idAdresa;
			set
			{
				if (!Nullable.Equals(_idAdresa, value))
				{
					_idAdresa = value;
				}
			}
		}

		public int IdUmisteni
		{
			get => _idUmisteni;
			set
			{
				if (_idUmisteni != value)
				{
					_idUmisteni = value;
				}
			}
		}

		public int TypUmisteni
		{
			get => _typUmisteni;
			set
			{
				if (_typUmisteni != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.UmisteniTyp, Convert.ToString(_typUmisteni), Convert.ToString(value)));
					}
					_typUmisteni = value;
				}
			}
		}

		public string Kod
		{
			get => _kod;
			set
			{
				if (_kod != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailOjKod, _kod, value));
					}
					_kod = value;
				}
			}
		}

		public string Nazev
		{
			get => _nazev;
			set
			{
				if (_nazev != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailNazev, _nazev, value));
					}
					_nazev = value;
				}
			}
		}

		public string Nazev2
		{
			get => _nazev2;
			set
			{
				if (_nazev2 != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailOjNazev2, _nazev2, value));
					}
					_nazev2 = value;
				}
			}
		}

		public string Zkratka
		{
			get => _zkratka;
			set
			{
				if (_zkratka != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailOjZkratka, _zkratka, value));
					}
					_zkratka = value;
				}
			}
		}

		public string Popis
		{
			get => _popis;
			set
			{
				if (_popis != value)
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailPopis, _popis, value));
					}
					_popis = value;
				}
			}
		}

		public DateTime? PlatnostOd
		{
			get => _platnostOd;
			set
			{
				// A null assignment means the current server date, so this setter never stores
				// null; setting null on day D stores D and, on a loaded object, logs the old date
				// against D.
				DateTime? casPlatnostiOd = value ?? DataConnector.GetInstance().getServerDate();
				if (!Nullable.Equals(_platnostOd, casPlatnostiOd))
				{
					if (_prvotniNaplneni)
					{
						// The .Value call on the old date relies on _platnostOd being non-null
						// once loaded: the constructor passes Defaults.DefaultDatetime for a null
						// column, and the setter replaces null by a date.
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), casPlatnostiOd.Value.ToShortDateString()));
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
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailDuvodOd, _duvodOd, value));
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
				// Null becomes Defaults.DefaultDatetime, so like the start date, the stored end
				// date is never null after its first assignment.
				DateTime? casPlatnostiDo = value ?? Defaults.DefaultDatetime;
				if (!Nullable.Equals(_platnostDo, casPlatnostiDo))
				{
					if (_prvotniNaplneni)
					{
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), casPlatnostiDo.Value.ToShortDateString()));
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
						_auditChanges.Add(new AuditLog(_IdOrgJednotka, enTrida.ORSOrganizacniJednotka, Resources.DetailDuvodDo, _duvodDo, value));
					}
					_duvodDo = value;
				}
			}
		}

		public bool JeAktualnePlatny
		{
			get
			{
				// Uses the server time rather than the local clock. Both bounds are inclusive (the
				// whole day of PlatnostDo counts), and a null date on either side makes the
				// comparison false, so an unloaded object reads as not valid.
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

		/// <summary>
		/// Being internal, the key can be assigned directly by other code in the assembly,
		/// bypassing the read-only IdOrgJednotka.
		/// </summary>
		internal int _IdOrgJednotka = Defaults.DefaultInt;

		/// <summary>
		/// Pending audit entries, filled by the setters after loading and emptied in Ulozit once
		/// the UPDATE and every entry's own Ulozit have run.
		/// </summary>
		private List<AuditLog> _auditChanges = new List<AuditLog>();

		/// <summary>
		/// Set true as the last step of the id constructor; objects made with the parameterless
		/// constructor, or for an id without exactly one matching row, never audit.
		/// </summary>
		private bool _prvotniNaplneni;
		private string _utvar;
		private int _idOvm;
		private int _uroven;
		int? _idOrgJednotkaNadr;
		int? _idAdresa;
		int _idUmisteni;
		int _typUmisteni;
		private string _kod;
		private string _nazev;
		private string _nazev2;
		private string _popis;
		private string _zkratka;
		DateTime? _platnostOd;
		string _duvodOd;
		DateTime? _platnostDo;
		string _duvodDo;

		/// <summary>
		/// Reads one row by key. If zero or several rows come back, the object is left as if new,
		/// with the key still Defaults.DefaultInt, so a later Ulozit would insert. Any failure,
		/// conversions included, is rethrown as DataException.
		/// </summary>
		public OrganizacniJednotka(int id)
		{
			try
			{
				DataConnector da = DataConnector.GetInstance();
				OleDbCommand cmd = da.GetNewCommand();

				cmd.CommandType = CommandType.Text;
				cmd.Parameters.Add("@IdOrgJednotka", OleDbType.Integer).Value = id;


				cmd.CommandText = "SELECT * from idm_ors_organizacni_jednotka WHERE id_organizacni_jednotka=?";
				DataTable dt = da.GetData(cmd);
				if (dt.Rows.Count == 1)
				{
					_IdOrgJednotka = id;
					Utvar = DAKonverze.ToString(dt.Rows[0]["utvar"]);
					IdOvm = DAKonverze.ToInt32(dt.Rows[0]["id_ovm"]) ?? default;
					// A null parent or address column becomes 0 through "?? default", the value the
					// client stores for none; top-level units are listed by a parent id of at most 0.
					IdOrgJednotkaNadr = DAKonverze.ToInt32(dt.Rows[0]["id_organizacni_jednotka_nadr"]) ?? default;
					IdAdresa = DAKonverze.ToInt32(dt.Rows[0]["id_adresa"]) ?? default;
					IdUmisteni = DAKonverze.ToInt32(dt.Rows[0]["id_umisteni"]) ?? default;
					TypUmisteni = DAKonverze.ToInt32(dt.Rows[0]["umisteni_typ"]) ?? default;
					Kod = DAKonverze.ToString(dt.Rows[0]["kod"]);
					Nazev = DAKonverze.ToString(dt.Rows[0]["nazev"]);
					Nazev2 = DAKonverze.ToString(dt.Rows[0]["nazev2"]);
					Zkratka = DAKonverze.ToString(dt.Rows[0]["zkratka"]);
					Popis = DAKonverze.ToString(dt.Rows[0]["popis"]);
					Uroven = DAKonverze.ToInt32(dt.Rows[0]["uroven"]) ?? default;
					// A null date column becomes Defaults.DefaultDatetime before reaching the
					// setter, so loading does not replace it with today's server date.
					PlatnostOd = DAKonverze.ToDateTime(dt.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
					PlatnostDo = DAKonverze.ToDateTime(dt.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
					DuvodOd = DAKonverze.ToString(dt.Rows[0]["duvod_od"]);
					DuvodDo = DAKonverze.ToString(dt.Rows[0]["duvod_do"]);
					// Must stay the last assignment; set earlier, every loaded value would be
					// logged as a change.
					_prvotniNaplneni = true;
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při výběru dat z tabulky org. jednotek ", ex);
			}
		}

		public OrganizacniJednotka()
		{

		}

		/// <summary>
		/// Sets the end date one day before the server date, so JeAktualnePlatny, which needs
		/// PlatnostDo on or after today's date, turns false at once; on day D it stores D−1. The
		/// change is audited if the object was loaded, then saved.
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
				// Permission 302 guards both saving and deleting; the DataException thrown here is
				// caught below and wrapped in the save error.
				if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(302))
				{
					throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
				}

				DataConnector da = DataConnector.GetInstance();
				OleDbCommand cmd = da.GetNewCommand();

				cmd.CommandType = CommandType.Text;
				// OleDb binds ? placeholders by position, not by name, so these Add calls must
				// follow the column order in both the INSERT and the UPDATE text.
				cmd.Parameters.Add("@idOvm", OleDbType.Integer).Value = IdOvm;
				cmd.Parameters.Add("@utvar", OleDbType.VarChar).Value = Utvar;
				cmd.Parameters.Add("@uroven", OleDbType.Integer).Value = Uroven;
				cmd.Parameters.Add("@idOrgJednotkaNadr", OleDbType.Integer).Value = (object)IdOrgJednotkaNadr ?? DBNull.Value;
				cmd.Parameters.Add("@idAdresa", OleDbType.Integer).Value = (object)IdAdresa ?? DBNull.Value;
				cmd.Parameters.Add("@idUmisteni", OleDbType.Integer).Value = IdUmisteni;
				cmd.Parameters.Add("@typUmisteni", OleDbType.Integer).Value = TypUmisteni;
				cmd.Parameters.Add("@kod", OleDbType.VarChar).Value = Kod;
				cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
				cmd.Parameters.Add("@nazev2", OleDbType.VarChar).Value = Nazev2;
				cmd.Parameters.Add("@zkratka", OleDbType.VarChar).Value = Zkratka;
				cmd.Parameters.Add("@popis", OleDbType.VarChar).Value = Popis;
				cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
				cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
				cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
				cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
				// Null strings or dates are replaced with DBNull.Value so they are written as SQL
				// NULL.
				foreach (OleDbParameter par in cmd.Parameters)
				{
					if (par.Value == null) { par.Value = DBNull.Value; }
				}
				if (_IdOrgJednotka == Defaults.DefaultInt)
				{
					cmd.CommandText = "INSERT INTO idm_ors_organizacni_jednotka (id_ovm, utvar, uroven, id_organizacni_jednotka_nadr, id_adresa, id_umisteni, umisteni_typ, "
						+ " kod, nazev, nazev2, zkratka, popis, platnost_od, duvod_od, platnost_do, duvod_do) Values (?, ?, ?, ?, ?, ?, ?, "
						+ "?, ?, ?, ?, ?, ?, ?, ?, ?)";
					// Storing the key returned by GetIdentity makes a further Ulozit update this
					// row instead of inserting again; no audit entries are written on insert.
					_IdOrgJednotka = da.GetIdentity(cmd);
				}
				else
				{
					// Added after the sixteen value parameters so it binds to the last ?, the one
					// in the WHERE clause.
					cmd.Parameters.Add("@orgJednotkaId", OleDbType.Integer).Value = _IdOrgJednotka;


					cmd.CommandText = "UPDATE idm_ors_organizacni_jednotka SET "
						+ " id_ovm=?, utvar=?, uroven=?, id_organizacni_jednotka_nadr=?, id_adresa=?, id_umisteni=?, umisteni_typ=?, "
						+ " kod=?, nazev=?, nazev2=?, zkratka=?, popis=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? "
						+ " WHERE id_organizacni_jednotka=?";
					da.ExecuteNonQuery(cmd);

					// Entries are written after the row update and are removed from the list
					// afterwards, so a second Ulozit on the same object does not write them again.
					foreach (AuditLog a in _auditChanges)
					{
						a.Ulozit();
					}
					_auditChanges.Clear();
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při ukládání dat do tabulky org. jednotek ", ex);
			}
		}

		public void Smazat()
		{
			// An object without a stored key is skipped silently, and no audit entry is written
			// for a deletion.
			if (_IdOrgJednotka != Defaults.DefaultInt)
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
					cmd.Parameters.Add("@orgJednotkaId", OleDbType.Integer).Value = _IdOrgJednotka;


					cmd.CommandText = "DELETE FROM idm_ors_organizacni_jednotka WHERE id_organizacni_jednotka=?";
					da.ExecuteNonQuery(cmd);
				}
				catch (Exception ex)
				{
					throw new DataException("Chyba při mazání dat tabulky org. jednotek ", ex);
				}
			}
		}
	}
}
