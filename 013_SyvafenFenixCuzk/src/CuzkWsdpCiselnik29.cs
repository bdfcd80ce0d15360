/*
 * Wraps the CÚZK WSDP ciselnik29 status call for COM clients. Initialize must run first: it checks
 * and stores the user name and password that StavSluzby copies into each new client, and it
 * switches the process to TLS 1.2. StavSluzby opens a fresh client for one stavWS call, turns the
 * reply into text lines in Message and always tries to close the client afterwards.
 */
using System;
using System.Net;
using System.ServiceModel;
using System.Text;
using Syvafen.Fenix.Cuzk.Core.Constans;
using Syvafen.Fenix.Cuzk.WSCuzkCiselnik29;

namespace Syvafen.Fenix.Cuzk
{
	/// <summary>
	/// Třída se wrap.metodami pro komunikaci s WS CÚZK - pomocí WS WSDP ciselnik29.
	/// </summary>
	/// <remarks>Verze 1.0.1</remarks>
	/// <pre>
	/// <b>Historie:</b>
	/// 04.09.2017	- Verze 10.11.2 - Vzniklí projektu pro 29-ciselnik.
	/// </pre>
	[System.Runtime.InteropServices.ComVisible(true),
		System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None),
		System.Runtime.InteropServices.ComSourceInterfaces(typeof(ICuzkWsdpCiselnik29)),
		System.Runtime.InteropServices.Guid("3B3DBFAD-BCC2-49EE-83D0-A725451A5677")]
	public class CuzkWsdpCiselnik29 : ICuzkWsdpCiselnik29
	{
		/// <summary>jméno uživatele pro WSDP v textG</summary>
		private string jmeno = ConstantsFxI.DefaultString;
		/// <summary>heslo uživatele pro WSDP v textG</summary>
		private string heslo = ConstantsFxI.DefaultString;

		/// <summary>
		/// Konstruktor třídy.
		/// Pouze nastaví default. hodnoty pro komunikaci s WS CÚZK.
		/// </summary>
		public CuzkWsdpCiselnik29()
		{
		}

		public bool Initialize(string Jmeno, string Heslo)
		{
			// Null or empty credentials throw ArgumentNullException before anything is stored, so
			// a rejected call keeps the previously stored values.
			if (string.IsNullOrEmpty(Jmeno))
				throw new ArgumentNullException("Jmeno");
			if (string.IsNullOrEmpty(Heslo))
				throw new ArgumentNullException("Heslo");

			jmeno = Jmeno;
			heslo = Heslo;

			// ServicePointManager.SecurityProtocol is process-wide, so this limits every later
			// HTTPS connection in the process to TLS 1.2, not only this service.
			ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

			return true;
		}

		/// <summary>
		/// Returns true whenever the call completes; service or network exceptions reach the caller
		/// unchanged and Message is then left as it was.
		/// </summary>
		public bool StavSluzby(ref string Message)
		{
			StringBuilder builder = new StringBuilder();
			StavWSResponseType response = null; 
			ciselnikClient client = null;
			try
			{
				client = new ciselnikClient();
				client.ClientCredentials.UserName.UserName = jmeno;
				client.ClientCredentials.UserName.Password = heslo;

				//order rq
				StavWSRequestType1 request = new StavWSRequestType1();
				response = client.stavWS(request);
				foreach (ZpravaServeruType varItem in response.vysledek)
				{
					// Each server message becomes one line of code, level and text separated by
					// three spaces.
					builder = builder.AppendLine(varItem.kod + "   " + varItem.uroven.ToString() + "   " + varItem.Value);
				}

				if (response.stavSluzby != null)
				{
					// The login, version and processing-date line is added only when the reply
					// flags the processing date as present.
					if (response.stavSluzby.zpracovanoSpecified == true)
					{
						builder = builder.AppendLine("Login:" + response.stavSluzby.prihlasovaciJmeno + "   Verze služby:" + response.stavSluzby.verze + "   Datum zpracování WS:" + response.stavSluzby.zpracovano + Environment.NewLine);
					}
				}
				

				Message = builder.ToString();
				return true;
			}
			catch (Exception ex)
			{
				throw;
			}
			finally
			{
				// Exceptions from Close, for example on a faulted channel, are swallowed so they
				// cannot replace the return value or an exception already in flight.
				try
				{
					if (client != null)
					{
						if (client.State != CommunicationState.Closed)
						{
							client.Close();
						}
					}
				}
				catch (Exception ex)
				{
				}
			}
		}
	}
}
