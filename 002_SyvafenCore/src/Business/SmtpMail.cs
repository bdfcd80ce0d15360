/*
 * Sends plain-text notice e-mails using the SMTP settings and recipients held in Mail objects. The
 * three bulk methods get their list from Mail and send one message per entry through odesliMail.
 * They write any exception to Trace instead of passing it on. OdeslatMail sends a single given
 * Mail and lets exceptions reach the caller.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Mail;
using System.Text;
using System.Diagnostics;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using Syvafen.Core;

namespace Syvafen.Core.Business
{
	public sealed class SmtpMail
	{
		public static void OdesliMailyChyboveHlaseni(string zprava, string predmetZpravy)
		{
			try
			{
				//Odesílá chybové hlášení na adresy u nich je zaškrtnuto "chyby"
				//Vždy odesílá maily z každého OVM zvlášť
				List<Mail> mailList = Mail.DatSeznamMailChyboveHlaseni();
				// The try block wraps the whole loop, so an exception while sending one entry
				// skips all the entries after it and is only written to the trace log.
				foreach (Mail mail in mailList)
				{
					odesliMail(mail, zprava, predmetZpravy);
				}
			}
			catch (Exception ex)
			{
				Trace.TraceError(ex.ToString());
			}
		}

		public static void OdesliMailyChybaWS(int kodAis, string zprava, string predmetZpravy, short typUdalosti)
		{
			try
			{
				//Odesílá krátké chybové/informativní hlášení na adresy pro typ události chyba WS
				List<Mail> mailList = Mail.DatSeznamMail(kodAis, typUdalosti, true);
				foreach (Mail mail in mailList)
				{
					odesliMail(mail, zprava, predmetZpravy);
				}
			}
			catch (Exception ex)
			{
				Trace.TraceError(ex.ToString());
			}
		}

		public static void OdesliMaily(int kodAis, string zprava, string predmetZpravy, short typUdalosti)
		{
			try
			{
				//Odesílá krátké chybové/informativní hlášení na adresy pro všechny typy událostí s výjimkou chyby WS
				List<Mail> mailList = Mail.DatSeznamMail(kodAis, typUdalosti, false);
				foreach (Mail mail in mailList)
				{
					odesliMail(mail, zprava, predmetZpravy);
				}
			}
			catch (Exception ex)
			{
				Trace.TraceError(ex.ToString());
			}
		}

		public static void OdeslatMail(Mail mailExterni, string zprava, string predmetZpravy)
		{
			try
			{
				odesliMail(mailExterni, zprava, predmetZpravy);
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}

		private static void odesliMail(Mail mail, string zprava, string predmetZpravy)
		{
			try
			{
				using (SmtpClient client = new SmtpClient())
				{
					client.Host = mail.SmtpServer;
					client.Port = mail.SmtpPort;
					// When network credentials are used, the login name and password stored in the
					// Mail are ignored.
					if (mail.SmtpPouzitSitovePovereni)
						client.Credentials = CredentialCache.DefaultNetworkCredentials;
					else
						client.Credentials = new NetworkCredential(mail.PrihlasovaciJmeno, mail.PrihlasovaciHeslo);

					using (MailMessage mess = new MailMessage())
					{
						mess.IsBodyHtml = false;
						//odesílající
						mess.From = new MailAddress(mail.Odesilatel, mail.Odesilatel, Encoding.UTF8);
						//komu
						foreach (string adresat in mail.Adresati)
						{
							// Each address in Adresati goes on the To line with the address itself
							// as display name, so a single message reaches all of them.
							mess.To.Add(new MailAddress(adresat, adresat, Encoding.UTF8));
						}
						//text zprávy + kódování
						mess.Body = zprava;
						mess.BodyEncoding = Encoding.UTF8;
						//subjekt + kódování
						mess.Subject = predmetZpravy;
						mess.SubjectEncoding = Encoding.UTF8;
						//odeslaní pošty
						client.Send(mess);
					}
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}
	}
}
