/*
 * Looks up owners by their pOSIdent through the CÚZK WSDP ctios service, corrects the matching
 * local owner records from the reply and writes one log event per returned owner. Initialize
 * stores credentials and log context, creates the shared CMLogWS and DBData objects, forces TLS
 * 1.2 and sets up the database connection through KnihovnaCuzk.ConnString and ConnectionKeeper, so
 * it has to run before either CtiVlastnika overload. Both overloads build a request array, call
 * ctios on a fresh client, compare and correct each returned owner through OpSub, optionally
 * serialise its fields into the log data and log it through DBData. The single CMLogWS object is
 * reused and overwritten for every logged item.
 */
using System;
using System.Linq;
using System.Net;
using System.ServiceModel;
using System.Text;
using Syvafen.Fenix.Cuzk.Core.Constans;
using Syvafen.Fenix.Cuzk.Data;
using Syvafen.Fenix.Cuzk.WSCzukCtiOS;

namespace Syvafen.Fenix.Cuzk
{
	/// <summary>
	/// Třída se wrap.metodami pro komunikaci s WS CÚZK - pomocí WS WSDP ctios.
	/// </summary>
	/// <remarks>Verze 1.0.1</remarks>
	/// <pre>
	/// <b>Historie:</b>
	/// 06.06.2013 - Verze 1.0.0 - Převzato z projektu CzukWsdp
	/// 09.12.2014 - 1.0.2 - fixování verze protokolu na TLS 1.2
	///	15.09.2016	- 10.11.0	- Odstranění artefaktu SlidingLog	
	/// </pre>
	[System.Runtime.InteropServices.ComVisible(true),
		System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None),
		System.Runtime.InteropServices.ComSourceInterfaces(typeof(ICuzkWsdpCtios)),
		System.Runtime.InteropServices.Guid("A90AE0A7-765B-4611-AC59-172D5E82BB06")]
	public class CuzkWsdpCtios : ICuzkWsdpCtios
	{
		//max.kolik záznamů se přijme v jednom dotazu		
		private const int maxPocetZaznamuDotazu = 100;

		/// <summary>
		/// All three are set only by Initialize: data switches on serialising owner fields into the
		/// log record, cmLogWS is the one log record reused for every event and dbData writes it;
		/// both objects stay null until Initialize runs.
		/// </summary>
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
		/// <summary>připoj.řetězec</summary>
		private string connectString = string.Empty;
		/// <summary>jméno providera</summary>
		private string providerName = string.Empty;

		/// <summary>
		/// Static, so they are shared by every instance in the process and hold whatever the most
		/// recent Initialize produced.
		/// </summary>
		private static bool _Initialized = false;
		private static string _FxServer = string.Empty;
		private static string _FxDatabase = string.Empty;

		/// <summary>
		/// Konstruktor třídy.
		/// Pouze nastaví default. hodnoty pro komunikaci s WS CÚZK.
		/// </summary>
		public CuzkWsdpCtios()
		{			
		}

		/// <summary>
		/// Builds the request array from the caller's identifiers, keeping each one at its original
		/// position.
		/// </summary>
		private string[] PridejDotazDoSeznamu(string[] POSIdent)
		{
			if (POSIdent == null)
				throw new ArgumentNullException("Argument pOsIdent není definován!");

			string[] seznamPosIdent;
			// The array is capped at maxPocetZaznamuDotazu (100): with 150 input identifiers only
			// the first 100 are looked at and the rest are dropped without an error.
			if (POSIdent.Count() > maxPocetZaznamuDotazu)
			{
				seznamPosIdent = new string[maxPocetZaznamuDotazu];
			}
			else
			{
				seznamPosIdent = new string[POSIdent.Count()];
			}


			int index = -1;
			foreach (string varItem in POSIdent)
			{
				index++;
				// index counts every input element, skipped ones included, so the loop ends
				// exactly when the array is full.
				if (index == seznamPosIdent.Count())
					break;

				// Null, blank and repeated identifiers are not compacted out; their slot stays
				// null. For {"A", " ", "A", "B"} the result is {"A", null, null, "B"}. Accepted
				// values are stored untrimmed.
				if (varItem != null)
				{
					//jen nenulové hodnoty nejsou prázdné a není v seznamu duplicita - tak jen projdeme
					if (varItem.Trim() != string.Empty && !seznamPosIdent.Contains(varItem))
					{
						seznamPosIdent.SetValue(varItem, index);
					}
				}
			} // konec zpracování seznamu

			return seznamPosIdent;
		}

		/// <summary>
		/// Credentials must be non-empty or ArgumentNullException is thrown before any field
		/// changes; all other arguments are stored as given.
		/// </summary>
		public bool Initialize(string gConnect, string Jmeno, string Heslo, int AplSystem, string AplZkratka, string Ucel, bool Data, string Pozn, string JmenoWinUziv, string LoginUziv, ref string Message)
		{
			if (string.IsNullOrEmpty(Jmeno))
				throw new ArgumentNullException("Jmeno");
			if (string.IsNullOrEmpty(Heslo))
				throw new ArgumentNullException("Heslo");

			jmeno = Jmeno;
			heslo = Heslo;
			aplSystem = AplSystem;
			aplZkratka = AplZkratka;
			ucel = Ucel;
			wsSystem = 1;//1=CTIOS, 2=CTIVL
			wsNazev = "ctios";
			data = Data;
			pozn = Pozn;
			jmenoUziv = JmenoWinUziv;
			loginUziv = LoginUziv;
			
			dbData = new DBData();			
			cmLogWS = new CMLogWS();
			cmLogWS.AplSystem = aplSystem;
			cmLogWS.AplZkratka = aplZkratka;
			cmLogWS.Ucel = ucel;
			// klic still holds its default here; the owner identifier is written into cmLogWS.Klic
			// before each log write.
			cmLogWS.Klic = klic;
			cmLogWS.WsSystem = wsSystem;
			cmLogWS.WsNazev = wsNazev;
			cmLogWS.Note = pozn;
			cmLogWS.JmenoUziv = jmenoUziv;
			cmLogWS.LoginUziv = loginUziv;
			
			// Process-wide setting: every later HTTPS connection in the process is limited to TLS
			// 1.2.
			ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

            string netConString = string.Empty;

            //connection string se nyní dekrypruje uvnitř
            netConString = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetNetConstrFromDsnConnect(gConnect);

            // The result only reports whether the converted connection string passed verification;
            // credentials and log settings above are stored even when it is false.
            return InitializeAndVerifyConnections(netConString, JmenoWinUziv);
        }

		/// <summary>
		/// Nastaví a ověří připojení k databázi.
		/// </summary>
		private bool InitializeAndVerifyConnections(string aConStringFx, string aUserName, bool aResetConn = false)
		{
			// The static library-wide connection string is replaced before verification, so a
			// string that fails verification still becomes the current one.
			KnihovnaCuzk.ConnString = aConStringFx;
			jmenoUziv = aUserName;
			string verifyMessage = string.Empty;

			// Server and database names are parsed from the same string into the static fields,
			// independently of the verification result.
			_Initialized = Syvafen.Fenix.SpolecneKlient.SpojeniDb.VerifyConnString(KnihovnaCuzk.ConnString, ref verifyMessage, false);
			_FxServer = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetParsedValue(KnihovnaCuzk.ConnString, "Data Source");
			_FxDatabase = Syvafen.Fenix.SpolecneKlient.SpojeniDb.GetParsedValue(KnihovnaCuzk.ConnString, "Initial Catalog");

			// Initialize passes the default false, so a ConnectionKeeper that is already set keeps
			// its earlier string and only the first initialised string is installed there.
			if (aResetConn)
			{
				Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.Reset();
			}

			if (!Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.JeNastaven)
			{
				// Registers the string with the MSSQL OLE DB provider only when the keeper has
				// nothing yet.
				Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.SetConnStringIfEmpty(KnihovnaCuzk.ConnString, Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.MSSQL_OLEDB);
			}

			return _Initialized;
		}

		/// <summary>
		/// Sends up to 100 identifiers in one request; returns true once every returned owner is
		/// processed and logged, while exceptions from the service, OpSub or logging propagate and
		/// leave earlier log rows written.
		/// </summary>
		public bool CtiVlastnika(ref string[] pOsIdents)
		{
			StringBuilder builder = new StringBuilder();

			ctiosResponse response = null;

			/*logování odchozích požadavků do WS WSDP JEN zde!!!*/
			ctiosClient client = null;
			try
			{
				client = new ctiosClient();
				client.ClientCredentials.UserName.UserName = jmeno;
				client.ClientCredentials.UserName.Password = heslo;

				//order rq
				ctiosRequest request = new ctiosRequest(PridejDotazDoSeznamu(pOsIdents));
				int pocetPolozek = 0;

				if (request == null)
					throw new ArgumentNullException("ctiosRequest");

				// The reply carries server messages in vysledek and one entry per owner in osList.
				response = client.ctios(request);
				
				//nezpracované zprávy 
				foreach (ZpravaServeruType varItem in response.CtiOsResponse1.vysledek)
				{
					pocetPolozek++;
				}
				
				foreach (OSType varItem in response.CtiOsResponse1.osList)
				{
					builder.Clear();

					// An item with more than one element holds the identifier at index 0 and an
					// OSDetailType at index 1; a single-element item holds only a status and is
					// logged as a failure.
					if (varItem.Items.Count() > 1)//nemá status 
					{
						/*načtení vlastníka a oprava dat v LV!!!!*/
						OpSub vlastnik = new OpSub(varItem.pOSIdent);
						// An OpSub Id of -1 skips the comparison and correction; the owner is
						// still serialised and logged as successful.
						if (vlastnik.Id != -1)
						{
							vlastnik.Porovnat(varItem);
							//vlastník se nemá opravovat v Advanced!!!
							vlastnik.Opravit();
						}
						
						cmLogWS.WsStav = 1;
						if (data)
						{
							// Data is "identifier|type|" followed by birth number, titles, names
							// and surnames for OFO owners, or business name and its second form
							// for others, then the ADRESA block; empty values still get their
							// pipe, so the field count depends only on the owner type.
							builder.Append(varItem.Items[0].ToString());
							builder.Append("|");
							builder.Append(((OSDetailType)(varItem.Items[1])).opsubType);

							if (((OSDetailType) varItem.Items[1]).opsubType == TypVlastnikaType.OFO)
							{
								builder.Append("|");
								builder.Append(vlastnik.RodneCislo);
								builder.Append("|");
								builder.Append(vlastnik.TitulyPred);
								builder.Append("|");
								builder.Append(vlastnik.Jmeno);
								builder.Append("|");
								builder.Append(vlastnik.JmenoU);
								builder.Append("|");
								builder.Append(vlastnik.Prijmeni);
								builder.Append("|");
								builder.Append(vlastnik.PrijmeniU);
								builder.Append("|");
								builder.Append(vlastnik.TitulyZa);
							}
							else//PO  Fx.opsubTyp = 2 => CM.fopsTyp = 1
							{
								builder.Append("|");
								builder.Append(vlastnik.ObchNazev);
								builder.Append("|");
								builder.Append(vlastnik.ObchNazevU);
							}

							builder.Append("|ADRESA");
							builder.Append(vlastnik.Stat);
							builder.Append("|");
							builder.Append(vlastnik.Stat);
							builder.Append("|");
							builder.Append(vlastnik.Okres);
							builder.Append("|");
							builder.Append(vlastnik.Obec);
							builder.Append("|");
							builder.Append(vlastnik.MestskaCast);
							builder.Append("|");
							builder.Append(vlastnik.CastObce);
							builder.Append("|");
							builder.Append(vlastnik.NazevUlice);
							builder.Append("|");
							builder.Append(vlastnik.CPCE);
							builder.Append("|");
							builder.Append(vlastnik.CisDomovni);
							builder.Append("|");
							builder.Append(vlastnik.CisOrient);
							builder.Append("|");
							builder.Append(vlastnik.PSC);/* nema ORIENTACNIZNAKA, $PANEL a PSYSTEM*/
							cmLogWS.Data = builder.ToString();
						}
						pocetPolozek++;
					}
					else//status
					{
						/*zprá. o chybě*/
						cmLogWS.WsStav = 0;						
						// For a status item the log data is just the status text and WsStav is 0.
						builder.Append(varItem.Items[0].ToString());
						cmLogWS.Data = builder.ToString();
						pocetPolozek++;
					}
					// Each log row is keyed by the owner identifier, for status items as well.
					cmLogWS.Klic = varItem.pOSIdent;
					dbData.LogFenixEvent(cmLogWS);
				}
				return true;
			}
			catch (Exception ex)
			{
				throw;
			}
			finally
			{
				// Exceptions from Close are swallowed so they cannot replace the return value or
				// an exception already in flight.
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
		/// Metoda pro výpis vlastníka z WS CÚZK přes WS WSDP ctios.
		/// </summary>
		/// <param name="aPosIdent">Předdefinovaný ID vlastníka.</param>
		/// <returns>Odpověď WS z NRP pro "ctios".</returns>
		public bool CtiVlastnika(string aPosIdent)
		{
			StringBuilder builder = new StringBuilder();
			// Only slot 0 receives the identifier and the other 99 stay null; a null aPosIdent is
			// never set because Contains(null) on the empty array is true, so the request then
			// holds only nulls.
			string[] seznamPosIdent = new string[maxPocetZaznamuDotazu];

			ctiosClient client = null;

			try
			{
				client = new ctiosClient();
				client.ClientCredentials.UserName.UserName = jmeno;
				client.ClientCredentials.UserName.Password = heslo;

				//tvorba WS požadavku
				if (!seznamPosIdent.Contains(aPosIdent))
				{
					seznamPosIdent.SetValue(aPosIdent, 0);
				}

				//order rq
				ctiosRequest request = new ctiosRequest(seznamPosIdent);

				if (request == null)
					throw new ArgumentNullException("ctiosRequest");

				//odpověď
				foreach (OSType varItem in client.ctios(request).CtiOsResponse1.osList)
				{
					builder.Clear();
					// Same per-owner handling as the array overload, but the data carries field
					// labels and no leading identifier, and title fields are left out when empty.
					if (varItem.Items.Count() > 1)//nemá status 
					{
						/*načtení vlastníka a oprava dat v LV!!!!*/
						OpSub vlastnik = new OpSub(varItem.pOSIdent);
						if (vlastnik.Id != -1)
						{
							vlastnik.Porovnat(varItem);
							//vlastník se nemá opravovat v Advanced!!!
							vlastnik.Opravit();
						}

						cmLogWS.WsStav = 1;
						if (data)
						{
							// For an OFO owner without titles the data starts
							// "OFO|RodneCislo:…|Jmeno:…|JmenoU:…|Prijmeni:…|PrijmeniU:…|ADRESA…".
							builder.Append(((OSDetailType)varItem.Items[1]).opsubType);

							if (((OSDetailType) varItem.Items[1]).opsubType == TypVlastnikaType.OFO)
							{
								builder.Append("|");

								builder.Append("RodneCislo:");
								builder.Append(vlastnik.RodneCislo);

								if (!string.IsNullOrEmpty(vlastnik.TitulyPred))
								{
									builder.Append("|");

									builder.Append("TitulyPredJmenem:");
									builder.Append(vlastnik.TitulyPred);
								}

								builder.Append("|");

								builder.Append("Jmeno:");
								builder.Append(vlastnik.Jmeno);
								builder.Append("|");

								builder.Append("JmenoU:");
								builder.Append(vlastnik.JmenoU);
								builder.Append("|");

								builder.Append("Prijmeni:");
								builder.Append(vlastnik.Prijmeni);
								builder.Append("|");

								builder.Append("PrijmeniU:");
								builder.Append(vlastnik.PrijmeniU);

								if (!string.IsNullOrEmpty(vlastnik.TitulyZa))
								{
									builder.Append("|");

									builder.Append("TitulyZaJmenem:");
									builder.Append(vlastnik.TitulyZa);
								}
							}
							else//PO  Fx.opsubTyp = 2 => CM.fopsTyp = 1
							{
								builder.Append("|");

								builder.Append("Nazev:");
								builder.Append(vlastnik.ObchNazev);
								builder.Append("|");

								builder.Append("NazevU:");
								builder.Append(vlastnik.ObchNazevU);
							}

							builder.Append("|ADRESA");
							builder.Append(vlastnik.Stat);
							builder.Append("|");
							builder.Append(vlastnik.Stat);
							builder.Append("|");
							builder.Append(vlastnik.Okres);
							builder.Append("|");
							builder.Append(vlastnik.Obec);
							builder.Append("|");
							builder.Append(vlastnik.MestskaCast);
							builder.Append("|");
							builder.Append(vlastnik.CastObce);
							builder.Append("|");
							builder.Append(vlastnik.NazevUlice);
							builder.Append("|");
							builder.Append(vlastnik.CPCE);
							builder.Append("|");
							builder.Append(vlastnik.CisDomovni);
							builder.Append("|");
							builder.Append(vlastnik.CisOrient);
							builder.Append("|");
							builder.Append(vlastnik.PSC);/*nema ORIENTACNIZNAKA, $PANEL a PSYSTEM*/
							cmLogWS.Data = builder.ToString();
						}
					}
					else//chyba
					{
						// A status item only marks the event as failed before it is logged.
						cmLogWS.WsStav = 0;
					}
					cmLogWS.Klic = varItem.pOSIdent;
					dbData.LogFenixEvent(cmLogWS);
				}
				return true;
			}
			catch (Exception ex)
			{
				throw;
			}
			finally
			{
				// Exceptions from Close are swallowed for the same reason as in the array
				// overload.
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
