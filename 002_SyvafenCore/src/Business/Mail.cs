/*
 * Loads, saves and deletes idm_mail rows, each holding a sender, a recipient list and the SMTP
 * settings used to send notices. Rows become Mail objects through Naplnit, called by the two
 * static list queries and by the constructor that takes an OVM id. Ulozit inserts when idMail
 * still holds Defaults.DefaultInt and updates otherwise. Recipients are stored as one column
 * joined with Defaults.JoinSeparator and split again on load, and the password is encrypted by
 * Crypto before writing and decrypted after reading. Commands use positional ? parameters, so
 * parameters must be added in the order of their placeholders.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Net.Mail;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.Core.Business
{
	public sealed class Mail
	{
		#region Gettery a Settery

		public int idMail { get; set; }
		public int? idOVM { get; set; }
		public string Odesilatel { get; set; }
		public List<string> Adresati { get; set; }
		public string SmtpServer { get; set; }
		public short SmtpPort { get; set; }
		public bool SmtpPouzitSitovePovereni { get; set; }
		public string PrihlasovaciJmeno { get; set; }
		public string PrihlasovaciHeslo { get; set; }
		public bool PosilatChyby { get; set; }

		/// <summary>
		/// Returns one Mail for each idm_mail row whose posilat_chyby flag is true, or an empty
		/// list when no row has it set.
		/// </summary>
		public static List<Mail> DatSeznamMailChyboveHlaseni()
		{
			List<Mail> seznam = new List<Mail>();

			DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

			using (OleDbCommand cmd = dc.GetNewCommand())
			{
				cmd.CommandText = "select * from idm_mail where posilat_chyby = ?";
				cmd.Parameters.Add("@posilatChyby", OleDbType.Boolean).Value = true;

				DataTable dt = dc.GetData(cmd);
				foreach (DataRow row in dt.Rows)
				{
					seznam.Add(new Mail(row));
				}
			}

			return seznam;
		}

		/// <summary>
		/// The joins return only mail rows of the OVM that owns the AIS with kodAis and that are
		/// subscribed to typUdalosti. The distinct keyword keeps a single copy of a mail row that
		/// the joins would otherwise repeat.
		/// </summary>
		public static List<Mail> DatSeznamMail(int kodAis, short typUdalosti, bool jeChybaWS)
		{
			List<Mail> seznam = new List<Mail>();

			DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

			using (OleDbCommand cmd = dc.GetNewCommand())
			{
                cmd.CommandText =
                    "select distinct idm_mail.* from idm_ovm " +
                    "join idm_ais on idm_ovm.id_ovm = idm_ais.id_ovm " +
                    "join idm_mail on idm_ovm.id_ovm = idm_mail.id_ovm " +
                    "join idm_mail_udalosti on idm_mail.id_mail = idm_mail_udalosti.id_mail " +
                    "where kod_ais = ? and typ_udalosti = ?";

				cmd.Parameters.Add("@kodAis", OleDbType.Integer).Value = kodAis;
				cmd.Parameters.Add("@typUdalosti", OleDbType.SmallInt).Value = typUdalosti;

				// The extra condition goes after the two existing placeholders, and its parameter
				// is added third to match. With jeChybaWS true no filter is added, so rows flagged
				// jen_chyby_ws are returned along with the rest.
				if (!jeChybaWS)
				{
					//nejsme v režimu výpadku WS - vynecháme adresy s volbou "Jen chyby WS"
					cmd.CommandText += " And jen_chyby_ws = ?";
					cmd.Parameters.Add("@jenChybyWS", OleDbType.Boolean).Value = false;
				}

				DataTable dt = dc.GetData(cmd);
				foreach (DataRow row in dt.Rows)
				{
					seznam.Add(new Mail(row));
				}
			}

			return seznam;
		}

		/// <summary>
		/// id_mail, smtp_port, smtp_pouzit_sitove_povereni and posilat_chyby are read through
		/// .Value, so a null in any of them throws InvalidOperationException.
		/// </summary>
		private void Naplnit(DataRow row)
		{
			Crypto crypto = new Crypto();

			idMail = DAKonverze.ToInt32(row, "id_mail").Value;
			idOVM = DAKonverze.ToInt32(row, "id_ovm");
			Odesilatel = DAKonverze.ToString(row, "odesilatel");
			Adresati = new List<string>();
			Adresati.Clear();
			// Reverses the join in cmdMail: a stored value of two addresses separated by
			// Defaults.JoinSeparator becomes a two-element list.
			string[] adresati = DAKonverze.ToString(row, "adresati").Split(new char[] { Defaults.JoinSeparator });
			foreach (string adresat in adresati)
			{
				Adresati.Add(adresat);
			}
			SmtpServer = DAKonverze.ToString(row, "smtp_server");
			SmtpPort = DAKonverze.ToShort(row, "smtp_port").Value;
			SmtpPouzitSitovePovereni = DAKonverze.ToBoolean(row, "smtp_pouzit_sitove_povereni").Value;
			PrihlasovaciJmeno = DAKonverze.ToString(row, "prihlasovaci_jmeno");
			// The column holds the value written by crypto.Crypt in cmdMail, so decrypting gives
			// back the plain password used for the SMTP login.
			PrihlasovaciHeslo = crypto.Decrypt(DAKonverze.ToString(row, "prihlasovaci_heslo"));
			PosilatChyby = DAKonverze.ToBoolean(row, "posilat_chyby").Value;
		}

		#endregion

		#region Implementace ukládání a aktualizace dat pro třídu Mail

		public void Ulozit()
		{
			DataConnector dc = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.IDM);
			// A Mail from the parameterless constructor, or from the OVM constructor when no row
			// matched, still has the default id here and is inserted.
			if (idMail == Defaults.DefaultInt)
			{
				try
				{
					using (OleDbCommand cmd = cmdMail(dc))
					{
						cmd.CommandText = "Insert Into idm_mail (id_ovm, odesilatel, adresati, smtp_server, smtp_port, smtp_pouzit_sitove_povereni, prihlasovaci_jmeno, prihlasovaci_heslo, posilat_chyby) Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
						// Storing the new identity means the next Ulozit on this object updates
						// the same row instead of inserting another.
						idMail = dc.GetIdentity(cmd);
					}
				}
				catch (Exception ex)
				{
					throw new DataException("Vložení dat do tabulky idm_mail se nezdařilo.", ex);
				}
			}
			else
			{
				using (OleDbCommand cmd = cmdMail(dc))
				{
					try
					{
						cmd.CommandText = "Update idm_mail Set id_ovm = ?, odesilatel = ?, adresati = ?, smtp_server = ?, smtp_port = ?, smtp_pouzit_sitove_povereni = ?, prihlasovaci_jmeno = ?, prihlasovaci_heslo = ?, posilat_chyby = ? Where id_mail = ?";
						// Added as the tenth parameter, after the nine from cmdMail, to fill the
						// Where placeholder at the end of the statement.
						cmd.Parameters.Add("@idMail", OleDbType.Integer).Value = idMail;
						dc.ExecuteNonQuery(cmd);
					}
					catch (Exception ex)
					{
						throw new DataException("Aktualizace dat v tabulce idm_mail se nezdařila.", ex);
					}
				}
			}
		}

		/// <summary>
		/// Adds the nine column parameters in the column order shared by the insert and the update.
		/// The caller sets CommandText and, for an update, adds the id last.
		/// </summary>
		private OleDbCommand cmdMail(DataConnector DataConnector)
		{
			Crypto crypto = new Crypto();

			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@idOVM", OleDbType.Integer).Value = idOVM;
			cmd.Parameters.Add("@odesilatel", OleDbType.VarChar, 50).Value = Odesilatel;
			List<string> adresati = new List<string>();
			foreach (string adresat in Adresati)
			{
				adresati.Add(adresat);
			}
			// Joins the list into one string so it fits the single adresati column, which Naplnit
			// splits again on load.
			cmd.Parameters.Add("@Adresati", OleDbType.VarChar, 250).Value = String.Join(Defaults.JoinSeparator.ToString(), adresati);
			cmd.Parameters.Add("@smtpServer", OleDbType.VarChar, 50).Value = SmtpServer;
			cmd.Parameters.Add("@smtpPort", OleDbType.SmallInt).Value = SmtpPort;
			cmd.Parameters.Add("@smtpPouzitSitovePovereni", OleDbType.Boolean).Value = SmtpPouzitSitovePovereni;
			cmd.Parameters.Add("@prihlasovaciJmeno", OleDbType.VarChar, 50).Value = PrihlasovaciJmeno;
			cmd.Parameters.Add("@prihlasovaciHeslo", OleDbType.VarChar, 50).Value = crypto.Crypt(PrihlasovaciHeslo);
			cmd.Parameters.Add("@posilatChyby", OleDbType.Boolean).Value = PosilatChyby;
			return cmd;
		}

		#endregion

		#region Implementace mazání pro třídu Mail

		public void Smazat()
		{
			Smazat(idMail);
		}

		/// <summary>
		/// The object keeps its property values, idMail included, after its row is deleted. Any
		/// failure is wrapped in DataException together with the id.
		/// </summary>
		private void Smazat(int idMail)
		{
			try
			{
				DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
				using (OleDbCommand cmd = dc.GetNewCommand())
				{
					cmd.CommandText = "Delete From idm_mail Where id_mail = ?";
					cmd.Parameters.Add("@idMail", OleDbType.Integer).Value = idMail;
					dc.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky idm_mail pro idMail = " + idMail, ex);
			}
		}

		#endregion

		#region Konstruktory a pomocné metody

		/// <summary>
		/// Every constructor calls this to set an empty recipient list, the unsaved-id marker and
		/// SMTP port 25.
		/// </summary>
		private void Inicializace()
		{
			Adresati = new List<string>();
			idMail = Defaults.DefaultInt;
			SmtpPort = 25;
		}

		public Mail()
		{
			Inicializace();
		}

		/// <summary>
		/// Only the first matching row is loaded. With no match the object keeps the defaults from
		/// Inicializace, so a later Ulozit inserts a new row.
		/// </summary>
		public Mail(int extIdOvm)
		{
			Inicializace();
			try
			{
				DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
				using (OleDbCommand cmd = dc.GetNewCommand())
				{
					cmd.CommandText = "select * from idm_mail where id_ovm = ?";
					cmd.Parameters.Add("@id_ovm", OleDbType.Integer).Value = extIdOvm;
					DataTable dt = dc.GetData(cmd);

					if (dt.Rows.Count > 0)
						Naplnit(dt.Rows[0]);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při získání dat z tabulky idm_mail pro idOvm = " + extIdOvm, ex);
			}
		}

		private Mail(DataRow row)
		{
			Inicializace();
			Naplnit(row);
		}

		#endregion
	}
}
