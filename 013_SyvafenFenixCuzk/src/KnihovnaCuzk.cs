/*
 * Holds the connection string shared across the library and a helper that builds one from the
 * application configuration.
 */
namespace Syvafen.Fenix.Cuzk
{
	public static class KnihovnaCuzk
    {
		/// <summary>
		/// Written by CuzkWsdpCtios during initialisation; static, so every caller in the process
		/// sees the last value written.
		/// </summary>
		public static string ConnString;

		#region Pomocne metody
        /// <summary>
        /// Kontrola, zda-li connection string obsahuje PROVIDER, případně jej doplní
        /// </summary>
        #region private String VerifyConnectionString
        private static string VerifyConnectionString()
		{
			string conn_string = string.Empty;

			try
			{
				// Reads the "default" configuration entry; a missing entry makes the indexer
				// return null and the property access throws, which the catch below rewraps.
				string lcProviderName = System.Configuration.ConfigurationManager.ConnectionStrings["default"].ProviderName;
				string lcConnectString = System.Configuration.ConfigurationManager.ConnectionStrings["default"].ConnectionString;
				// Neobsahuje connection string PROVIDER
				if (lcConnectString.IndexOf("Provider") == -1)
				{
					// The Provider check is case-sensitive, so a lowercase "provider" key still
					// gets one appended.
					if (!lcConnectString.EndsWith(";"))
					{
						lcConnectString += ";";
					}
					// "Data Source=S" with provider name P becomes "Data Source=S;Provider =P".
					lcConnectString = lcConnectString + "Provider =" + lcProviderName;
				}	
				conn_string = lcConnectString;
			}
			catch (System.Exception ex)
			{
				// The original exception type is lost; only its message and inner exception text
				// are kept in a plain Exception.
				throw new System.Exception(ex.Message + System.Environment.NewLine + "Upřesnění:" + System.Environment.NewLine + ex.InnerException);
			}

			return conn_string;
		}
		#endregion

		#endregion
	}
}
