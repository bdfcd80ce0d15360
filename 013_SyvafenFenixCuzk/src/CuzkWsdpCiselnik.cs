using System;
using System.Linq;
using System.Net;
using System.ServiceModel;
using Syvafen.Fenix.Cuzk.Core.Constans;
using Syvafen.Fenix.Cuzk.Data;
using Syvafen.Fenix.Cuzk.WSCzukCiselnik;

namespace Syvafen.Fenix.Cuzk
{
	/// <summary>
	/// Třída se wrap.metodami pro komunikaci s WS CÚZK - pomocí WS WSDP ciselnik.
	/// </summary>
	/// <remarks>Verze 1.0.1</remarks>
	/// <pre>
	/// <b>Historie:</b>
	/// 06.06.2013 - Verze 1.0.0 - Převzato z projektu CzukWsdp
	/// 09.12.2014 - 1.0.2 - fixování verze protokolu na TLS 1.2
	///	15.09.2016	- 10.11.0	- Zrušení objektu .NET WSDP SlidingLog
	/// </pre>
	[System.Runtime.InteropServices.ComVisible(true),
		System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None),
		System.Runtime.InteropServices.ComSourceInterfaces(typeof(ICuzkWsdpCiselnik)),
		System.Runtime.InteropServices.Guid("25109D1E-A26B-4FAF-A352-87AEF3F958BE")]

	public class CuzkWsdpCiselnik : ICuzkWsdpCiselnik
	{
		private bool data;
		private CMLogWS cmLogWS;
		private DBData dbData;

		/// <summary>jméno uživatele pro WSDP v textG</summary>
		private string jmeno = ConstantsFxI.DefaultString;
		/// <summary>heslo uživatele pro WSDP v textG</summary>
		private string heslo = ConstantsFxI.DefaultString;
		/// <summary>id apl. systému pro zpracování logu</summary>
		private int aplSystem = ConstantsFxI.DefaultInteger;
		/// <summary>zkr. apl. systému pro zpracování logu</summary>
		private string aplZkratka = ConstantsFxI.DefaultString;
		/// <summary>účel dotazu pro zpracování logu</summary>
		private string ucel = ConstantsFxI.DefaultString;
		/// <summary>identifikace dotazu pro zpracování logu</summary>
		private string klic = ConstantsFxI.DefaultString;
		/// <summary>id WS pro zpracování logu</summary>
		private int wsSystem = ConstantsFxI.DefaultInteger;
		/// <summary>název WS pro zpracování logu</summary>
		private string wsNazev = ConstantsFxI.DefaultString;
		/// <summary>poznmánka pro zpracování logu</summary>
		private string pozn = ConstantsFxI.DefaultString;
		/// <summary>jméno přihlášeného uživatel Win pro zpracování logu</summary>
		private string jmenoUziv = ConstantsFxI.DefaultString;
		/// <summary>log. jméno přihlášeného uživatele pro zpracování logu</summary>
		private string loginUziv = ConstantsFxI.DefaultString;

		/// <summary>
		/// Konstruktor třídy.
		/// Pouze nastaví default. hodnoty pro komunikaci s WS CÚZK.
		/// </summary>
		public CuzkWsdpCiselnik()
		{
		}

		/// <summary>
		/// Stores the WSDP credentials and forces TLS 1.2; returns true or throws
		/// ArgumentNullException, so it must run before any call, which otherwise sends the default
		/// strings as credentials.
		/// </summary>
		public bool Initialize(string Jmeno, string Heslo)
		{
			if (string.IsNullOrEmpty(Jmeno))
				throw new ArgumentNullException("Jmeno");
			if (string.IsNullOrEmpty(Heslo))
				throw new ArgumentNullException("Heslo");

			jmeno = Jmeno;
			heslo = Heslo;
			
			// Sets the process-wide ServicePointManager protocol, so it affects every other HTTPS
			// connection made in the same process, not only this client.
			ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

			return true;
		}

		/// <summary>
		/// Metoda pro zavolání WS pro načtení seznamu účelů.
		/// </summary>
		/// <returns>Odpověď WS z NRP pro "Účely".</returns>
		public SeznamUceluResponseType SeznamUcelu()
		{
			// Each call builds, uses and closes its own WCF client, so no channel state carries
			// over between calls.
			ciselnikClient client = null;
			try
			{
				client = new ciselnikClient();
				client.ClientCredentials.UserName.UserName = jmeno;
				client.ClientCredentials.UserName.Password = heslo;

				//order rq
				SeznamUceluRequestType request = new SeznamUceluRequestType();
				return client.seznamUcelu(request);
			}
			catch (Exception ex)
			{
				throw;
			}
			finally
			{
				try
				{
					if (client != null)
					{
						// Close on a Faulted channel throws; the empty catch below swallows that
						// so the original exception from the try block is the one that reaches the
						// caller.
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

		/// <summary>
		/// Returns the number of purposes, or -1 when the response has no ucel list, and puts the
		/// first server message into Message as "level|code|text".
		/// </summary>
		public int SeznamUceluTestWSDP(ref string Message)
		{
			SeznamUceluResponseType response = null;
			int count = -1;
			ciselnikClient client = null;
			try
			{
				client = new ciselnikClient();
				client.ClientCredentials.UserName.UserName = jmeno;
				client.ClientCredentials.UserName.Password = heslo;

				//order rq
				SeznamUceluRequestType request = new SeznamUceluRequestType();
				response = client.seznamUcelu(request);
				if (response.ucel != null)
				{
					count = response.ucel.Count();
				}

				// Assumes vysledek holds at least one entry; an empty or null array throws here
				// after count was already computed.
				Message = response.vysledek[0].uroven.ToString() + "|" +
					response.vysledek[0].kod + "|" + response.vysledek[0].Value;

				return count;
			}
			catch (Exception ex)
			{
				throw;
			}
			finally
			{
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

		/// <summary>
		/// Metoda pro zavolání WS pro načtení seznamu všech zpráv.
		/// </summary>
		/// <returns>Odpověď WS z NRP pro "zprávy".</returns>
		public SeznamZpravResponseType SeznamZprav()
		{
			ciselnikClient client = null;
			try
			{
				client = new ciselnikClient();

				client.ClientCredentials.UserName.UserName = jmeno;
				client.ClientCredentials.UserName.Password = heslo;

				//order rq
				SeznamZpravRequestType request = new SeznamZpravRequestType();
				return client.seznamZprav(request);
			}
			catch (Exception ex)
			{
				throw;
			}
			finally
			{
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
