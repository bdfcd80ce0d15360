/*
 * Static query helpers that load lists of records from the idm_zamestnanec and idm_ors_* tables
 * through one shared DataConnector. Most methods follow the same path: get a new OleDbCommand from
 * the connector, build SQL text with ids concatenated into it, and, unless invalid records are
 * requested, add two positional date parameters taken from the server clock. They then run the
 * command with GetData and turn each row's id column into a Business object through its id
 * constructor. A record counts as valid when platnost_od is at or before the current server moment
 * and platnost_do is at or after the start of the server day. Exceptions raised inside the try
 * blocks are rethrown as Syvafen DataException, with a Czech message and the original exception
 * kept as the inner exception.
 */
using System;
using System.Collections.Generic;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Data;
using System.Data.OleDb;
using Syvafen.ORS.Business;
using Syvafen.Core;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.ORS.Data
{
	/// <summary>
	/// The only state is the connector field, so the methods do not depend on each other and can be
	/// called in any order; each call creates its own command and reads the server time itself.
	/// </summary>
	public static class Seznamy
	{
		/// <summary>
		/// Set once when the type is initialised and shared by every method below; GetInstance is
		/// asked for the SQL storage kind. A fresh command is taken from GetNewCommand on each
		/// call, so no command object is shared between calls.
		/// </summary>
		static DataConnector dataConn = DataConnector.GetInstance(SQLConfig.enUloziste.SQL);

		#region Platností zaznamu dle zobrazeni neplatnych zaznamu
		/// <summary>
		/// Vrati seznam vsech zamestnancu.
		/// </summary>
		/// <returns>
		/// Vraci datovou tabulku obsahujici vsechny zamestnance z tabulky pro zamestnance.
		/// </returns>
		public static DataTable DejDataTableZamestnancu(bool zobrazitNeplatneZaznamy)
		{
			try
			{
				// Unlike the list methods further down, this returns the raw DataTable with only
				// the id_zamestnanec column instead of wrapping each id in a Business object.
				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					// When invalid records are shown there is no WHERE clause and no parameter, so
					// every row of idm_zamestnanec is returned.
					dCommand.CommandText = "SELECT id_zamestnanec FROM idm_zamestnanec";
				}
				else
				{
					DateTime datum = dataConn.getServerDateTime();

					// OleDb binds '?' placeholders by position, not by name, so @platnostOd must
					// be added before @platnostDo to match the order of platnost_od<=? and
					// platnost_do>=? in the text; the names only label the parameters.
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					// This derives midnight of the server day, dropping the sub-second part too.
					// For example, a server time of 14:35:20.250 gives 00:00:00.000 on the same
					// day. platnost_od is compared with the current moment and platnost_do with
					// this start of day, so a record whose validity ends today still counts as
					// valid.
					DateTime pomDatum = datum.AddHours(-datum.Hour);
					pomDatum = pomDatum.AddMinutes(-datum.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatum.AddSeconds(-datum.Second).AddTicks(-(datum.Ticks % TimeSpan.TicksPerSecond));
					// Example with a server time of today 14:35: a row with platnost_od last week
					// and platnost_do today 00:00 passes both checks, while a row whose
					// platnost_do is yesterday fails the second one.
					dCommand.CommandText = "SELECT id_zamestnanec FROM idm_zamestnanec WHERE platnost_od<=? AND platnost_do>=?";
				}
				// GetData runs the command; an exception from it, or from any step above inside
				// the try, reaches the catch below.
				return dataConn.GetData(dCommand);
			}
			catch (Exception ex)
			{
				// Callers see one DataException type for any failure inside the try, with the
				// original exception available as InnerException.
				throw new DataException("Chyba při načítání dat z tabulky zaměstnanců", ex);
			}
		}

		/// <summary>
		/// Naplni datagrid zamestnancu
		/// </summary>
		/// <returns>
		/// Vraci seznam zamestnancu (seznam se nenaplnuje, je vzdy prazdny)
		/// </returns>
		public static List<Core.Data.IZamestnanec> NaplnDatagridZamestnancu(bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Core.Data.IZamestnanec> seznam = new List<Core.Data.IZamestnanec>();

				// Builds the same command as DejDataTableZamestnancu, including the flag handling
				// and the start-of-day end bound.
				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					dCommand.CommandText = "SELECT id_zamestnanec FROM idm_zamestnanec";
				}
				else
				{
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					// Subtracting the hour, minute, second and sub-second ticks gives the same
					// value as datum.Date, which the later methods use directly.
					DateTime pomDatum = datum.AddHours(-datum.Hour);
					pomDatum = pomDatum.AddMinutes(-datum.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatum.AddSeconds(-datum.Second).AddTicks(-(datum.Ticks % TimeSpan.TicksPerSecond));
					dCommand.CommandText = "SELECT id_zamestnanec FROM idm_zamestnanec WHERE platnost_od<=? AND platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky zaměstnanců", ex);
			}
		}

		/// <summary>
		/// Vrati seznam zamestnancu pro zadanou funkci
		/// </summary>
		/// <returns>
		/// Vraci datovou tabulku obsahujici zamestnance (kteri ještě nejsou na funkci) z tabulky pro zamestnance.
		/// </returns>
		public static DataTable DejSeznamZamestnancuproFunkci(int idFunkce, int? idZamestnanec)
		{
			try
			{
				// No flag here: the two validity parameters are added on every call, before the
				// command text is set, which is fine because they are bound when the command runs.
				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				DateTime datum = dataConn.getServerDateTime();

				dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
				DateTime pomDatum = datum.AddHours(-datum.Hour);
				pomDatum = pomDatum.AddMinutes(-datum.Minute);
				dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatum.AddSeconds(-datum.Second).AddTicks(-(datum.Ticks % TimeSpan.TicksPerSecond));
				// SQL evaluates AND before OR, so the condition reads (valid AND not already
				// holding idFunkce in idm_ors_uvazek) OR id_zamestnanec = {1}. The employee passed
				// in is therefore returned even if invalid or already on the function. Example:
				// idFunkce 4 and idZamestnanec 17 give the valid employees without an
				// idm_ors_uvazek row for function 4, plus employee 17. A null idZamestnanec is
				// formatted in as Defaults.DefaultInt.
				dCommand.CommandText = String.Format("SELECT * FROM idm_zamestnanec WHERE platnost_od<=? AND platnost_do>=? AND id_zamestnanec not in (select id_zamestnanec from idm_ors_uvazek where id_funkce = {0}) OR id_zamestnanec = {1}", idFunkce, idZamestnanec ?? Defaults.DefaultInt);

				return dataConn.GetData(dCommand);
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky zaměstnanců", ex);
			}
		}

		/// <summary>
		/// Vrati seznam adres dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam adres obsahujici vsechny adresy z tabulky pro adresy.
		/// </returns>
		public static List<Adresa> DejSeznamAdres(bool zobrazitNeplatneZaznamy)
		{

			try
			{
				List<Adresa> seznam = new List<Adresa>();

				// The list starts with an Adresa built in code with _IdAdresa 0 and a fixed label,
				// added before any database row, so the returned list has at least one entry even
				// when the query finds nothing.
				Adresa firstRow = new Adresa();
				firstRow._IdAdresa = 0;
				firstRow.TextAdresy = "-- adresa nepřiřazena --";
				seznam.Add(firstRow);

				// The command is created after the first entry is in place; the database rows are
				// appended behind it.
				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					dCommand.CommandText = "SELECT id_adresa FROM idm_ors_adresa";
				}
				else
				{
					DateTime datum = dataConn.getServerDateTime();

					// As in the employee query, the end bound is the start of the server day, so a
					// record whose validity ends today is still listed.
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					dCommand.CommandText = "SELECT id_adresa FROM idm_ors_adresa WHERE platnost_od<=? AND platnost_do>=?";
				}
				// Rows come back in whatever order the database returns them, because the query
				// has no ORDER BY.
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Only id_adresa is read; the rest of each Adresa comes from its id
						// constructor. A DBNull id makes Convert.ToInt32 throw, which ends up
						// wrapped in the DataException below.
						Adresa novyAdr = new Adresa(Convert.ToInt32(dtSeznam.Rows[i]["id_adresa"]));
						seznam.Add(novyAdr);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky adres", ex);
			}
		}

		/// <summary>
		/// Vrati seznam areálů dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam areálů obsahujici vsechny areály z tabulky pro areály.
		/// </returns>
		public static List<Business.Areal> DejSeznamArealu(bool zobrazitNeplatneZaznamy, int? idOvm, bool vcetneNezarazeni = true)
		{
			// A null idOvm leaves the fragment null, which concatenates as nothing. For example,
			// idOvm 3 gives " WHERE (id_ovm = 3)".
			string sqlSelWhere = idOvm != null ? (" WHERE (id_ovm = " + idOvm + ")") : null;

			try
			{
				List<Business.Areal> seznam = new List<Business.Areal>();

				// vcetneNezarazeni defaults to true, so callers get the id 0 entry unless they
				// pass false.
				if (vcetneNezarazeni)
				{
					Business.Areal firstRow = new Business.Areal();
					firstRow._IdAreal = 0;
					firstRow.Nazev = "-- nezařazeno do areálu --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					// With invalid records shown and idOvm null, no WHERE is added and every areal
					// is returned.
					dCommand.CommandText = "SELECT id_areal FROM idm_ors_areal" + sqlSelWhere;
				}
				else
				{
					// Appending " AND" lets the validity conditions follow the OVM filter; without
					// an idOvm, " WHERE" is used instead. For idOvm 3 the result is "SELECT
					// id_areal FROM idm_ors_areal WHERE (id_ovm = 3) AND platnost_od<=? AND
					// platnost_do>=?"; for null it is "... idm_ors_areal WHERE platnost_od<=? AND
					// platnost_do>=?".
					if (!String.IsNullOrEmpty(sqlSelWhere))
						sqlSelWhere += " AND";
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					dCommand.CommandText = "SELECT id_areal FROM idm_ors_areal" + (String.IsNullOrEmpty(sqlSelWhere) ?
						" WHERE" : sqlSelWhere) + " platnost_od<=? AND platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_areal is turned into a Business.Areal through its id constructor
						// and added after the optional id 0 entry.
						Business.Areal novyAre = new Business.Areal(Convert.ToInt32(dtSeznam.Rows[i]["id_areal"]));
						seznam.Add(novyAre);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky areálů", ex);
			}
		}

		/// <summary>
		/// Vrati seznam budov dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam budov obsahujici vsechny budovy z tabulky pro budovy.
		/// </returns>
		public static List<Business.Budova> DejSeznamBudov(bool zobrazitNeplatneZaznamy, int? idOvm, int? idAreal, bool vcetneNezarazeni = true)
		{
			string sqlAreal = null;

			// pokud nejsou specifikovany parametry nenalezen seznam
			if (idOvm == null || (idOvm == null && idAreal == null))
				return null;

			// At this point idOvm has a value; idAreal may still be null, and then no areal filter
			// is applied.
			try
			{
				List<Business.Budova> seznam = new List<Business.Budova>();

				if (vcetneNezarazeni)
				{
					Business.Budova firstRow = new Business.Budova();
					firstRow._IdBudova = 0;
					firstRow.Nazev = "-- nezařazeno do budovy --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				// An idAreal of 0 is treated like null and adds no areal filter; idAreal 5 gives "
				// (id_areal = 5)".
				if (idOvm != null && idAreal != null)
					sqlAreal = (int)idAreal == 0 ? null : " (id_areal = " + idAreal + ")";
				if (zobrazitNeplatneZaznamy)
				{
					// In this branch the areal filter needs a leading " AND " because it follows
					// the closed id_ovm condition.
					if (!string.IsNullOrEmpty(sqlAreal))
						sqlAreal = " AND " + sqlAreal;
					dCommand.CommandText = "SELECT id_budova FROM idm_ors_budova WHERE (id_ovm = " + idOvm + ")" + sqlAreal;
				}
				else
				{
					// Here the text already has " AND " after the id_ovm condition, so the areal
					// fragment gets a trailing " AND" to join the date conditions. For idOvm 2 and
					// idAreal 5 the result is "... WHERE (id_ovm = 2) AND  (id_areal = 5) AND
					// platnost_od<=? AND platnost_do>=?". With idAreal 0 or null the fragment is
					// null and the date conditions follow " AND " directly.
					if (!string.IsNullOrEmpty(sqlAreal))
						sqlAreal += " AND";
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					dCommand.CommandText = "SELECT id_budova FROM idm_ors_budova WHERE (id_ovm = " + idOvm + ")" +
						" AND " + sqlAreal + " platnost_od<=? AND platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_budova becomes a Business.Budova through its id constructor,
						// placed after the optional id 0 entry.
						Business.Budova novaBud = new Business.Budova(Convert.ToInt32(dtSeznam.Rows[i]["id_budova"]));
						seznam.Add(novaBud);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání budov zařazených do areálu z tabulky budov", ex);
			}
		}

		/// <summary>
		/// Vrati seznam castí daneho budovy dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam castí daneho budovy obsahujici vsechny casti budov z tabulky pro casti budov.
		/// </returns>
		public static List<Business.CastBudovy> DejSeznamCastiBudov(bool zobrazitNeplatneZaznamy, int? idOvm, int? idBudova, bool vcetneNezarazeni = true)
		{
			// The method returns null, not an empty list, whenever idOvm is null; an idBudova on
			// its own is not enough.
			if (idOvm == null || (idOvm == null && idBudova == null))
				return null;

			string sqlBud = null;

			try
			{
				List<Business.CastBudovy> seznam = new List<Business.CastBudovy>();

				if (vcetneNezarazeni)
				{
					Business.CastBudovy firstRow = new Business.CastBudovy();
					firstRow._IdCastBudovy = 0;
					firstRow.Nazev = "-- nezařazeno do části budovy --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				// When idBudova is null the fragment is string.Empty; the IsNullOrEmpty checks
				// below treat it the same as null.
				sqlBud = idBudova == null ? string.Empty : " (id_budova = " + idBudova + ")";
				if (zobrazitNeplatneZaznamy)
				{
					if (!string.IsNullOrEmpty(sqlBud))
						sqlBud = " AND " + sqlBud;
					// Building parts have no id_ovm filter of their own here, so they are tied to
					// the OVM through an IN subquery on idm_ors_budova rows with that id_ovm.
					dCommand.CommandText = "SELECT id_cast_budovy FROM idm_ors_cast_budovy WHERE id_budova IN " +
						" (SELECT id_budova FROM idm_ors_budova WHERE (id_ovm = " + idOvm + ")) " + sqlBud;
				}
				else
				{
					if (!string.IsNullOrEmpty(sqlBud))
						sqlBud += " AND";
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// For idOvm 2 and idBudova 7 the filter ends "... (id_ovm = 2)) AND
					// (id_budova = 7) AND platnost_od<=? AND platnost_do>=?"; only the building
					// part's own validity is checked, not the building's.
					dCommand.CommandText = "SELECT id_cast_budovy FROM idm_ors_cast_budovy WHERE id_budova IN " +
						" (SELECT id_budova FROM idm_ors_budova WHERE (id_ovm = " + idOvm + "))" +
						" AND " + sqlBud + " platnost_od<=? AND platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Only id_cast_budovy is read from each row and passed to the
						// Business.CastBudovy id constructor.
						Business.CastBudovy novaCastBud = new Business.CastBudovy(Convert.ToInt32(dtSeznam.Rows[i]["id_cast_budovy"]));
						seznam.Add(novaCastBud);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky částí budov", ex);
			}
		}

		/// <summary>
		/// Vrati seznam mistnosti daneho castibudovy dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam mistnosti z tabulky pro mistnosti.
		/// </returns>
		public static List<Business.Mistnost> DejSeznamMistnosti(bool zobrazitNeplatneZaznamy, int? idOvm, int? idBudova, int? idCastBudovy,
			bool vcetneNezarazeni = true)
		{
			string sqlSel = null;

			// Only idOvm is required; idBudova and idCastBudovy each narrow the rooms further when
			// given.
			if (idOvm == null)
				return null;

			try
			{
				List<Business.Mistnost> seznam = new List<Business.Mistnost>();

				if (vcetneNezarazeni)
				{
					Business.Mistnost firstRow = new Business.Mistnost();
					firstRow._IdMistnost = 0;
					firstRow.Nazev = "-- nezařazeno do místnosti --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				// Example fragments: idBudova 3 with idCastBudovy 9 gives " (M.id_budova = 3) AND
				// (M.id_cast_budovy = 9)"; only idCastBudovy 9 gives " (M.id_cast_budovy = 9)";
				// neither leaves sqlSel null and no room filter is added.
				if (idBudova != null)
				{
					sqlSel = " (M.id_budova = " + idBudova + ")";
					if (idCastBudovy != null)
						sqlSel += " AND (M.id_cast_budovy = " + idCastBudovy + ")";
				}
				else if (idCastBudovy != null)
					sqlSel = " (M.id_cast_budovy = " + idCastBudovy + ")";

				if (zobrazitNeplatneZaznamy)
				{
					if (!string.IsNullOrEmpty(sqlSel))
						sqlSel = " AND " + sqlSel;
					// Rooms are linked to the OVM by joining idm_ors_budova on id_budova; SELECT
					// M.* returns every room column, but only id_mistnost is read below.
					dCommand.CommandText = "SELECT M.* FROM idm_ors_mistnost M, idm_ors_budova B WHERE (B.id_budova = M.id_budova AND B.id_ovm = " +
						idOvm + ")" + sqlSel;
				}
				else
				{
					// The trailing " AND" joins the room filter to the date conditions, which
					// follow the ") AND " already in the text.
					if (!string.IsNullOrEmpty(sqlSel))
						sqlSel += " AND";
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// The date conditions are prefixed with M., so only the room's validity is
					// checked; the joined building's validity is not.
					dCommand.CommandText = "SELECT M.* FROM idm_ors_mistnost M, idm_ors_budova B WHERE (B.id_budova = M.id_budova AND B.id_ovm = " + idOvm + ") AND " +
						sqlSel + " M.platnost_od<=? AND M.platnost_do>=?";
				}

				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_mistnost becomes a Business.Mistnost through its id constructor.
						Business.Mistnost novaMist = new Business.Mistnost(Convert.ToInt32(dtSeznam.Rows[i]["id_mistnost"]));
						seznam.Add(novaMist);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky místností", ex);
			}
		}

		/// <summary>
		/// Vrati seznam stanovist dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam stanovisteni z tabulky pro stanoviste.
		/// </returns>
		public static List<Business.Stanoviste> DejSeznamStanovist(bool zobrazitNeplatneZaznamy, int? idOvm, int? idMistnost)
		{
			string sqlMis = null;

			// pokud nejsou specifikovany parametry, nenalezen seznam
			if (idOvm == null)
				return null;

			try
			{
				// No id 0 entry is added to this list, unlike the address, areal, building,
				// building part and room lists above.
				List<Business.Stanoviste> seznam = new List<Business.Stanoviste>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				// For example, idMistnost 11 gives " (S.id_mistnost = 11)"; without it every
				// station of the OVM is listed.
				if (idMistnost != null)
					sqlMis = " (S.id_mistnost = " + idMistnost + ")";
				if (zobrazitNeplatneZaznamy)
				{
					if (!string.IsNullOrEmpty(sqlMis))
						sqlMis = " AND " + sqlMis;
					// A three-table join from station to room to building keeps only stations
					// whose room's building has the given id_ovm.
					dCommand.CommandText = "SELECT S.* FROM idm_ors_stanoviste S, idm_ors_mistnost M, idm_ors_budova B "
						+ " WHERE (S.id_mistnost = M.id_mistnost AND B.id_budova = M.id_budova AND B.id_ovm =" + idOvm + ")" + sqlMis;
				}
				else
				{
					if (!string.IsNullOrEmpty(sqlMis))
						sqlMis += " AND";
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// The validity conditions use the S. prefix, so only the station's own
					// platnost_od and platnost_do are checked.
					dCommand.CommandText = "SELECT S.* FROM idm_ors_stanoviste S, idm_ors_mistnost M, idm_ors_budova B "
						+ " WHERE (S.id_mistnost = M.id_mistnost AND B.id_budova = M.id_budova AND B.id_ovm =" + idOvm + ")"
						+ " AND " + sqlMis + " S.platnost_od<=? AND S.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_stanoviste becomes a Business.Stanoviste through its id
						// constructor.
						Business.Stanoviste novaStan = new Business.Stanoviste(Convert.ToInt32(dtSeznam.Rows[i]["id_stanoviste"]));
						seznam.Add(novaStan);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky stanovišť", ex);
			}
		}

		/// <summary>
		/// Vrati seznam organizacnich jednotek navazanych k okruhu pusobnosti.
		/// </summary>
		/// <returns>
		/// Vraci seznam org. jednotek navazanych k okruhu pusobnosti
		/// </returns>
		public static List<Business.OrganizacniJednotka> DejSeznamOrgJednotekNaOkruhuPusobnosti(int? idOkruhPusobnosti, bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Business.OrganizacniJednotka> seznam = new List<Business.OrganizacniJednotka>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				// A null idOkruhPusobnosti or a value of 0 returns an empty list rather than null;
				// no query is run then.
				if (idOkruhPusobnosti == null || (idOkruhPusobnosti != null && (int)idOkruhPusobnosti == 0))
					return seznam;

				if (zobrazitNeplatneZaznamy)
				{
					// Org units are reached through idm_ors_okruh_pusobnosti rows with the given
					// id_okruh_pusobnosti that point to them via id_organizacni_jednotka.
					dCommand.CommandText = "SELECT oj.id_organizacni_jednotka FROM idm_ors_organizacni_jednotka oj, "
						+ "idm_ors_okruh_pusobnosti op "
						+ " WHERE (oj.id_organizacni_jednotka = op.id_organizacni_jednotka AND op.id_okruh_pusobnosti= "
						+ idOkruhPusobnosti + ")";
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					DateTime pomDatumOd = datumOd.AddHours(-datumOd.Hour);
					pomDatumOd = pomDatumOd.AddMinutes(-datumOd.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatumOd.AddSeconds(-datumOd.Second).AddTicks(-(datumOd.Ticks % TimeSpan.TicksPerSecond));

					// In the filtered branch the validity conditions apply to op, the scope row,
					// not to the org unit itself.
					dCommand.CommandText = "SELECT oj.id_organizacni_jednotka FROM idm_ors_organizacni_jednotka oj, "
						+ "idm_ors_okruh_pusobnosti op "
						+ " WHERE (oj.id_organizacni_jednotka = op.id_organizacni_jednotka AND op.id_okruh_pusobnosti= "
						+ idOkruhPusobnosti + ") AND op.platnost_od<=? AND op.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_organizacni_jednotka from the join becomes a
						// Business.OrganizacniJednotka through its id constructor.
						Business.OrganizacniJednotka novaOrgJed = new Business.OrganizacniJednotka(Convert.ToInt32(
							dtSeznam.Rows[i]["id_organizacni_jednotka"]));
						seznam.Add(novaOrgJed);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání org. jednotek pro okruh působnosti", ex);
			}
		}

		/// <summary>
		/// Vrati seznam uvazku zamestnance dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam uvazku zamestnance z tabulky uvazku.
		/// </returns>
		public static List<Business.Uvazek> DejSeznamUvazkuZamestnance(int? idOvm, int? idZamestnanec, bool zobrazitNeplatneZaznamy)
		{
			// pokud nejsou specifikovany parametry, nenalezen zadny seznam
			if (idOvm == null || idZamestnanec == null)
				return null;

			// The list, the command and its base text are set up before the try, so an exception
			// from GetNewCommand reaches the caller without being wrapped in DataException.
			List<Business.Uvazek> seznam = new List<Business.Uvazek>();
			OleDbCommand dCommand = dataConn.GetNewCommand();
			dCommand.CommandType = CommandType.Text;

			// The chain from idm_ors_uvazek through idm_ors_funkce to idm_ors_organizacni_jednotka
			// restricts the employee's workloads to functions whose org unit has the given id_ovm.
			dCommand.CommandText = "SELECT u.id_uvazek FROM idm_ors_uvazek u, idm_ors_funkce f, idm_ors_organizacni_jednotka oj " +
				" WHERE oj.id_organizacni_jednotka = f.id_organizacni_jednotka " +
				" AND f.id_funkce = u.id_funkce " +
				" AND u.id_zamestnanec = " + idZamestnanec + " AND oj.id_ovm = " + idOvm;
			try
			{
				if (!zobrazitNeplatneZaznamy)
				{
					DateTime datumOd = dataConn.getServerDateTime();
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					DateTime pomDatumOd = datumOd.AddHours(-datumOd.Hour);
					pomDatumOd = pomDatumOd.AddMinutes(-datumOd.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatumOd.AddSeconds(-datumOd.Second).AddTicks(-(datumOd.Ticks % TimeSpan.TicksPerSecond));

					// The date conditions are appended after the base text, so the two '?'
					// placeholders come last and bind in the order the parameters were added.
					dCommand.CommandText += " AND u.platnost_od<=? AND u.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						Business.Uvazek novyUvaz = new Business.Uvazek(Convert.ToInt32(dtSeznam.Rows[i]["id_uvazek"]));
						seznam.Add(novyUvaz);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky úvazků (úvazky zaměstnance)", ex);
			}
		}

		/// <summary>
		/// Vrati seznam uvazku pro zadané pověření působnosti dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam uvazku z tabulky uvazku.
		/// </returns>
		public static List<Business.Uvazek> DejSeznamUvazkuNaPovereniPusobnosti(int idOkruhPusobnosti, bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Business.Uvazek> seznam = new List<Business.Uvazek>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					// Each idm_ors_uvazek row on a function that has a povereni row for this okruh
					// is returned; the inner join with idm_zamestnanec drops workloads whose
					// id_zamestnanec has no employee row. A workload matched by several povereni
					// rows appears once per match.
					dCommand.CommandText = String.Format("SELECT u.* FROM idm_ors_povereni_pusobnosti pp INNER JOIN idm_ors_uvazek u ON u.id_funkce = pp.id_funkce INNER JOIN idm_zamestnanec z ON z.id_zamestnanec = u.id_zamestnanec WHERE id_okruh_pusobnosti = {0}", idOkruhPusobnosti);
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					DateTime pomDatumOd = datumOd.AddHours(-datumOd.Hour);
					pomDatumOd = pomDatumOd.AddMinutes(-datumOd.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatumOd.AddSeconds(-datumOd.Second).AddTicks(-(datumOd.Ticks % TimeSpan.TicksPerSecond));
					// When filtering, the validity is checked on the povereni row pp, not on the
					// workload or the employee.
					dCommand.CommandText = String.Format("SELECT u.* FROM idm_ors_povereni_pusobnosti pp INNER JOIN idm_ors_uvazek u ON u.id_funkce = pp.id_funkce INNER JOIN idm_zamestnanec z ON z.id_zamestnanec = u.id_zamestnanec WHERE id_okruh_pusobnosti = {0} AND pp.platnost_od<=? AND pp.platnost_do>=?", idOkruhPusobnosti);
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Only id_uvazek is read from the u.* columns and passed to the
						// Business.Uvazek id constructor.
						Business.Uvazek novyUvaz = new Business.Uvazek(Convert.ToInt32(dtSeznam.Rows[i]["id_uvazek"]));
						seznam.Add(novyUvaz);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky úvazků a pověření působnosti", ex);
			}
		}

		/// <summary>
		/// Vrati seznam okruhu pusobnosti navazanych k datovemu povereni dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam okruhu pusobnosti
		/// </returns>
		public static List<Business.OkruhPusobnosti> DejSeznamOkruhuPusobNaPovereniPusobnosti(int idPovereniPusobnosti, bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Business.OkruhPusobnosti> seznam = new List<Business.OkruhPusobnosti>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					// The scope is found through the povereni row with the given
					// id_povereni_pusobnosti, which references it by id_okruh_pusobnosti.
					dCommand.CommandText = "SELECT op.id_okruh_pusobnosti FROM idm_ors_okruh_pusobnosti op, "
						+ "idm_ors_povereni_pusobnosti pp "
						+ " WHERE (op.id_okruh_pusobnosti = pp.id_okruh_pusobnosti AND pp.id_povereni_pusobnosti= "
						+ idPovereniPusobnosti + ")";
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					DateTime pomDatumOd = datumOd.AddHours(-datumOd.Hour);
					pomDatumOd = pomDatumOd.AddMinutes(-datumOd.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatumOd.AddSeconds(-datumOd.Second).AddTicks(-(datumOd.Ticks % TimeSpan.TicksPerSecond));

					// In this branch the date conditions check the scope op, not the povereni row
					// pp.
					dCommand.CommandText = "SELECT op.id_okruh_pusobnosti FROM idm_ors_okruh_pusobnosti op, "
						+ "idm_ors_povereni_pusobnosti pp "
						+ " WHERE (op.id_okruh_pusobnosti = pp.id_okruh_pusobnosti AND pp.id_povereni_pusobnosti= "
						+ idPovereniPusobnosti + ") AND op.platnost_od<=? AND op.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_okruh_pusobnosti becomes a Business.OkruhPusobnosti through its
						// id constructor.
						Business.OkruhPusobnosti novyOkruh = new Business.OkruhPusobnosti(Convert.ToInt32(
							dtSeznam.Rows[i]["id_okruh_pusobnosti"]));
						seznam.Add(novyOkruh);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky okruhů a pověření působnosti", ex);
			}
		}

		/// <summary>
		/// Vrati seznam funkci navazanych k datovemu uvazku dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam funkci
		/// </returns>
		public static List<Business.Funkce> DejSeznamFunkciNaUvazku(int idUvazek, bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Business.Funkce> seznam = new List<Business.Funkce>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					// The join returns the function referenced by the given workload's id_funkce.
					dCommand.CommandText = "SELECT f.id_funkce FROM idm_ors_funkce f, idm_ors_uvazek u "
						+ " WHERE (u.id_funkce = f.id_funkce AND u.id_uvazek= "
						+ idUvazek + ")";
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					DateTime pomDatumOd = datumOd.AddHours(-datumOd.Hour);
					pomDatumOd = pomDatumOd.AddMinutes(-datumOd.Minute);
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = pomDatumOd.AddSeconds(-datumOd.Second).AddTicks(-(datumOd.Ticks % TimeSpan.TicksPerSecond));

					// Validity is checked on the function f, not on the workload u.
					dCommand.CommandText = "SELECT f.id_funkce FROM idm_ors_funkce f, idm_ors_uvazek u "
						+ " WHERE (u.id_funkce = f.id_funkce AND u.id_uvazek= "
						+ idUvazek + ") AND f.platnost_od<=? AND f.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_funkce becomes a Business.Funkce through its id constructor.
						Business.Funkce novaFunk = new Business.Funkce(Convert.ToInt32(dtSeznam.Rows[i]["id_funkce"]));
						seznam.Add(novaFunk);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky funkcí pro úvazek", ex);
			}
		}

		/// <summary>
		/// Vrati seznam uvazku dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam uvazku z tabulky uvazku.
		/// </returns>
		public static List<Business.Uvazek> DejSeznamUvazku(int? idOvm, bool zobrazitNeplatneZaznamy)
		{
			// pokud nejsou specifikovany parametry, nenalezen zadny seznam
			if (idOvm == null)
				return null;

			try
			{
				List<Business.Uvazek> seznam = new List<Business.Uvazek>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				if (zobrazitNeplatneZaznamy)
				{
					// Lists every workload whose function belongs to an org unit with the given
					// id_ovm.
					dCommand.CommandText = "SELECT id_uvazek FROM idm_ors_uvazek u, idm_ors_funkce f, idm_ors_organizacni_jednotka oj "
						+ " WHERE f.id_organizacni_jednotka = oj.id_organizacni_jednotka "
						+ " AND f.id_funkce = u.id_funkce AND (oj.id_ovm =" + idOvm + ")";
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					// As in DejSeznamUvazkuZamestnance, the end bound is midnight of the server day.
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datumOd.Date;

					// The date conditions apply to the workload u only; the function and org unit
					// are matched whatever their validity.
					dCommand.CommandText = "SELECT id_uvazek FROM idm_ors_uvazek u, idm_ors_funkce f, idm_ors_organizacni_jednotka oj "
						+ " WHERE f.id_organizacni_jednotka = oj.id_organizacni_jednotka "
						+ " AND f.id_funkce = u.id_funkce AND (oj.id_ovm =" + idOvm + ") AND u.platnost_od<=? AND u.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_uvazek becomes a Business.Uvazek through its id constructor.
						Business.Uvazek novyUvaz = new Business.Uvazek(Convert.ToInt32(dtSeznam.Rows[i]["id_uvazek"]));
						seznam.Add(novyUvaz);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky úvazků", ex);
			}
		}

		/// <summary>
		/// Vrati seznam povereni pusobnosti dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam povereni z tabulky povereni pusobnosti.
		/// </returns>
		public static List<Business.PovereniPusobnosti> DejSeznamPovereniPusobnosti(int? idOvm, bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Business.PovereniPusobnosti> seznam = new List<Business.PovereniPusobnosti>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				if (zobrazitNeplatneZaznamy)
				{
					// The povereni rows are filtered by id_ovm through okruh and org unit, and the
					// joined function columns are selected too, though only id_povereni_pusobnosti
					// is read below. The inner joins drop povereni rows without a matching scope,
					// org unit or function.
					dCommand.CommandText = String.Format("SELECT pp.*, fce.id_funkce, fce.kod, fce.nazev, fce.je_vedouci FROM idm_ors_povereni_pusobnosti pp INNER JOIN idm_ors_okruh_pusobnosti op ON op.id_okruh_pusobnosti = pp.id_okruh_pusobnosti INNER JOIN idm_ors_organizacni_jednotka oj ON op.id_organizacni_jednotka = oj.id_organizacni_jednotka INNER JOIN idm_ors_funkce fce ON fce.id_funkce = pp.id_funkce WHERE oj.id_ovm = {0}", idOvm);
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datumOd.Date;

					// In this branch only the povereni row's validity is checked.
					dCommand.CommandText = String.Format("SELECT pp.*, fce.id_funkce, fce.kod, fce.nazev, fce.je_vedouci FROM idm_ors_povereni_pusobnosti pp INNER JOIN idm_ors_okruh_pusobnosti op ON op.id_okruh_pusobnosti = pp.id_okruh_pusobnosti INNER JOIN idm_ors_organizacni_jednotka oj ON op.id_organizacni_jednotka = oj.id_organizacni_jednotka INNER JOIN idm_ors_funkce fce ON fce.id_funkce = pp.id_funkce WHERE oj.id_ovm = {0} AND pp.platnost_od<=? AND pp.platnost_do>=?", idOvm);
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_povereni_pusobnosti becomes a Business.PovereniPusobnosti
						// through its id constructor.
						Business.PovereniPusobnosti noveP = new Business.PovereniPusobnosti(Convert.ToInt32(
							dtSeznam.Rows[i]["id_povereni_pusobnosti"]));
						seznam.Add(noveP);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky pověření působnosti", ex);
			}
		}

		/// <summary>
		/// Vrati seznam okruhu pusobnosti dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam okruhu pusobnosti
		/// </returns>
		public static List<Business.OkruhPusobnosti> DejSeznamOkruhuPusobnosti(int? idOvm, bool zobrazitNeplatneZaznamy, int? idUvazek = null, int? idAplikace = null)
		{
			// pokud nejsou specifikovany parametry, nenalezen zadny seznam
			if (idOvm == null)
				return null;
			// The list, the command and its text are prepared outside the try, so an exception
			// there reaches the caller unwrapped.
			List<Business.OkruhPusobnosti> seznam = new List<Business.OkruhPusobnosti>();

			OleDbCommand dCommand = dataConn.GetNewCommand();
			dCommand.CommandType = CommandType.Text;

			// A nonzero idUvazek switches to the scopes of the org unit that holds the workload's
			// function; idUvazek 0 behaves like null.
			if (idUvazek != null && (int)idUvazek != 0)
			{
				dCommand.CommandText = "SELECT op.* FROM idm_ors_okruh_pusobnosti op, "
					+ "idm_ors_uvazek u, idm_ors_funkce f, idm_ors_organizacni_jednotka oj "
					+ " WHERE op.id_organizacni_jednotka = oj.id_organizacni_jednotka "
					+ " AND oj.id_organizacni_jednotka = f.id_organizacni_jednotka "
					+ " AND f.id_funkce = u.id_funkce "
					+ " AND u.id_uvazek = " + idUvazek + " AND oj.id_ovm = " + idOvm;
			}
			else
			{
				// Without a workload, this lists the OVM's scopes except those already referenced
				// in idm_interni_role for idAplikace; a null idAplikace is formatted in as
				// Defaults.DefaultInt.
				dCommand.CommandText = String.Format("SELECT op.* FROM idm_ors_okruh_pusobnosti op, idm_ors_organizacni_jednotka oj WHERE op.id_organizacni_jednotka = oj.id_organizacni_jednotka AND oj.id_ovm = {0} AND op.id_okruh_pusobnosti NOT IN (select id_okruh_pusobnosti from idm_interni_role where id_aplikace = {1})", idOvm, idAplikace ?? Defaults.DefaultInt);
			}

			try
			{
				if (!zobrazitNeplatneZaznamy)
				{
					DateTime datumOd = dataConn.getServerDateTime();
					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datumOd.Date;

					// Both base texts end in a WHERE condition, so the date filter can be appended
					// with AND to whichever was chosen.
					dCommand.CommandText += " AND op.platnost_od<=? AND op.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_okruh_pusobnosti becomes a Business.OkruhPusobnosti through its
						// id constructor.
						Business.OkruhPusobnosti novyOkr = new Business.OkruhPusobnosti(Convert.ToInt32(
							dtSeznam.Rows[i]["id_okruh_pusobnosti"]));
						seznam.Add(novyOkr);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky okruhů působností", ex);
			}
		}

		/// <summary>
		/// Vrati seznam umisteni dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam umisteni z tabulky umisteni.
		/// </returns>
		public static List<Business.Umisteni> DejSeznamUmisteni(bool zobrazitNeplatneZaznamy)
		{
			try
			{
				List<Business.Umisteni> seznam = new List<Business.Umisteni>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				if (zobrazitNeplatneZaznamy)
				{
					// With invalid records shown there is no WHERE clause and every umisteni row
					// is returned.
					dCommand.CommandText = "SELECT id_umisteni FROM idm_ors_umisteni";
				}
				else
				{
					DateTime datumOd = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datumOd.Date;
					dCommand.CommandText = "SELECT id_umisteni FROM idm_ors_umisteni WHERE platnost_od<=? AND platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_umisteni becomes a Business.Umisteni through its id constructor.
						Business.Umisteni novaUmisteni = new Business.Umisteni(Convert.ToInt32(dtSeznam.Rows[i]["id_umisteni"]));
						seznam.Add(novaUmisteni);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky umístění", ex);
			}
		}

		/// <summary>
		/// Vrati seznam korenovych organizacnich jednotek dle vyfiltrovani.
		/// </summary>
		/// <returns>
		/// Vraci seznam korenovych organizacnich jednotek z tabulky organizacnich jednotek.
		/// </returns>
		public static List<Business.OrganizacniJednotka> DejSeznamKorenovychOrgJednotek(int? idOvm,
			int? idOrgJednotkaKoren = null)
		{
			// The method returns null when idOvm is null; there is no flag here, and the validity
			// filter is applied on every call.
			if (idOvm == null)
				return null;
			string sqlWhere = null;

			try
			{
				List<Business.OrganizacniJednotka> seznam = new List<Business.OrganizacniJednotka>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				// The '?' placeholders are written into the text before the parameters are added,
				// which works because OleDb binds them only when the command runs.
				dCommand.CommandText = "SELECT id_organizacni_jednotka FROM idm_ors_organizacni_jednotka" +
					" WHERE (id_ovm = " + idOvm + ") AND (platnost_od<=?" +
					" AND platnost_do>=?) ";
				// A null or 0 idOrgJednotkaKoren gives " AND (id_organizacni_jednotka_nadr <= 0)",
				// since (idOrgJednotkaKoren ?? 0) is 0 in both cases, so units whose parent value
				// is at most 0 are returned. A value such as 12 gives " AND
				// (id_organizacni_jednotka_nadr = 12)", the direct children of unit 12.
				sqlWhere += (idOrgJednotkaKoren == null || (int)idOrgJednotkaKoren == 0) ? " AND (id_organizacni_jednotka_nadr <= " +
					(idOrgJednotkaKoren ?? 0) + ")" : " AND (id_organizacni_jednotka_nadr = " + idOrgJednotkaKoren + ")";
				// ORDER BY nazev is appended last so it closes the statement after all WHERE
				// conditions.
				sqlWhere += " ORDER BY nazev";
				dCommand.CommandText += sqlWhere;
				DateTime datumOd = dataConn.getServerDateTime();
				dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
				dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datumOd.Date;

				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_organizacni_jednotka becomes a Business.OrganizacniJednotka, in
						// name order.
						Business.OrganizacniJednotka novaOrgJed = new Business.OrganizacniJednotka(Convert.ToInt32(
							dtSeznam.Rows[i]["id_organizacni_jednotka"]));
						seznam.Add(novaOrgJed);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky org. jednotek", ex);
			}
		}

		/// <summary>
		/// Vrati seznam korenovych funkci dle vyfiltrovani.
		/// </summary>
		/// <returns>
		/// Vraci seznam korenovych funkci z tabulky funkci.
		/// </returns>
		public static List<Business.Funkce> DejSeznamKorenovychFunkci(int? idOvm, int? idOrgJednotka,
			int? idFunkceKoren = null)
		{
			// Only idOrgJednotka is checked; a null value returns null.
			if (idOrgJednotka == null)
				return null;
			string sqlWhere = null;

			try
			{
				List<Business.Funkce> seznam = new List<Business.Funkce>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				// Lists the functions of one org unit that are valid at the server time; there is
				// no flag to include invalid ones.
				dCommand.CommandText = "SELECT id_funkce FROM idm_ors_funkce" +
					" WHERE  (id_organizacni_jednotka = " + idOrgJednotka + ") AND (platnost_od<=?" +
					" AND platnost_do>=?) ";
				dCommand.CommandText += sqlWhere;
				DateTime datumOd = dataConn.getServerDateTime();
				dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datumOd;
				dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datumOd.Date;

				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_funkce becomes a Business.Funkce through its id constructor.
						Business.Funkce novaFunkce = new Business.Funkce(Convert.ToInt32(
							dtSeznam.Rows[i]["id_funkce"]));
						seznam.Add(novaFunkce);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání funkcí z tabulky funkcí", ex);
			}
		}

		/// <summary>
		/// Vrati seznam organizacnich jednotek dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam organizacnich jednotek z tabulky organizacnich jednotek.
		/// </returns>
		public static List<Business.OrganizacniJednotka> DejSeznamOrgJednotek(bool zobrazitNeplatneZaznamy, int? idOvm, int? idOrgJednotkaNadr,
			int? idOrgJednotkaVyloucena, bool vcetneNezarazeni = true)
		{
			// The method returns null for a null idOvm; the parent and excluded unit filters are
			// optional.
			if (idOvm == null)
				return null;
			string sqlVcetOrgJednotkaNadr = null, sqlVcetOrgJednotkaVyl = null;

			try
			{
				List<Business.OrganizacniJednotka> seznam = new List<Business.OrganizacniJednotka>();

				if (vcetneNezarazeni)
				{
					Business.OrganizacniJednotka firstRow = new Business.OrganizacniJednotka();
					firstRow._IdOrgJednotka = 0;
					firstRow.Nazev = "-- nezařazeno do org. jednotky --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				dCommand.CommandText = "SELECT id_organizacni_jednotka FROM idm_ors_organizacni_jednotka" +
						" WHERE (id_ovm = " + idOvm + ")";
				// For example, idOrgJednotkaNadr 5 gives " (id_organizacni_jednotka_nadr = 5)",
				// limiting the list to direct children of unit 5.
				sqlVcetOrgJednotkaNadr = idOrgJednotkaNadr == null ? null : " (id_organizacni_jednotka_nadr = " + idOrgJednotkaNadr + ")";
				// This text is built on every call but used only when idOrgJednotkaVyloucena has a
				// value. For 8 it reads " (id_organizacni_jednotka != 8) AND
				// (id_organizacni_jednotka_nadr != 8)", removing unit 8 and its direct children.
				string sqlVyloucOrgJednotkaNadr = " (id_organizacni_jednotka != " + idOrgJednotkaVyloucena + ") AND (id_organizacni_jednotka_nadr != "
					+ idOrgJednotkaVyloucena + ")";
				sqlVcetOrgJednotkaVyl = idOrgJednotkaVyloucena == null ? null : sqlVyloucOrgJednotkaNadr;
				if (zobrazitNeplatneZaznamy)
				{
					if (!string.IsNullOrEmpty(sqlVcetOrgJednotkaNadr))
						sqlVcetOrgJednotkaNadr = " AND " + sqlVcetOrgJednotkaNadr;
					if (!string.IsNullOrEmpty(sqlVcetOrgJednotkaVyl))
						sqlVcetOrgJednotkaVyl = " AND " + sqlVcetOrgJednotkaVyl;
					// The text set before this if is replaced in both branches; each filter
					// fragment gets a leading " AND " because it follows the closed id_ovm
					// condition.
					dCommand.CommandText = "SELECT id_organizacni_jednotka FROM idm_ors_organizacni_jednotka" +
						" WHERE (id_ovm = " + idOvm + ")" + sqlVcetOrgJednotkaNadr + sqlVcetOrgJednotkaVyl;
				}
				else
				{
					if (!string.IsNullOrEmpty(sqlVcetOrgJednotkaNadr))
						sqlVcetOrgJednotkaNadr = " AND " + sqlVcetOrgJednotkaNadr;
					if (!string.IsNullOrEmpty(sqlVcetOrgJednotkaVyl))
						sqlVcetOrgJednotkaVyl = " AND " + sqlVcetOrgJednotkaVyl;
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// For idOvm 2, idOrgJednotkaNadr 5 and idOrgJednotkaVyloucena 8 the result is
					// "... WHERE (id_ovm = 2) AND  (id_organizacni_jednotka_nadr = 5) AND
					// (id_organizacni_jednotka != 8) AND (id_organizacni_jednotka_nadr != 8) AND
					// platnost_od<=? AND platnost_do>=?".
					dCommand.CommandText = "SELECT id_organizacni_jednotka FROM idm_ors_organizacni_jednotka" +
						" WHERE (id_ovm = " + idOvm + ")" + sqlVcetOrgJednotkaNadr + sqlVcetOrgJednotkaVyl +
						" AND platnost_od<=? AND platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_organizacni_jednotka becomes a Business.OrganizacniJednotka
						// after the optional id 0 entry.
						Business.OrganizacniJednotka novaOrgJed = new Business.OrganizacniJednotka(Convert.ToInt32(
							dtSeznam.Rows[i]["id_organizacni_jednotka"]));
						seznam.Add(novaOrgJed);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky org. jednotek", ex);
			}
		}

		/// <summary>
		/// Vrati seznam funkci dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam funkci z tabulky funkci.
		/// </returns>
		public static List<Business.Funkce> DejSeznamFunkceJsouVedouci(bool zobrazitNeplatneZaznamy, int? idOvm, int? idOrgJednotka,
			int? idFunkceVyloucena, bool vcetneNezarazeni = true)
		{
			if (idOvm == null)
				return null;

			string sqlOrgJedn = null, sqlVcetOrgFunNadr = null, sqlVcetVyloucFun = null;

			try
			{
				List<Business.Funkce> seznam = new List<Business.Funkce>();

				if (vcetneNezarazeni)
				{
					Business.Funkce firstRow = new Business.Funkce();
					firstRow._idFunkce = 0;
					firstRow.Nazev = "-- nemá nadřízenou funkci --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				// An idOrgJednotka of 6 gives " (F.id_organizacni_jednotka = 6)"; a null value
				// leaves the function list covering the whole OVM.
				sqlOrgJedn = idOrgJednotka == null ? null : " (F.id_organizacni_jednotka = " + idOrgJednotka + ")";
				// Built on every call but used only when idFunkceVyloucena has a value; for 9 it
				// removes function 9 and the functions whose id_funkce_nadr is 9.
				string sqlVyloucenaFunkce = " (id_funkce != " + idFunkceVyloucena + ") AND (id_funkce_nadr != " + idFunkceVyloucena + ")";
				sqlVcetVyloucFun = idFunkceVyloucena == null ? null : sqlVyloucenaFunkce;
				if (zobrazitNeplatneZaznamy)
				{
					if (!string.IsNullOrEmpty(sqlOrgJedn))
						sqlOrgJedn = " AND " + sqlOrgJedn;
					if (!string.IsNullOrEmpty(sqlVcetVyloucFun))
						sqlVcetVyloucFun = " AND " + sqlVcetVyloucFun;
					if (!string.IsNullOrEmpty(sqlVcetOrgFunNadr))
						sqlVcetOrgFunNadr = " AND " + sqlVcetOrgFunNadr;
					// je_vedouci = 1 sits inside the bracket with the join and OVM conditions, so
					// only functions with that flag set are listed.
					dCommand.CommandText = "SELECT F.* FROM idm_ors_funkce F, idm_ors_organizacni_jednotka OJ " +
						" WHERE (F.id_organizacni_jednotka = OJ.id_organizacni_jednotka and OJ.id_ovm =" + idOvm +
						" AND je_vedouci = 1)" + sqlOrgJedn + sqlVcetVyloucFun + sqlVcetOrgFunNadr;
				}
				else
				{
					if (!string.IsNullOrEmpty(sqlOrgJedn))
						sqlOrgJedn = " AND " + sqlOrgJedn;
					if (!string.IsNullOrEmpty(sqlVcetVyloucFun))
						sqlVcetVyloucFun = " AND " + sqlVcetVyloucFun;
					if (!string.IsNullOrEmpty(sqlVcetOrgFunNadr))
						sqlVcetOrgFunNadr = " AND " + sqlVcetOrgFunNadr;
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// In this branch the date conditions check the function F, not the org unit
					// OJ.
					dCommand.CommandText = "SELECT F.* FROM idm_ors_funkce F, idm_ors_organizacni_jednotka OJ " +
						" WHERE (F.id_organizacni_jednotka = OJ.id_organizacni_jednotka and OJ.id_ovm =" + idOvm +
						" AND je_vedouci = 1)" + sqlOrgJedn + sqlVcetVyloucFun + sqlVcetOrgFunNadr +
						" AND F.platnost_od<=? AND F.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_funkce becomes a Business.Funkce after the optional id 0 entry.
						Business.Funkce novaFunk = new Business.Funkce(Convert.ToInt32(dtSeznam.Rows[i]["id_funkce"]));
						seznam.Add(novaFunk);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky funkcí", ex);
			}
		}

		/// <summary>
		/// Vrati seznam funkci dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam funkci z tabulky funkci.
		/// </returns>
		public static List<Business.Funkce> DejSeznamFunkci(bool zobrazitNeplatneZaznamy, int? idOvm, int? idOrgJednotka, int? idFunkceNadr,
			int? idFunkceVyloucena, bool vcetneNezarazeni = true)
		{
			if (idOvm == null)
				return null;

			string sqlOrgJedn = null, sqlVcetOrgFunNadr = null, sqlVcetVyloucFun = null;

			try
			{
				List<Business.Funkce> seznam = new List<Business.Funkce>();

				if (vcetneNezarazeni)
				{
					Business.Funkce firstRow = new Business.Funkce();
					firstRow._idFunkce = 0;
					firstRow.Nazev = "-- nemá nadřízenou funkci --";
					seznam.Add(firstRow);
				}

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				dCommand.CommandText = "SELECT F.* FROM idm_ors_funkce F, idm_ors_organizacni_jednotka OJ " +
					" WHERE (F.id_organizacni_jednotka = OJ.id_organizacni_jednotka and OJ.id_ovm =" + idOvm + ")";
				// Four optional filters are built here; each null parameter leaves its fragment
				// null, and it then adds nothing to the text.
				sqlOrgJedn = idOrgJednotka == null ? null : " (F.id_organizacni_jednotka = " + idOrgJednotka + ")";
				string sqlVyloucenaFunkce = " (id_funkce != " + idFunkceVyloucena + ") AND (id_funkce_nadr != " + idFunkceVyloucena + ")";
				sqlVcetVyloucFun = idFunkceVyloucena == null ? null : sqlVyloucenaFunkce;
				// For example, idFunkceNadr 4 gives " (id_funkce_nadr = 4)", the functions
				// directly under function 4.
				sqlVcetOrgFunNadr = idFunkceNadr == null ? null : " (id_funkce_nadr = " + idFunkceNadr + ")";
				if (zobrazitNeplatneZaznamy)
				{
					if (!string.IsNullOrEmpty(sqlOrgJedn))
						sqlOrgJedn = " AND " + sqlOrgJedn;
					if (!string.IsNullOrEmpty(sqlVcetVyloucFun))
						sqlVcetVyloucFun = " AND " + sqlVcetVyloucFun;
					if (!string.IsNullOrEmpty(sqlVcetOrgFunNadr))
						sqlVcetOrgFunNadr = " AND " + sqlVcetOrgFunNadr;
					// The text set before this if is replaced in both branches; every fragment
					// gets a leading " AND " after the closed join bracket.
					dCommand.CommandText = "SELECT F.* FROM idm_ors_funkce F, idm_ors_organizacni_jednotka OJ " +
						" WHERE (F.id_organizacni_jednotka = OJ.id_organizacni_jednotka and OJ.id_ovm =" + idOvm + ")" +
						sqlOrgJedn + sqlVcetVyloucFun + sqlVcetOrgFunNadr;
				}
				else
				{
					if (!string.IsNullOrEmpty(sqlOrgJedn))
						sqlOrgJedn = " AND " + sqlOrgJedn;
					if (!string.IsNullOrEmpty(sqlVcetVyloucFun))
						sqlVcetVyloucFun = " AND " + sqlVcetVyloucFun;
					if (!string.IsNullOrEmpty(sqlVcetOrgFunNadr))
						sqlVcetOrgFunNadr = " AND " + sqlVcetOrgFunNadr;
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// For idOvm 2 and idOrgJednotka 6 only, the result ends "... OJ.id_ovm =2) AND
					// (F.id_organizacni_jednotka = 6) AND F.platnost_od<=? AND F.platnost_do>=?".
					dCommand.CommandText = "SELECT F.* FROM idm_ors_funkce F, idm_ors_organizacni_jednotka OJ " +
						" WHERE (F.id_organizacni_jednotka = OJ.id_organizacni_jednotka and OJ.id_ovm =" + idOvm + ")" +
						sqlOrgJedn + sqlVcetVyloucFun + sqlVcetOrgFunNadr + " AND F.platnost_od<=? AND F.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_funkce becomes a Business.Funkce after the optional id 0 entry.
						Business.Funkce novaFunk = new Business.Funkce(Convert.ToInt32(dtSeznam.Rows[i]["id_funkce"]));
						seznam.Add(novaFunk);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky funkcí", ex);
			}
		}

		/// <summary>
		/// Vrati seznam funkci dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam funkci z tabulky funkci.
		/// </returns>
		public static List<Business.Funkce> DejSeznamFunkciZamestnance(bool zobrazitNeplatneZaznamy, int? idOvm, int? idOrgJednotka,
			int? idFunkceVyloucena, int? idZamestnanec, int? prirazenaFunkce)
		{
			if (idOvm == null)
				return null;

			try
			{
				List<Business.Funkce> seznam = new List<Business.Funkce>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				// Lists the OVM's functions that the employee does not yet hold in idm_ors_uvazek,
				// plus prirazenaFunkce, so a function already assigned stays in the list. Example:
				// idZamestnanec 17 and prirazenaFunkce 4 exclude the other functions of employee
				// 17 but keep function 4. Null values are formatted in as Defaults.DefaultInt.
				dCommand.CommandText = String.Format("SELECT F.* FROM idm_ors_funkce F INNER JOIN idm_ors_organizacni_jednotka OJ ON F.id_organizacni_jednotka = OJ.id_organizacni_jednotka WHERE OJ.id_ovm = {0} AND (F.id_funkce not in (select id_funkce from idm_ors_uvazek where id_zamestnanec = {1}) or F.id_funkce = {2})", idOvm,
					(idZamestnanec ?? Defaults.DefaultInt), (prirazenaFunkce ?? Defaults.DefaultInt));
				if (!zobrazitNeplatneZaznamy)
				{
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// The base text ends with the closing bracket of the OR group, so the date
					// filter joins with AND outside it and applies to both alternatives.
					dCommand.CommandText += " AND F.platnost_od<=? AND F.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_funkce becomes a Business.Funkce through its id constructor.
						Business.Funkce novaFunk = new Business.Funkce(Convert.ToInt32(dtSeznam.Rows[i]["id_funkce"]));
						seznam.Add(novaFunk);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky funkcí", ex);
			}
		}

		/// <summary>
		/// Vrati seznam funkci dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam funkci z tabulky funkci.
		/// </returns>
		public static List<Business.Funkce> DejSeznamFunkciProPovereniPusobnosti(int idOrgJednotka, int idOkruhPusobnosti,
			int? prirazenaFunkce, bool dejPodrizene)
		{
			try
			{
				List<Business.Funkce> seznam = new List<Business.Funkce>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;
				// The two date parameters are added once, before the loop, and stay on the same
				// command for every query it runs.
				DateTime datum = dataConn.getServerDateTime();

				dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
				dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;

				// orgJednotky holds a comma-separated id list used inside IN (...); it starts with
				// the single unit passed in.
				string orgJednotky = idOrgJednotka.ToString();
				// Walks the org unit tree one level per pass: it collects the functions of the
				// current level, then, when dejPodrizene is true, replaces orgJednotky with the
				// ids of the units whose parent is in the current list. With dejPodrizene false
				// the body runs exactly once.
				do
				{
					// Functions that already have a povereni row for this okruh are left out,
					// except prirazenaFunkce, whose own row is skipped by id_funkce != {2}; a null
					// prirazenaFunkce is formatted in as Defaults.DefaultInt.
					dCommand.CommandText = String.Format("SELECT f.* FROM idm_ors_funkce f WHERE id_organizacni_jednotka in ({0})"
						+ " AND id_funkce NOT IN (select id_funkce from idm_ors_povereni_pusobnosti where id_okruh_pusobnosti = {1} and id_funkce != {2}) AND f.platnost_od <=? AND f.platnost_do >=? ",
						orgJednotky, idOkruhPusobnosti, (prirazenaFunkce ?? Defaults.DefaultInt));

					DataTable dtSeznam = dataConn.GetData(dCommand);
					if (dtSeznam.Rows.Count > 0)
					{
						for (int i = 0; i < dtSeznam.Rows.Count; i++)
						{
							// The functions of each level are appended after those of the level
							// above, so the list is ordered by depth.
							Business.Funkce novaFunk = new Business.Funkce(Convert.ToInt32(dtSeznam.Rows[i]["id_funkce"]));
							seznam.Add(novaFunk);
						}
					}

					if (dejPodrizene)
					{
						// Finds the direct children of every unit in the current level; the nazev
						// column is selected but not read.
						dCommand.CommandText = String.Format("SELECT id_organizacni_jednotka, nazev FROM idm_ors_organizacni_jednotka OJ WHERE id_organizacni_jednotka_nadr in ({0})",
							orgJednotky);

						DataTable dt = dataConn.GetData(dCommand);
						// The list is reset before the children are added, so the next pass covers
						// only the new level.
						orgJednotky = String.Empty;
						if (dt.Rows.Count > 0)
						{
							for (int i = 0; i < dt.Rows.Count; i++)
							{
								orgJednotky += Convert.ToString(dt.Rows[i]["id_organizacni_jednotka"]);
								// Commas go between ids but not after the last; children 7 and 9
								// give "7,9". When no children are found, dejPodrizene becomes
								// false and the loop stops after this pass.
								orgJednotky += (i < dt.Rows.Count - 1) ? "," : String.Empty;
							}
						}
						else
							dejPodrizene = false;
					}
				}
				while (dejPodrizene);

				// The list is returned after the last level, possibly empty; no id 0 entry is
				// added.
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky funkcí", ex);
			}
		}

		/// <summary>
		/// Vrati seznam povereni pusobnosti dle vyfiltrovani parametrem.
		/// </summary>
		/// <returns>
		/// Vraci seznam povereni z tabulky povereni pusobnosti.
		/// </returns>
		public static List<Business.PovereniPusobnosti> DejSeznamPovereniPusobnosti(bool zobrazitNeplatneZaznamy, int okruhPusobnosti)
		{
			try
			{
				List<Business.PovereniPusobnosti> seznam = new List<Business.PovereniPusobnosti>();

				OleDbCommand dCommand = dataConn.GetNewCommand();
				dCommand.CommandType = CommandType.Text;

				// This overload differs from the earlier one by parameter order and filters by
				// okruh instead of OVM; the inner join with idm_ors_funkce drops povereni rows
				// whose id_funkce has no function row.
				dCommand.CommandText = String.Format("SELECT pp.* FROM idm_ors_povereni_pusobnosti pp INNER JOIN idm_ors_funkce f ON f.id_funkce = pp.id_funkce WHERE pp.id_okruh_pusobnosti = {0}", okruhPusobnosti);

				if (!zobrazitNeplatneZaznamy)
				{
					DateTime datum = dataConn.getServerDateTime();

					dCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
					dCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum.Date;
					// The base text ends in a WHERE condition, so the validity check on pp can be
					// appended with AND.
					dCommand.CommandText += " AND pp.platnost_od<=? AND pp.platnost_do>=?";
				}
				DataTable dtSeznam = dataConn.GetData(dCommand);
				if (dtSeznam.Rows.Count > 0)
				{
					for (int i = 0; i < dtSeznam.Rows.Count; i++)
					{
						// Each id_povereni_pusobnosti becomes a Business.PovereniPusobnosti
						// through its id constructor.
						Business.PovereniPusobnosti novePosPus = new Business.PovereniPusobnosti(Convert.ToInt32(
							dtSeznam.Rows[i]["id_povereni_pusobnosti"]));
						seznam.Add(novePosPus);
					}
				}
				return seznam;
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky pověření působnosti", ex);
			}
		}
		#endregion
	}
}
