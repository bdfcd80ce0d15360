using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Data;
using System.Net;
using System.Net.Mail;
using System.Text;

namespace Syvafen.Fenix.Security
{
	public sealed class SmtpMail
	{
		#region fields
		private const string JOIN_SEPARATOR = "#";

		private List<string> _Adresati;
		private string _prihlasovaciHeslo = string.Empty;
		#endregion

		#region constructors
		/// <summary>
		/// Generic constructor.
		/// </summary>
		public SmtpMail()
		{
			Inicializace();
		}

		/// <summary>
		/// Loads data from database.
		/// </summary>
		/// <param name="id_mail_str">Mail identification</param>
		private SmtpMail(string id_mail_str)
		{
			Inicializace();

			int id_mail;
			if (int.TryParse(id_mail_str, out id_mail))
			{
				Naplnit(id_mail);
			}
		}
		#endregion

		#region properties
		/// <summary>
		/// Primární klíč v databázi.
		/// </summary>
		public int idMail { get; set; }

		/// <summary>
		/// E-mail odesílatele.
		/// </summary>
		public string Odesilatel { get; set; }

		/// <summary>
		/// E-maily adresátů.
		/// </summary>
		public string[] Adresati
		{
            get
            {
                return _Adresati.ToArray();
            }
		}

		/// <summary>
		/// Příodá nového adresáta do seznamu adresátů.
		/// </summary>
		/// <param name="adresat">E-mail adresáta.</param>
		public void PridejAdresata(string adresat)
		{
			_Adresati.Add(adresat);
		}

		/// <summary>
		/// Vymaže seznam adresátů.
		/// </summary>
		public void VymazAdresaty()
		{
			_Adresati.Clear();
		}

		/// <summary>
		/// Odebere adresáta ze seznamu adresátů.
		/// </summary>
		/// <param name="adresat">E-mail adresáta.</param>
		public void OdeberAdresata(string adresat)
		{
			_Adresati.Remove(adresat);
		}

		/// <summary>
		/// SMTP server.
		/// </summary>
		public string SmtpServer { get; set; }

        /// <summary>
        /// SMTP port.
        /// </summary>
        public short SmtpPort { get; set; }

		/// <summary>
		/// Používat síťové ověření (Windows authentification) při autentifikaci na SMTP serveru.
		/// </summary>
		public bool SmtpSitovePovereni { get; set; }

		/// <summary>
		/// Povolit ověřování SSL při autentifikaci na SMTP serveru.
		/// </summary>
		public bool SmtpSsl { get; set; }

		/// <summary>
		/// Uživatelské jméno SMTP ověřování.
		/// </summary>
		public string PrihlasovaciJmeno { get; set; }

		/// <summary>
		/// Heslo SMTP ověřování.
		/// </summary>
		internal string PrihlasovaciHeslo
		{
			get { return _prihlasovaciHeslo; }
			set { _prihlasovaciHeslo = value; }
		}
		#endregion

		#region public methods
		/// <summary>
		/// Fills in record data.
		/// </summary>
		/// <param name="id_mail">Mail id.</param>
		public void Naplnit(int id_mail)
		{
			bool bDefaultni = true;

			using (OleDbConnection objConn = new OleDbConnection(Connection.ConnectionString))
			{
				objConn.Open();

				using (OleDbCommand objCmd = new OleDbCommand("SELECT COUNT(*) AS found FROM sau_mail WHERE id_mail = ?", objConn))
				{
					objCmd.Parameters.Add(new OleDbParameter("id_mail", OleDbType.Integer)).Value = id_mail;

					object objResult = objCmd.ExecuteScalar();
					if (objResult != null)
					{
						bDefaultni = (int)objResult == 0;
					}
				}

				if (bDefaultni == true)
				{
					idMail = id_mail;
					Odesilatel = string.Empty;
					_Adresati = new List<string>();
					_Adresati.Clear();
					SmtpServer = string.Empty;
					SmtpPort = 0;
					SmtpSitovePovereni = false;
					SmtpSsl = false;
					PrihlasovaciJmeno = string.Empty;
					_prihlasovaciHeslo = string.Empty;
				}
				else
				{
					using (OleDbCommand objCmd = new OleDbCommand("SELECT id_mail, odesilatel, adresati, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, prihlasovaci_heslo FROM sau_mail WHERE id_mail = ?", objConn))
					{
						objCmd.Parameters.Add("@idMail", OleDbType.Integer).Value = id_mail;
						using (OleDbDataReader objReader = objCmd.ExecuteReader())
						{
							while (objReader.Read())
							{
								idMail = Convert.ToInt32(objReader[0]);
								Odesilatel = Convert.ToString(objReader[1]);
								_Adresati = new List<string>();
								_Adresati.Clear();
								foreach (string odesilatel in Convert.ToString(objReader[2]).Split(JOIN_SEPARATOR.ToCharArray(), StringSplitOptions.RemoveEmptyEntries))
								{
									_Adresati.Add(odesilatel);
								}
								SmtpServer = Convert.ToString(objReader[3]);
                                SmtpPort = Convert.ToInt16(objReader[4]);
								SmtpSitovePovereni = Convert.ToBoolean(objReader[5]);
								SmtpSsl = Convert.ToBoolean(objReader[6]);
								PrihlasovaciJmeno = Convert.ToString(objReader[7]);
								_prihlasovaciHeslo = Convert.ToString(objReader[8]);
							}
						}
					}
				}

				objConn.Close();
			}
		}

