/*
 * Stores the links between a mail record and an event type in idm_mail_udalosti, the table that
 * Mail.DatSeznamMail joins on. cmdMailUdalosti adds IdMail and TypUdalosti as the first positional
 * parameters. Ulozit inserts while IdMailUdalosti still holds the Defaults.DefaultInt set by the
 * constructor and updates otherwise. Smazat deletes by IdMailUdalosti.
 */
using System;
using System.Data;
using System.Net.Mail;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.Core.Business
{
	public sealed class MailUdalosti
	{
		#region Gettery a Settery

		public int IdMailUdalosti { get; set; }
		public int IdMail { get; set; }
		public short TypUdalosti { get; set; }

		private OleDbCommand cmdMailUdalosti(DataConnector DataConnector)
		{
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@idMail", OleDbType.Integer).Value = IdMail;
			cmd.Parameters.Add("@typUdalosti", OleDbType.SmallInt).Value = TypUdalosti;
			return cmd;
		}

		/// <summary>
		/// All three columns are read through .Value, so a null in any of them throws
		/// InvalidOperationException.
		/// </summary>
		private void naplnit(DataRow row)
		{
			IdMailUdalosti = DAKonverze.ToInt32(row, "id_mail_udalosti").Value;
			IdMail = DAKonverze.ToInt32(row, "id_mail").Value;
			TypUdalosti = DAKonverze.ToShort(row, "typ_udalosti").Value;
		}

		#endregion

		#region Implementace ukládání a aktualizace dat pro třídu MailUdalosti

		public void Ulozit()
		{
			DataConnector dc = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.IDM);
			// The command is built before the branch because the insert and the update both begin
			// with the same two parameters, in the order id_mail, typ_udalosti.
			using (OleDbCommand cmd = cmdMailUdalosti(dc))
			{
				if (IdMailUdalosti == Defaults.DefaultInt)
				{
					try
					{
						cmd.CommandText = "Insert Into idm_mail_udalosti (id_mail, typ_udalosti) Values (?, ?)";
						// Keeping the new identity means a later Ulozit updates this row rather
						// than inserting a second one.
						IdMailUdalosti = dc.GetIdentity(cmd);
					}
					catch (Exception ex)
					{
						throw new DataException("Vložení dat do tabulky idm_mail_udalosti se nezdařilo.", ex);
					}
				}
				else
				{
					try
					{
						cmd.CommandText = "Update idm_mail_udalosti Set id_mail = ?, typ_udalosti = ? Where id_mail_udalosti = ?";
						// Added third so that it fills the Where placeholder after the two Set
						// values.
						cmd.Parameters.Add("@áidMailudalosti", OleDbType.Integer).Value = IdMailUdalosti;
						dc.ExecuteNonQuery(cmd);
					}
					catch (Exception ex)
					{
						throw new DataException("Aktualizace dat v tabulce idm_mail_udalosti se nezdařila.", ex);
					}
				}
			}
		}

		#endregion

		#region Implementace mazání pro třídu MailUdalosti

		public void Smazat()
		{
			try
			{
				DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
				using (OleDbCommand cmd = dc.GetNewCommand())
				{
					cmd.CommandText = "Delete From idm_mail_udalosti Where id_mail_udalosti = ?";
					cmd.Parameters.Add("@idMailUdalosti", OleDbType.Integer).Value = IdMailUdalosti;
					dc.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky idm_mail_udalosti pro idMailUdalosti = " + IdMailUdalosti, ex);
			}
		}

		#endregion

		#region Konstruktory a pomocné metody

		/// <summary>
		/// TypUdalosti is left at 0 until it is set.
		/// </summary>
		public MailUdalosti()
		{
			IdMail = Defaults.DefaultInt;
			IdMailUdalosti = Defaults.DefaultInt;
		}

		#endregion
	}
}
