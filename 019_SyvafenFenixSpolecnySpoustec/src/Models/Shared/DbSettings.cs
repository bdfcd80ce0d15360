using System;
using System.Collections.Generic;
using System.Linq;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Syvafen.Fenix.SpolecnySpoustec.DbContexts;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using Microsoft.EntityFrameworkCore;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
	internal class DbSettings
	{
		/// <summary>
		/// Zero is the id_apl value, and on the next line the id_login value, that the
		/// AllApps/AllUsers methods use as the key for rows shared by every application or every
		/// user.
		/// </summary>
		public const int UzivNastAllApps = 0;
		public const int UzivNastAllUsers = 0;
		public const string ShowNewsOptionSettingName = "SHOW_NEWS_OPTION";
		public const string AvaHelpdeskUrlSettingName = "AVA_HELPDESK_URL";
		public const string AvaHelpdeskTokenSettingName = "AVA_HELPDESK_TOKEN";

		public static string ReadAvaHelpdeskUrlSetting()
		{
			return ReadSettingAllUsersAllApps(AvaHelpdeskUrlSettingName, "portal.example");
		}

		public static string ReadAvaHelpdeskTokenSetting()
		{
			return ReadSettingAllUsersAllApps(AvaHelpdeskTokenSettingName, "");
		}

		/// <summary>
		/// Only 0 or 1 comes back: "1" gives 1, "5" or "-1" is clamped to 0, and unparsable text
		/// such as "yes" also gives 0; a missing row falls to the default "0".
		/// </summary>
		public static int ReadShowNewsOptionSetting()
		{
			var optionValue = ReadSettingCurrentUserAllApps(ShowNewsOptionSettingName, "0");
			int value;
			try
			{
				if (Int32.TryParse(optionValue, out value))
				{
					if (value < 0 || value > 1) value = 0;
				}
				else
				{
					value = 0;
				}
			}
			catch (Exception)
			{
				value = 0;
			}

			return value;
		}

		/// <summary>
		/// A blank or whitespace value is replaced by sDefault, including the single space the save
		/// methods store for an empty value, so saving "" reads back as the default.
		/// </summary>
		public static string ReadSettingAllUsersAllApps(string settingName, string sDefault)
		{
			string value = String.Empty;
			if (Globals.Instance.IsSqlServer)
			{
				value = ReadUzivNastSettingSqlServer(UzivNastAllUsers, UzivNastAllApps, settingName, sDefault);
			}
			else
			{
				value = ReadUzivNastSettingOracle(UzivNastAllUsers, UzivNastAllApps, settingName, sDefault);
			}

			if (String.IsNullOrWhiteSpace(value)) value = sDefault;

			return value;
		}

		public static string ReadSettingCurrentUserAllApps(string settingName, string sDefault)
		{
			if (Globals.Instance.ConnectionInfo == null) return sDefault;

			// An IdUziv of 0 means the id is not resolved yet; if ReadIdUzivatel also fails it
			// stays 0, and the query below then reads the all-users row.
			if (Globals.Instance.ConnectionInfo.IdUziv == 0)
			{
				ReadIdUzivatel();
			}

			string value = String.Empty;
			if (Globals.Instance.IsSqlServer)
			{
				value = ReadUzivNastSettingSqlServer(Globals.Instance.ConnectionInfo.IdUziv, UzivNastAllApps, settingName, sDefault);
			}
			else
			{
				value = ReadUzivNastSettingOracle(Globals.Instance.ConnectionInfo.IdUziv, UzivNastAllApps, settingName, sDefault);
			}

			if (String.IsNullOrWhiteSpace(value)) value = sDefault;

			return value;
		}

		/// <summary>
		/// FromSqlRaw turns the {0}..{2} placeholders into database parameters rather than splicing
		/// the values into the SQL text. The first matching row wins; no row, a missing connection
		/// or any exception yields sDefault.
		/// </summary>
		private static string ReadUzivNastSettingSqlServer(long idUziv, int idApp, string settingName, string sDefault)
		{
			if (Globals.Instance.ConnectionInfo == null) return sDefault;

			try
			{
				List<SauUzivNast> result;
				using (LauncherDbContext dbContext = new LauncherDbContext())
				{
					result = dbContext.UzivatelskaNastaveniSqlServer
						.FromSqlRaw(
							"SELECT id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky FROM sau_uziv_nast WHERE id_login = {0} AND id_apl = {1} AND nazev_polozky = {2}",
							idUziv, idApp, settingName)
						.ToList();
				}
				
				if (result.Count > 0)
				{
					return result.FirstOrDefault().HodnotaPolozky;
				}

				return sDefault;
			}
			catch (Exception)
			{
				return sDefault;
			}
		}

		/// <summary>
		/// Same lookup as the SQL Server read, except the stored name is trimmed on both sides
		/// before comparing, so a name saved with padding still matches.
		/// </summary>
		private static string ReadUzivNastSettingOracle(long idUziv, int idApp, string settingName, string sDefault)
		{
			if (Globals.Instance.ConnectionInfo == null) return sDefault;

			try
			{
				List<SauUzivNastOra> result;
				using (LauncherDbContext dbContext = new LauncherDbContext())
				{
					result = dbContext.UzivatelskaNastaveniOracle
						.FromSqlRaw(
							"SELECT id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky FROM sau_uziv_nast WHERE id_login = {0} AND id_apl = {1} AND LTRIM(RTRIM(nazev_polozky)) = {2}",
							idUziv, idApp, settingName)
						.ToList();
				}
				if (result.Count > 0)
				{
					return result.FirstOrDefault().HodnotaPolozky;
				}

				return sDefault;
			}
			catch (Exception)
			{
				return sDefault;
			}
		}

		/// <summary>
		/// Looks up the current login name in uzivatel and caches its id in ConnectionInfo.IdUziv.
		/// A missing user or a failed query stores 0, so the next setting call retries the lookup.
		/// Callers must check ConnectionInfo for null first, because it is dereferenced at the end.
		/// </summary>
		private static void ReadIdUzivatel()
		{
			long p_id_uziv = 0;

			try
			{
				List<Uzivatel> result;
				using (LauncherDbContext dbContext = new LauncherDbContext())
				{
					result = dbContext.Uzivatele
						.FromSqlRaw("SELECT id_uziv, login_uziv, typ_uziv, popis_uziv FROM uzivatel WHERE LTRIM(RTRIM(login_uziv)) = {0}",
							Globals.Instance.LoginPrihlasenehoUzivatele)
						.ToList();
				}

				if (result.Count > 0)
				{
					p_id_uziv = result.FirstOrDefault().IdUziv;
				}
			}
			catch (Exception)
			{
			}

			Globals.Instance.ConnectionInfo.IdUziv = p_id_uziv;
		}

		/// <summary>
		/// Every value other than 1 is saved as "0", which keeps the stored option inside the 0/1
		/// range the reader accepts.
		/// </summary>
		public static void SaveShowNewsOptionSetting(int value)
		{
			string optionValue;
			if (value == 1)
			{
				optionValue = "1";
			}
			else
			{
				optionValue = "0";
			}
			SaveSettingCurrentUserAllApps(ShowNewsOptionSettingName, optionValue);
		}

		public static void SaveAvaHelpdeskUrlSetting(string value)
		{
			SaveSettingAllUsersAllApps(AvaHelpdeskUrlSettingName, value);
		}

		public static void SaveAvaHelpdeskTokenSetting(string value)
		{
			SaveSettingAllUsersAllApps(AvaHelpdeskTokenSettingName, value);
		}

		/// <summary>
		/// No connection info means nothing is written; an unresolved id of 0 writes the all-users
		/// row instead of a personal one.
		/// </summary>
		public static void SaveSettingCurrentUserAllApps(string settingName, string value)
		{
			if (Globals.Instance.ConnectionInfo == null) return;

			if (Globals.Instance.ConnectionInfo.IdUziv == 0)
			{
				ReadIdUzivatel();
			}

			if (Globals.Instance.IsSqlServer)
			{
				SaveOptionSettingSqlServer(Globals.Instance.ConnectionInfo.IdUziv, UzivNastAllApps, settingName, value);
			}
			else
			{
				SaveOptionSettingOracle(Globals.Instance.ConnectionInfo.IdUziv, UzivNastAllApps, settingName, value);
			}
		}

		public static void SaveSettingAllUsersAllApps(string settingName, string value)
		{
			if (Globals.Instance.IsSqlServer)
			{
				SaveOptionSettingSqlServer(UzivNastAllUsers, UzivNastAllApps, settingName, value);
			}
			else
			{
				SaveOptionSettingOracle(UzivNastAllUsers, UzivNastAllApps, settingName, value);
			}
		}

		/// <summary>
		/// Returns the ConfigurationModel of the first AvaConfiguration row, or null when the table
		/// is empty or the query throws.
		/// </summary>
		public static AvaConfigurationModel GetAvaConfiguration()
		{
			using LauncherDbContext context = new LauncherDbContext();
			try
			{
				return context.AvaConfiguration.FirstOrDefault()?.ConfigurationModel;
			}
			catch
			{
				return null;
			}
		}

		/// <summary>
		/// Upserts the setting: a matching row has its value updated, otherwise a new row is added.
		/// Both cases are saved with one SaveChanges in a single context.
		/// </summary>
		private static void SaveOptionSettingSqlServer(long idUziv, int idApp, string settingName, string value)
		{
			try
			{
				using (LauncherDbContext dbContext = new LauncherDbContext())
				{
					var result = dbContext.UzivatelskaNastaveniSqlServer
						.FromSqlRaw(
							"SELECT id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky FROM sau_uziv_nast WHERE id_login = {0} AND id_apl = {1} AND nazev_polozky = {2}",
							idUziv, idApp, settingName)
						.ToList();
					// Empty or null is stored as a single space; the readers treat whitespace as
					// blank and return their default.
					if (String.IsNullOrEmpty(value))
					{
						value = " ";
					}
					if (result.Count <= 0)
					{
						// A new id is MAX(id_nastaveni) + 1 (for example 41 becomes 42), read in
						// the same context without a lock, so two concurrent inserts can pick the
						// same id. On an empty table maxItem is null and the first id is 1.
						var items = dbContext.UzivatelskaNastaveniSqlServer
							.FromSqlRaw(
								"SELECT id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky FROM fenix.sau_uziv_nast WHERE id_nastaveni = (SELECT MAX(id_nastaveni) FROM fenix.sau_uziv_nast u2)")
							.ToList();
						var maxItem = items.FirstOrDefault();
						result.Add(new SauUzivNast
						{
							IdNastaveni = (maxItem?.IdNastaveni ?? 0) + 1,
							IdLogin = (int)idUziv,
							IdApl = (short)idApp,
							NazevPolozky = settingName,
							HodnotaPolozky = value
						});
						// The result list was empty before the Add, so FirstOrDefault returns the
						// new entity; IdLogin and IdApl were narrowed by cast to int and short.
						SauUzivNast entity = result.FirstOrDefault();
						dbContext.UzivatelskaNastaveniSqlServer.Add(entity);
					}
					else
					{
						SauUzivNast entity = result.FirstOrDefault();
						entity.HodnotaPolozky = value;
						dbContext.UzivatelskaNastaveniSqlServer.Update(entity);
					}

					dbContext.SaveChanges();
				}
			}
			catch (Exception)
			{
			}
		}

		private static void SaveOptionSettingOracle(long idUziv, int idApp, string settingName, string value)
		{
			try
			{
				using (LauncherDbContext dbContext = new LauncherDbContext())
				{
					var result = dbContext.UzivatelskaNastaveniOracle
						.FromSqlRaw(
							"SELECT id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky FROM SAU_UZIV_NAST WHERE id_login = {0} AND id_apl = {1} AND LTRIM(RTRIM(nazev_polozky)) = {2}",
							idUziv, idApp, settingName)
						.ToList();
					if (String.IsNullOrEmpty(value))
					{
						value = " ";
					}
					if (result.Count <= 0)
					{
						// New ids follow the same MAX(id_nastaveni) + 1 rule as the SQL Server
						// path, starting at 1 on an empty table.
						var items = dbContext.UzivatelskaNastaveniOracle
							.FromSqlRaw(
								"SELECT id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky FROM SAU_UZIV_NAST WHERE id_nastaveni = (SELECT MAX(id_nastaveni) FROM SAU_UZIV_NAST u2)")
							.ToList();
						var maxItem = items.FirstOrDefault();
						result.Add(new SauUzivNastOra
						{
							IdNastaveni = (maxItem?.IdNastaveni ?? 0) + 1,
							IdLogin = (int)idUziv,
							IdApl = (short)idApp,
							NazevPolozky = settingName,
							HodnotaPolozky = value
						});
						SauUzivNastOra entity = result.FirstOrDefault();
						dbContext.UzivatelskaNastaveniOracle.Add(entity);
					}
					else
					{
						SauUzivNastOra entity = result.FirstOrDefault();
						entity.HodnotaPolozky = value;
						dbContext.UzivatelskaNastaveniOracle.Update(entity);
					}

					dbContext.SaveChanges();
				}
			}
			catch (Exception)
			{
			}
		}
	}
}