		/// <summary>
		/// Vrací aktuální nastavení ověřovacího hesla v podobě textového řetězce.
		/// </summary>
		/// <returns>Ověřovací heslo.</returns>
		public string DejPrihlasovaciHeslo()
		{
			Crypto objCrypt = new Crypto();
			return DejPrihlasovaciHeslo(objCrypt);
		}

		/// <summary>
		/// Vrací aktuální nastavení ověřovacího hesla v podobě textového řetězce.
		/// Celá režie šifrování a dešifrování je zadána v byte.
		/// </summary>
		/// <returns>Ověřovací heslo.</returns>
		public string DejPrihlasovaciHeslo(byte[] key)
		{
			Crypto objCrypt = new Crypto(key);
			return DejPrihlasovaciHeslo(objCrypt);
		}

		private string DejPrihlasovaciHeslo(Crypto objCrypt)
		{
			if (String.IsNullOrEmpty(_prihlasovaciHeslo))
			{
				return null;
			}
			else
			{
				return objCrypt.Decrypt(_prihlasovaciHeslo);
			}
		}

		/// <summary>
		/// Nastaví ověřovací heslo kryté defaultním single key.
		/// </summary>
		/// <param name="heslo">Heslo, které se má používat pro ověřování.</param>
		public void ZapisPrihlasovaciHeslo(string heslo)
		{
			Crypto objCrypt = new Crypto();
			ZapisPrihlasovaciHeslo(heslo, objCrypt);
		}

		/// <summary>
		/// Nastaví ověřovací heslo krytého zadaným single key.
		/// </summary>
		/// <param name="heslo">Heslo, které se má používat pro ověřování.</param>
		/// <param name="key">Klíč jako byte array.</param>
		public void ZapisPrihlasovaciHeslo(string heslo, byte[] key)
		{
			Crypto objCrypt = new Crypto(key);
			ZapisPrihlasovaciHeslo(heslo, objCrypt);
		}

		private void ZapisPrihlasovaciHeslo(string heslo, Crypto objCrypt)
		{
			_prihlasovaciHeslo = objCrypt.Crypt(heslo);
		}

