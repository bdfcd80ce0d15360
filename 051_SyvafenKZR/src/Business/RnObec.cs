using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Data;
using System.Data.OleDb;
using System.Runtime.Serialization;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Obec ČR.
	/// </summary>
	public class RnObec
	{
		private bool jeProImportOldValue;

		/// <summary>
		/// Identifikátor záznamu bez praktické hodnoty.
		/// </summary>
		public Int32 Kod { get; set; }

		/// <summary>
		/// Okres v němž je obec.
		/// </summary>
		public Int32 OkresKod { get; set; }

		/// <summary>
		/// Pověřený obecní úřad, kterému je obec svěřena pro výkon státní správy.
		/// </summary>
		public Int32 PouKod { get; set; }

		/// <summary>
		/// ID transakce RÚIAN.
		/// </summary>
		public decimal IdTransRuian { get; set; }

		/// <summary>
		/// Název obce.
		/// </summary>
		public String Nazev { get; set; }

		/// <summary>
		/// Příznak nesprávného záznamu v území ČR 1-Ano/0-Ne
		/// </summary>
		public Nullable<bool> Nespravny { get; set; }

		/// <summary>
		/// 2. pád (když jsem v obci, jsem blízko ...).
		/// </summary>
		public String MluvCharPad2 { get; set; }

		/// <summary>
		/// 3. pád (když jdu do obce, jdu do ...).
		/// </summary>
		public String MluvCharPad3 { get; set; }

		/// <summary>
		/// 4. pád (když navštívím obci, vidím ...).
		/// </summary>
		public String MluvCharPad4 { get; set; }

		/// <summary>
		/// 5. pád (když jsem v obci, myslím na ...).
		/// </summary>
		public String MluvCharPad5 { get; set; }

		/// <summary>
		/// 6. pád (když pracuji v obci, pracuji v ...).
		/// </summary>
		public String MluvCharPad6 { get; set; }

		/// <summary>
		/// 7. pád (když ji řídím, stojím v čele ...).
		/// </summary>
		public String MluvCharPad7 { get; set; }

		/// <summary>
		/// Rozsah platnosti členění SM.
		/// </summary>
		public Nullable<short> CleneniSmRozsahKod { get; set; }

		/// <summary>
		/// Typ členění SM.
		/// </summary>
		public Nullable<short> CleneniSmTypKod { get; set; }

		/// <summary>
		/// Kód statusu obce.
		/// </summary>
		public Int16 StatusKod { get; set; }

		/// <summary>
		/// Text popisu vlajky.
		/// </summary>
		public String VlajkaText { get; set; }

		/// <summary>
		/// Grafické ztvárnění vlajky.
		/// </summary>
		public byte[] VlajkaObrazek { get; set; }

		/// <summary>
		/// Text popisu znaku.
		/// </summary>
		public String ZnakText { get; set; }

		/// <summary>
		/// Grafické ztvárnění znaku.
		/// </summary>
		public byte[] ZnakObrazek { get; set; }

		/// <summary>
		/// Jednoznačný identifikátor prvku v rámci jednoho IS
		/// nebo systému RÚIAN převzatého z těchto systémů a vedených v NAD SR.
		/// </summary>
		public Nullable<decimal> NzIdGlobalni { get; set; }

		/// <summary>
		/// Datum, od kterého záznam platí
		/// </summary>
		public Nullable<DateTime> PlatiOd { get; set; }

		/// <summary>
		/// Kód NUTS LAU (Nomenclature of territorial unit for statistics- Local Administration Units)
		/// </summary>
		public String NutsLau { get; set; }

		/// <summary>
		/// Označení správního úřadu, který obec vede.
		/// </summary>
		private RnPOU _RnPOU;
		/// <summary>
		/// Loaded lazily on first read and then cached. It is not refreshed if PouKod changes
		/// later.
		/// </summary>
		public RnPOU RnPOU
		{
			get
			{
				if (_RnPOU == null)
				{
					_RnPOU = new RnPOU(this);
				}
				return _RnPOU;
			}
		}

		/// <summary>
		/// Okres, ve kterém se nachází obec.
		/// </summary>
		private RnOkres _RnOkres;
		/// <summary>
		/// Loaded lazily and cached in the same way, so a later change to OkresKod is not
		/// reflected.
		/// </summary>
		public RnOkres RnOkres
		{
			get
			{
				if (_RnOkres == null)
				{
					_RnOkres = new RnOkres(this);
				}
				return _RnOkres;
			}
		}

		/// <summary>
		/// Property pro uložení názvu okresu, v kterém se nachází obec.
		/// </summary>
		public String NazevOkresu { get; set; }

		/// <summary>
		/// Příznak, zda je obec určena pro import.
		/// </summary>
		public bool JeProImport { get; private set; }

		/// <summary>
		/// Metoda pro získání Kodu obce podle zadaného názvu. 
		/// V případě nenalezení nebo nalezení více obcí vrací null, pro prázdný název vyvolá výjimku
		/// </summary>
		public static int? GetKodByNazev(string nazev)
		{
			int? result = null;

			// An empty or whitespace name is rejected before any database access. A name with no
			// match, or with two or more matches, returns null instead.
			if (string.IsNullOrWhiteSpace(nazev))
			{
				throw new DataException("Název obce musí být zadán.");
			}

			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);

			using (var cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select * From kzr_rn_obec Where nazev = ?";
				// The parameter size here is 32, while saving uses 48. Per ADO.NET, a longer value
				// is cut to this size, so a long name may be compared in truncated form.
				cmd.Parameters.Add("@nazev", OleDbType.VarChar, 32).Value = nazev;

				DataTable dataTable = DataConnector.GetData(cmd);
				if (dataTable.Rows.Count == 1)
				{
					result = DAKonverze.ToInt32(dataTable.Rows[0], "kod");
				}
			}

			return result;
		}


		/// <summary>
		/// Implementace nastavení property JeProImport s chováním, že pokud je nová hodnota false
		/// tak smazat v DB záznamy RnParcela 
		/// </summary>
		public void SetJeProImportThenDeleteSeznamParcela(bool value)
		{
			// Clearing the flag deletes the parcel rows of this municipality immediately in the
			// database, not when Ulozit is called. The flag itself is only persisted by Ulozit.
			if (value.Equals(false))
			{
				RnParcela.SmazatSeznamDleObce(Kod);
			}

			JeProImport = value;
		}

		private void naplnit(RnUlice Ulice)
		{
			naplnit(Ulice.ObecKod);
		}

		private void naplnit(RnMOMC MOMC)
		{
			naplnit(MOMC.ObecKod);
		}

		private void naplnit(RnCastObce RnCastObce)
		{
			naplnit(RnCastObce.ObecKod);
		}

		private void naplnit(RnKatastralniUzemi RnKatastralniUzemi)
		{
			if (RnKatastralniUzemi.ObecKod.HasValue)
			{
				naplnit(RnKatastralniUzemi.ObecKod.Value);
			}
			else
			{
				// A cadastral area without a municipality code fails here, before any query. The
				// naplnit(int) method would have ignored it silently.
				throw new NullReferenceException(
					string.Format("Kód obce pro KÚ = ({0}) je prázdný", RnKatastralniUzemi.Kod));
			}
		}

		private void naplnit(RnMOP RnMOP)
		{
			naplnit(RnMOP.ObecKod);
		}

		private void naplnit(RnSpravniObvod RnSpravniObvod)
		{
			naplnit(RnSpravniObvod.ObecKod);
		}

		private void naplnit(RobOsoba RobOsoba, enTypMista TypMista)
		{
			switch (TypMista)
			{
				case enTypMista.narozeni:
					// -1 stands for "no place". The guard in naplnit(int) skips the query for it,
					// so the instance keeps the defaults from initialize.
					naplnit(RobOsoba.NarozeniMistoObecKod ?? -1);
					break;
				case enTypMista.umrti:
					naplnit(RobOsoba.UmrtiMistoObecKod ?? -1);
					break;
			}
		}

		private void naplnit(int ObecKod)
		{
			try
			{
				// Negative codes, including the -1 used for a missing place, are not looked up. An
				// unknown code also leaves the defaults in place without raising an error.
				if (ObecKod > -1)
				{
					DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);
					using (var cmd = DataConnector.GetNewCommand())
					{
						cmd.CommandText =
							"Select * From kzr_rn_obec Where kod = ?";
						cmd.Parameters.Add("@kod", OleDbType.Integer).Value = ObecKod;
						DataTable dataTable = DataConnector.GetData(cmd);
						if (dataTable.Rows.Count > 0)
						{
							naplnit(dataTable.Rows[0], false);
						}
					}
				}
			}
			catch (Exception ex)
			{
				throw new DataException(
					"Chyba při načítání dat z tabulky kzr_rn_obec pro kod = " + ObecKod.ToString(),
					ex);
			}
		}

		private void initialize()
		{
			// A new instance is marked for import by default. The default is overwritten when a
			// row is loaded.
			JeProImport = true;
			jeProImportOldValue = true;
		}

		private void naplnit(DataRow row, bool naplnitAsociace)
		{
			Kod = Convert.ToInt32(row["kod"]);
			OkresKod = Convert.ToInt32(row["okres_kod"]);
			PouKod = Convert.ToInt32(row["pou_kod"]);
			IdTransRuian = Convert.ToDecimal(row["id_trans_ruian"]);
			Nazev = Convert.ToString(row["nazev"]);
			Nespravny = DAKonverze.ToBoolean(row["nespravny"]);
			MluvCharPad2 = DAKonverze.ToString(row["mluv_char_pad_2"]);
			MluvCharPad3 = DAKonverze.ToString(row["mluv_char_pad_3"]);
			MluvCharPad4 = DAKonverze.ToString(row["mluv_char_pad_4"]);
			MluvCharPad5 = DAKonverze.ToString(row["mluv_char_pad_5"]);
			MluvCharPad6 = DAKonverze.ToString(row["mluv_char_pad_6"]);
			MluvCharPad7 = DAKonverze.ToString(row["mluv_char_pad_7"]);
			CleneniSmRozsahKod = DAKonverze.ToShort(row["cleneni_sm_rozsah_kod"]);
			CleneniSmTypKod = DAKonverze.ToShort(row["cleneni_sm_typ_kod"]);
			StatusKod = Convert.ToInt16(row["status_kod"]);
			VlajkaText = DAKonverze.ToString(row["vlajka_text"]);
			ZnakText = DAKonverze.ToString(row["znak_text"]);
			NzIdGlobalni = DAKonverze.ToDecimal(row["nz_id_globalni"]);
			PlatiOd = DAKonverze.ToDateTime(row["plati_od"]);
			NutsLau = DAKonverze.ToString(row["nuts_lau"]);
			VlajkaObrazek = DAKonverze.ToByteArray(row, "vlajka_obrazek");
			ZnakObrazek = DAKonverze.ToByteArray(row, "znak_obrazek");
			// Reading Value means a NULL je_pro_import value makes loading fail. The column is
			// therefore expected to always be filled.
			JeProImport = DAKonverze.ToBoolean(row, "je_pro_import").Value;
			jeProImportOldValue = JeProImport;
			if (naplnitAsociace)
			{
				NazevOkresu = Convert.ToString(row["nazev_okresu"]);
			}
		}

		/// <summary>
		/// Metoda smaže záznamy z databázové tabulky definované názvem třídy.
		/// </summary>
		public void Smazat()
		{
			SmazatDleID(Kod);
		}

		/// <summary>
		/// Metoda uloží data definovaná daty v této třídě do databázové tabulky definované názvem třídy.
		/// Jestliže záznam s daným kódem neexistuje, bude vložen, jinak bude aktualizován.
		/// </summary>
		public void Ulozit()
		{
			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);
			// Zjištění, zda již existuje
			int? pocet;
			using (var cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select count(*) From kzr_rn_obec Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
				// A null scalar counts as "not found" (-1), so the record is inserted.
				pocet = DataConnector.GetScalar(cmd) ?? -1;
			}

			// One command with the parameters already bound serves both branches. kod is bound
			// last, so it must be the last column in the insert and the Where value in the update.
			using (var cmd = cmdObec(DataConnector, this))
			{
				if (pocet < 1)
				{
					// Insert
					try
					{
						cmd.CommandText =
							"Insert Into kzr_rn_obec (okres_kod, pou_kod, id_trans_ruian, nazev, nespravny, " +
							"mluv_char_pad_2, mluv_char_pad_3, " +
							" mluv_char_pad_4, mluv_char_pad_5, mluv_char_pad_6, mluv_char_pad_7, " +
							"cleneni_sm_rozsah_kod, cleneni_sm_typ_kod, status_kod, " +
							" vlajka_text, znak_text, nz_id_globalni, plati_od, nuts_lau, vlajka_obrazek, znak_obrazek, je_pro_import, kod) " +
							"Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
						DataConnector.ExecuteNonQuery(cmd);
					}
					catch (Exception ex)
					{
						ZpracujChybuUkladani(ex);
						throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_obec",
							ex);
					}
				}
				else
				{
					// Update
					try
					{
						cmd.CommandText =
							"Update kzr_rn_obec Set okres_kod = ?, pou_kod = ?, id_trans_ruian = ?, " +
							"nazev = ?, nespravny = ?, mluv_char_pad_2 = ?, mluv_char_pad_3 = ?, " +
							"mluv_char_pad_4 = ?, mluv_char_pad_5 = ?, mluv_char_pad_6 = ?, " +
							"mluv_char_pad_7 = ?, cleneni_sm_rozsah_kod = ?, cleneni_sm_typ_kod = ?, " +
							"status_kod = ?, vlajka_text = ?, znak_text = ?, nz_id_globalni = ?, plati_od = ?, nuts_lau = ?, vlajka_obrazek = ?, znak_obrazek = ?, je_pro_import = ? " +
							"Where kod = ?";
						DataConnector.ExecuteNonQuery(cmd);
					}
					catch (Exception ex)
					{
						ZpracujChybuUkladani(ex);
						throw new DataException(
							"Chyba při aktualizaci dat v tabulce kzr_rn_obec", ex);
					}
				}
			}
		}

		private void ZpracujChybuUkladani(Exception ex)
		{
			// These checks match constraint names in the message text, and only the two listed
			// foreign keys get a specific message.
			if (ex.Message.Contains("fk_kzr_rn_obec_kzr_rn_okres"))
			{
				throw new DataException("Data nelze uložit - neplatný parametr OkresKod = " + OkresKod.ToString());
			}
			else if (ex.Message.Contains("fk_kzr_rn_obec_kzr_rn_pou"))
			{
				throw new DataException("Data nelze uložit - neplatný parametr PouKod = " + PouKod.ToString());
			}
		}

		public static void SmazatDleID(int Kod)
		{
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);
				using (var cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText =
						"Delete From kzr_rn_obec Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
					DataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException(
					"Chyba při mazání dat z tabulky kzr_rn_obec pro kod = " + Kod.ToString(), ex);
			}
		}

		/// <summary>
		/// Metoda vrátí seznam obcí daného okresu seřazený podle názvu.
		/// </summary>
		public static List<RnObec> DejSeznamObciDleOkresu(int okresKod)
		{
			// An unknown district gives an empty list, not null.
			List<RnObec> result = new List<RnObec>();

			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);

			using (var cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select * From kzr_rn_obec Where okres_kod = ? Order By nazev";
				cmd.Parameters.Add("@okresKod", OleDbType.Integer).Value = okresKod;

				DataTable dataTable = DataConnector.GetData(cmd);
				foreach (DataRow dataRow in dataTable.Rows)
				{
					// Rows come from kzr_rn_obec alone, so NazevOkresu is not filled for these
					// entries.
					result.Add(new RnObec(dataRow));
				}
			}
			return (result);
		}

		// sdílené funkce pro tvorbu příkazu insert a update
		private OleDbCommand cmdObec(DataConnector DataConnector, RnObec Obec)
		{
			// The order of these parameters is the binding order for the "?" markers. Adding or
			// moving a column means changing the same position in both statements.
			OleDbCommand result = DataConnector.GetNewCommand();
			result.CommandType = CommandType.Text;
			result.Parameters.Add("@okresKod", OleDbType.Integer).Value = Obec.OkresKod;
			result.Parameters.Add("@pouKod", OleDbType.Integer).Value = Obec.PouKod;
			result.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = Obec.IdTransRuian;
			result.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = Obec.Nazev;
			result.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)Obec.Nespravny ?? DBNull.Value;
			result.Parameters.Add("@mluvCharPad2", OleDbType.VarChar, 48).Value = (object)Obec.MluvCharPad2 ?? DBNull.Value;
			result.Parameters.Add("@mluvCharPad3", OleDbType.VarChar, 48).Value = (object)Obec.MluvCharPad3 ?? DBNull.Value;
			result.Parameters.Add("@mluvCharPad4", OleDbType.VarChar, 48).Value = (object)Obec.MluvCharPad4 ?? DBNull.Value;
			result.Parameters.Add("@mluvCharPad5", OleDbType.VarChar, 48).Value = (object)Obec.MluvCharPad5 ?? DBNull.Value;
			result.Parameters.Add("@mluvCharPad6", OleDbType.VarChar, 48).Value = (object)Obec.MluvCharPad6 ?? DBNull.Value;
			result.Parameters.Add("@mluvCharPad7", OleDbType.VarChar, 48).Value = (object)Obec.MluvCharPad7 ?? DBNull.Value;
			result.Parameters.Add("@cleneniSmRozsahKod", OleDbType.Numeric, 2).Value = (object)Obec.CleneniSmRozsahKod ?? DBNull.Value;
			result.Parameters.Add("@cleneniSmTypKod", OleDbType.Numeric, 2).Value = (object)Obec.CleneniSmTypKod ?? DBNull.Value;
			result.Parameters.Add("@statusKod", OleDbType.Numeric, 2).Value = Obec.StatusKod;
			result.Parameters.Add("@vlajkaText", OleDbType.VarChar, 4000).Value = (object)Obec.VlajkaText ?? DBNull.Value;
			result.Parameters.Add("@znakText", OleDbType.VarChar, 4000).Value = (object)Obec.ZnakText ?? DBNull.Value;
			result.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)Obec.NzIdGlobalni ?? DBNull.Value;
			result.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)Obec.PlatiOd ?? DBNull.Value;
			result.Parameters.Add("@nutsLau", OleDbType.VarChar, 12).Value = (object)Obec.NutsLau ?? DBNull.Value;
			result.Parameters.Add("@VlajkaObrazek", OleDbType.Binary).Value = (object)Obec.VlajkaObrazek ?? DBNull.Value;
			result.Parameters.Add("@ZnakObrazek", OleDbType.Binary).Value = (object)Obec.ZnakObrazek ?? DBNull.Value;
			// This stores the current JeProImport flag.
			result.Parameters.Add("@jeProImport", OleDbType.Boolean).Value = Obec.JeProImport;
			result.Parameters.Add("@kod", OleDbType.Integer).Value = Obec.Kod;
			return result;
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RnUlice.
		/// </summary>
		/// <param name="RnUlice">Objekt typu RnUlice pro který se načítá RnObec</param>
		public RnObec(RnUlice RnUlice)
		{
			initialize();
			naplnit(RnUlice);
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RnMOMC.
		/// </summary>
		/// <param name="RnMOMC">Objekt typu RnMOMC pro který se načítá RnObec</param>
		public RnObec(RnMOMC RnMOMC)
		{
			initialize();
			naplnit(RnMOMC);
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RnCastObce.
		/// </summary>
		/// <param name="RnCastObce">Objekt typu RnCastObce pro který se načítá RnObec</param>
		public RnObec(RnCastObce RnCastObce)
		{
			initialize();
			naplnit(RnCastObce);
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RnKatastralniUzemi.
		/// </summary>
		/// <param name="RnKatastralniUzemi">Objekt typu RnKatastralniUzemi pro který se načítá RnObec</param>
		public RnObec(RnKatastralniUzemi RnKatastralniUzemi)
		{
			initialize();
			naplnit(RnKatastralniUzemi);
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RnMOP.
		/// </summary>
		/// <param name="RnMOP">Objekt typu RnMOP pro který se načítá RnObec</param>
		public RnObec(RnMOP RnMOP)
		{
			initialize();
			naplnit(RnMOP);
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RnSpravniObvod.
		/// </summary>
		/// <param name="RnSpravniObvod">Objekt typu RnSpravniObvod pro který se načítá RnObec</param>
		public RnObec(RnSpravniObvod RnSpravniObvod)
		{
			initialize();
			naplnit(RnSpravniObvod);
		}

		/// <summary>
		/// Konstruktor načítá RnObec pro objekt RobOsoba podle daného typu místa.
		/// </summary>
		/// <param name="RobOsoba">Objekt typu RobOsoba pro který se načítá RnObec</param>
		/// <param name="TypMista">Udává typ vazby na číselník RnObec (narození, úmrtí)</param>
		public RnObec(RobOsoba RobOsoba, enTypMista TypMista)
		{
			initialize();
			naplnit(RobOsoba, TypMista);
		}

		/// <summary>
		/// Konstruktor vyplní tuto instanci třídy na základě předaného záznamu
		/// </summary>
		public RnObec(DataRow row, bool naplnitAsociace)
		{
			initialize();
			naplnit(row, naplnitAsociace);
		}

		/// <summary>
		/// Konstruktor načítá RnObec viz kod = obecKod.
		/// </summary>
		/// <param name="obecKod">Odkaz na Kod</param>
		public RnObec(int obecKod)
		{
			initialize();
			naplnit(obecKod);
		}

		/// <summary>
		/// Konstruktor vyplní tuto instanci třídy na základě předaného záznamu
		/// </summary>
		private RnObec(DataRow row)
		{
			initialize();
			naplnit(row, false);
		}

		/// <summary>
		/// Leaves JeProImport false, unlike the other constructors, which set it to true through
		/// initialize.
		/// </summary>
		public RnObec()
		{
		}
	}

	/// <summary>
	/// Serializable filter criteria for searching municipalities. Every member is optional.
	/// </summary>
	[DataContract]
	public class RnObecFiltr
	{
		#region Propriety
		/// <summary>
		/// Kód okresu, ve kterém se nachází obec
		/// </summary>
		[DataMember]
		public int? KodOkresu { get; set; }

		/// <summary>
		/// Název okresu, ve kterém se nachází obec, nebo jeho část
		/// </summary>
		[DataMember]
		public string Okres { get; set; }

		/// <summary>
		/// Kód obce
		/// </summary>
		[DataMember]
		public int? KodObce { get; set; }

		/// <summary>
		/// Název obce nebo jeho část
		/// </summary>
		[DataMember]
		public string Obec { get; set; }

		#endregion
	}
}