		/// <summary>
		/// Saves mail data.
		/// </summary>
		public void Ulozit()
		{
			OleDbTransaction objTransaction = null;
			try
			{
				using (OleDbConnection objConn = new OleDbConnection(Connection.ConnectionString))
				{
					objConn.Open();
					objTransaction = objConn.BeginTransaction(IsolationLevel.ReadCommitted);
					if (idMail == 0)
					{
						idMail = Data.GetNextID("sau_mail", "id_mail", objConn, objTransaction);
					}

					using (OleDbCommand objCmd = new OleDbCommand("SELECT COUNT(*) AS found FROM sau_mail WHERE id_mail = ?", objConn, objTransaction))
					{
						objCmd.Parameters.Add(new OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail;

						if ((int)objCmd.ExecuteScalar() > 0)
						{
							objCmd.CommandText = "UPDATE sau_mail SET odesilatel = ?, adresati = ?, smtp_server = ?, smtp_port = ?, smtp_sitove_povereni = ?, smtp_ssl = ?, prihlasovaci_jmeno = ?, prihlasovaci_heslo = ? WHERE id_mail = ?";
							OleDbCommand cmdUpdate = objCmd;
							cmdMail(ref cmdUpdate);
						}
						else
						{
							objCmd.CommandText = "INSERT INTO sau_mail(odesilatel, adresati, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, prihlasovaci_heslo, id_mail) VALUES(?,?,?,?,?,?,?,?,?)";
							OleDbCommand cmdInsert = objCmd;
							cmdMail(ref cmdInsert);
						}
						objCmd.ExecuteNonQuery();
						objTransaction.Commit();
					}

					objConn.Close();
				}
			}
			catch (Exception exc)
			{
				throw new Exception("Nastala chyba při pokusu o uložení zázmanu e-mailu" + Environment.NewLine + exc.Message, exc);
			}
		}

		private void cmdMail(ref OleDbCommand objCmd)
		{
			objCmd.Parameters.Clear();
			objCmd.Parameters.Add("@odesilatel", OleDbType.VarChar, 50).Value = Odesilatel;

			List<string> list = new List<string>();
			foreach (string adresat in _Adresati)
			{
				list.Add(adresat);
			}
			objCmd.Parameters.Add("@Adresati", OleDbType.VarChar, 250).Value = string.Join(JOIN_SEPARATOR, list);

			objCmd.Parameters.Add("@smtpServer", OleDbType.VarChar, 50).Value = SmtpServer;
            objCmd.Parameters.Add("@smtpPort", OleDbType.SmallInt).Value = SmtpPort;
			objCmd.Parameters.Add("@smtpPouzitSitovePovereni", OleDbType.Boolean).Value = SmtpSitovePovereni;
			objCmd.Parameters.Add("@smtpSsl", OleDbType.Boolean).Value = SmtpSsl;
			objCmd.Parameters.Add("@prihlasovaciJmeno", OleDbType.VarChar, 50).Value = PrihlasovaciJmeno;
			objCmd.Parameters.Add("@prihlasovaciHeslo", OleDbType.VarChar, 50).Value = _prihlasovaciHeslo;

			objCmd.Parameters.Add(new OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail;
		}

		/// <summary>
		/// Smaže e-mail.
		/// </summary>
		public void Smazat()
		{
			Smazat(idMail);
		}

		/// <summary>
		/// Smaže e-mail, který je určen zadaným idMail
		/// </summary>
		/// <param name="idMail">idMail záznamu v tabulce sau_mail</param>
		public void Smazat(int idMail)
		{
			try
			{
				using (OleDbConnection objConn = new OleDbConnection(Connection.ConnectionString))
				{
					objConn.Open();
					using (OleDbCommand objCmd = new OleDbCommand("DELETE FROM sau_mail WHERE id_mail = ?", objConn))
					{
						objCmd.Parameters.Add(new OleDbParameter("id_mail", OleDbType.Integer)).Value = idMail;
						objCmd.ExecuteNonQuery();
					}
					objConn.Close();
				}
			}
			catch (Exception exc)
			{
				throw new Exception("Nastala chyba při pokusu o vymazání záznamu e-mailu z tabulky sau_mail pro idMail = " + idMail.ToString(), exc);
			}
		}

		/// <summary>
		/// Odešle zprávu na adresáty zadané v kolekci Adresati.
		/// </summary>
		/// <param name="Zprava">Text odesílané pošty.</param>
        /// <param name="predmetZpravy">Predmet mailové zprávy.</param>
        public void OdesliMail(string Zprava, string predmetZpravy)
		{
            InternalTools.SetSecurityProtocols();

            try
			{
				using (SmtpClient objSmtpClient = new SmtpClient())
				{
					objSmtpClient.Host = SmtpServer;
                    objSmtpClient.Port = SmtpPort;
					objSmtpClient.EnableSsl = SmtpSsl;
					if (SmtpSitovePovereni == true)
					{
						objSmtpClient.Credentials = CredentialCache.DefaultNetworkCredentials;
					}
					else
					{
						objSmtpClient.Credentials = new NetworkCredential(PrihlasovaciJmeno, DejPrihlasovaciHeslo());
					}

					using (MailMessage objMailMessage = new MailMessage())
					{
						objMailMessage.IsBodyHtml = false;
						objMailMessage.From = new MailAddress(Odesilatel, Odesilatel, Encoding.UTF8);
						foreach (string adresat in Adresati)
						{
							objMailMessage.To.Add(new MailAddress(adresat, adresat, Encoding.UTF8));
						}

						objMailMessage.Body = Zprava;
						objMailMessage.BodyEncoding = Encoding.UTF8;

						objMailMessage.Subject = predmetZpravy;
						objMailMessage.SubjectEncoding = Encoding.UTF8;

                        objSmtpClient.Send(objMailMessage);
					}
				}
			}
			catch (Exception exc)
			{
				throw exc;
			}
		}
		#endregion

		#region private methods
		private void Inicializace()
		{
			_Adresati = new List<string>();
			idMail = 0;
            SmtpPort = 25;
		}
		#endregion
	}
}
