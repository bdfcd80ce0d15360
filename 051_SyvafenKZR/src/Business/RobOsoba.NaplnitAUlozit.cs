/*
 * Fills a RobOsoba from several registry response types, saves it to the kzr_rob_osoba table of
 * the AIS_ZOR store together with its documents and certificates, and deletes it by key. Each
 * Naplnit overload resets DatumAktualizace to a marker value and hands the response items one by
 * one to private helpers. With each item it passes the authorization token and a shared list of
 * strings, then writes that list to the legal log. Ulozit builds one parameterized command in
 * cmdOsoba and chooses insert or update by whether IdRobOsoba still holds Defaults.DefaultInt. It
 * writes the person row and its child rows inside one transaction, either its own or the caller's.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Text;

using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;
using Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Osoba v informačním systému základních registrů
	/// </summary>
	public partial class RobOsoba
	{
		#region PrivatedData

		/// <summary>
		/// Overload for the RosCtiSeznamIco2 bulk response, which reads the widest item set here:
		/// besides what the other two overloads read, it also passes birth surname, sex, family and
		/// partnership status, OmezeniSvepravnosti, email, telephone and certificates to their
		/// helpers.
		/// </summary>
		internal void Naplnit(ISZR.RosCtiSeznamIco2.RobCtiHromadneAifoDataResponseTypeOsoba data, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			// The list is handed by ref to every helper and reaches Common.zapisZakonnyLog only
			// after the last one, so whatever the helpers leave in it is what gets logged for this
			// read.
			List<string> parametry = new List<string>();

			parametry.Add(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo));

			// Vymaže data, jestliže v naplnění bylo již nastavené datum aktualizace 
			DatumAktualizace = DateTime.MinValue;

			// Each helper gets the token as well as the value; what it stores on the person and
			// what it adds to parametry is decided inside the helper.
			naplnitJmeno(data.Jmeno, autorizacniToken, ref parametry);
			naplnitPrijmeni(data.Prijmeni, autorizacniToken, ref parametry);
			naplnitDatumNarozeni(data.DatumNarozeni, autorizacniToken, ref parametry);
			naplnitMistoNarozeni(data.MistoNarozeni, autorizacniToken, ref parametry);
            naplnitDatumUmrti(data.DatumUmrti, autorizacniToken, ref parametry);
			naplnitMistoUmrti(data.MistoUmrti, autorizacniToken, ref parametry);
            naplnitDatumPravniMociUmrti(data.DatumPravniMociUmrti, autorizacniToken, ref parametry);
            ISZR.Services.Interfaces.IObcanstviStavType[] Obcanstvi = data.Obcanstvi;
            naplnitStatniObcanstvi(Obcanstvi, autorizacniToken, ref parametry);

            naplnitDatovaSchranka(data.DatovaSchranka, autorizacniToken, ref parametry);
			naplnitDorucovaciAdresa(data.DorucovaciAdresa, autorizacniToken, ref parametry);
			naplnitAdresaPobytu(data.AdresaPobytu, autorizacniToken, ref parametry);
			ISZR.Services.Interfaces.IDokladStavType[] Doklady = data.Doklady;
			naplnitDoklady(Doklady, autorizacniToken, ref parametry);
			naplnitRodnePrijmeni(data.RodnePrijmeni, autorizacniToken, ref parametry);
			naplnitPohlavi(data.Pohlavi, autorizacniToken, ref parametry);
			naplnitRodinnyStavPartnerstvi(data.RodinnyStavPartnerstvi, autorizacniToken, ref parametry);
			naplnitOmezeniSvepravnosti(data.OmezeniSvepravnosti, autorizacniToken, ref parametry);
            naplnitEmail(data.Email, autorizacniToken, ref parametry);
            naplnitTelefon(data.Telefon, autorizacniToken, ref parametry);

            ISZR.Services.Interfaces.ICertifikatStavType[] Certifikaty = data.Certifikaty;
            naplnitCertifikaty(Certifikaty, autorizacniToken, ref parametry);

            // Pokud nedošlo k přidání žádného záznamu - hodnota nebyla odchytena ani v jednotlivých naplnění, nastaví se datum aktualizace na hodnotu null
            if (DatumAktualizace == DateTime.MinValue)
			{
				// Because cmdOsoba turns null parameter values into DBNull, a person with no
				// updated item is stored with an empty datum_aktualizace rather than with
				// DateTime.MinValue.
				DatumAktualizace = null;
			}

			// Záznam do zaručeného logu
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, parametry);
		}

		/// <summary>
		/// Overload for the single-person RobCtiAifoDataResponseType. It runs the same sequence as
		/// the bulk overload above but stops after documents, so the helpers for birth surname,
		/// sex, family status, OmezeniSvepravnosti, email, telephone and certificates are not
		/// called and those properties keep their previous values.
		/// </summary>
		internal void Naplnit(ISZR.RobCtiAifoDataResponseType data, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			List<string> parametry = new List<string>();

			parametry.Add(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo));

			// Vymaže data, jestliže v naplnění bylo již nastavené datum aktualizace 
			DatumAktualizace = DateTime.MinValue;

			naplnitJmeno(data.Jmeno, autorizacniToken, ref parametry);
			naplnitPrijmeni(data.Prijmeni, autorizacniToken, ref parametry);
			naplnitDatumNarozeni(data.DatumNarozeni, autorizacniToken, ref parametry);
			naplnitMistoNarozeni(data.MistoNarozeni, autorizacniToken, ref parametry);
			naplnitDatumUmrti(data.DatumUmrti, autorizacniToken, ref parametry);
			naplnitMistoUmrti(data.MistoUmrti, autorizacniToken, ref parametry);
			naplnitDatumPravniMociUmrti(data.DatumPravniMociUmrti, autorizacniToken, ref parametry);
            ISZR.Services.Interfaces.IObcanstviStavType[] Obcanstvi = data.Obcanstvi;
            naplnitStatniObcanstvi(Obcanstvi, autorizacniToken, ref parametry);

			naplnitDatovaSchranka(data.DatovaSchranka, autorizacniToken, ref parametry);
			naplnitDorucovaciAdresa(data.DorucovaciAdresa, autorizacniToken, ref parametry);
			naplnitAdresaPobytu(data.AdresaPobytu, autorizacniToken, ref parametry);
			ISZR.Services.Interfaces.IDokladStavType[] Doklady = data.Doklady;
			naplnitDoklady(Doklady, autorizacniToken, ref parametry);

			// Pokud nedošlo k přidání žádného záznamu - hodnota nebyla odchytena ani v jednotlivých naplnění, nastaví se datum aktualizace na hodnotu null
			if (DatumAktualizace == DateTime.MinValue)
			{
				DatumAktualizace = null;
			}

			// Záznam do zaručeného logu
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, parametry);
		}

		/// <summary>
		/// Overload for the RosCtiSeznamIco bulk response; it reads the same reduced item set as
		/// the single-person overload, in the same order, with the same DatumAktualizace marker and
		/// legal-log step.
		/// </summary>
		internal void Naplnit(ISZR.RosCtiSeznamIco.RobCtiHromadneAifoDataResponseTypeOsoba data, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			List<string> parametry = new List<string>();

			parametry.Add(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo));

			// Vymaže data, jestliže v naplnění bylo již nastavené datum aktualizace 
			DatumAktualizace = DateTime.MinValue;

			naplnitJmeno(data.Jmeno, autorizacniToken, ref parametry);
			naplnitPrijmeni(data.Prijmeni, autorizacniToken, ref parametry);
			naplnitDatumNarozeni(data.DatumNarozeni, autorizacniToken, ref parametry);
			naplnitMistoNarozeni(data.MistoNarozeni, autorizacniToken, ref parametry);
			naplnitDatumUmrti(data.DatumUmrti, autorizacniToken, ref parametry);
			naplnitMistoUmrti(data.MistoUmrti, autorizacniToken, ref parametry);
			naplnitDatumPravniMociUmrti(data.DatumPravniMociUmrti, autorizacniToken, ref parametry);
			ISZR.Services.Interfaces.IObcanstviStavType[] Obcanstvi = data.Obcanstvi;
			naplnitStatniObcanstvi(Obcanstvi, autorizacniToken, ref parametry);

			naplnitDatovaSchranka(data.DatovaSchranka, autorizacniToken, ref parametry);
			naplnitDorucovaciAdresa(data.DorucovaciAdresa, autorizacniToken, ref parametry);
			naplnitAdresaPobytu(data.AdresaPobytu, autorizacniToken, ref parametry);
			ISZR.Services.Interfaces.IDokladStavType[] Doklady = data.Doklady;
			naplnitDoklady(Doklady, autorizacniToken, ref parametry);

			// Pokud nedošlo k přidání žádného záznamu - hodnota nebyla odchytena ani v jednotlivých naplnění, nastaví se datum aktualizace na hodnotu null
			if (DatumAktualizace == DateTime.MinValue)
			{
				DatumAktualizace = null;
			}

			// Záznam do zaručeného logu
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, parametry);
		}

		#endregion

		#region ConstantsAndDatamembers

		/// <summary>
		/// Marks the object as not yet stored: Ulozit treats an IdRobOsoba equal to
		/// Defaults.DefaultInt as a new row to insert and any other value as a row to update.
		/// </summary>
		private void initialize()
		{
		  this.IdRobOsoba = Defaults.DefaultInt;
		}

		#endregion

		#region StaticMethods

		/// <summary>
		/// Deletes the kzr_rob_osoba row with the given key; any failure inside the try, including
		/// getting the connector, is rethrown as DataException carrying the key, with the original
		/// exception as inner.
		/// </summary>
		public static void SmazatDleID(int IdRobOsoba)
		{
			try
			{
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.AIS_ZOR);
				using (OleDbCommand command = dataConnector.GetNewCommand())
				{
					command.CommandText = "Delete From kzr_rob_osoba Where id_rob_osoba = ?";
					command.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = IdRobOsoba;
					dataConnector.ExecuteNonQuery(command);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky kzr_rob_osoba pro IdRobOsoba = " + IdRobOsoba.ToString(), ex);
			}
		}

		#endregion

		#region LogicalMethods

		/// <summary>
		/// Deletes the stored row by the current IdRobOsoba; the in-memory object and its lists are
		/// left unchanged.
		/// </summary>
		public void Smazat()
		{
			RobOsoba.SmazatDleID(this.IdRobOsoba);
		}
		
		/// <summary>
		/// Writes the person and then every RobDoklad and RobCertifikat in its lists. If the
		/// connector already has an open transaction, the work joins it and commit or rollback is
		/// left to the caller; otherwise Ulozit begins, commits or rolls back its own. Example: a
		/// new person with two documents and no open transaction gives BeginTrans, one insert, two
		/// document saves, CommitTrans.
		/// </summary>
		public void Ulozit()
		{
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.AIS_ZOR);
			// The command is built before the insert or update choice, so the same 36 field
			// parameters serve both statements.
			using (OleDbCommand command = cmdOsoba(dataConnector, this))
			{
				bool jeTransakce = false;
				// Captured before the insert changes IdRobOsoba, so the catch block can still tell
				// a failed insert from a failed update.
				bool jeNovy = this.IdRobOsoba == Defaults.DefaultInt;
				try
				{
					if (dataConnector.IsTransactionStarted)
					{
						jeTransakce = true;
					}
					else
					{
						dataConnector.BeginTrans();
					}

					// For a stored person, the child rows are deleted first and rewritten from the
					// in-memory lists below, so items removed from the lists disappear from the
					// database; since this runs inside the transaction, a rollback brings them
					// back.
					if (this.IdRobOsoba != Defaults.DefaultInt)
					{
						RobDoklad.SmazatVseProOsoba(this);
						RobCertifikat.SmazatVseProOsoba(this);
					}

					if (this.IdRobOsoba == Defaults.DefaultInt)
					{
						// Insert
						try
						{
							command.CommandText = "Insert Into kzr_rob_osoba (ais, kod_agenda, aifo, jmeno, prijmeni, narozeni_datum, narozeni_misto_text, narozeni_misto_obec_kod, narozeni_misto_mop_kod, narozeni_misto_stat_text, umrti_datum, umrti_misto_text, umrti_misto_stat_text, umrti_datum_pm_rozhodnuti, statni_obcanstvi, idds, typ_nazev_ds, dorucovaci_adresa_text, dorucovaci_adresa_postovni_prihradka, dorucovaci_adresa_dodavaci_schranka, umrti_misto_obec_kod, umrti_misto_mop_kod,  trvaly_pobyt_kod, dorucovaci_adresa_kod, datum_aktualizace, datum_overeni, datum_notifikace, datum_zmeny_trvaly_pobyt, zpusobilost, je_adresa_uradu, rodne_prijmeni, pohlavi, rodinny_stav_partnerstvi, omezeni_svepravnosti, email, telefon) " +
								"Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
							// GetIdentity runs the insert and its result becomes IdRobOsoba, so
							// from here on the object counts as stored.
							IdRobOsoba = dataConnector.GetIdentity(command);
						}
						catch (Exception ex)
						{
							throw new DataException("Chyba při vkládání dat do tabulky kzr_rob_osoba", ex);
						}
					}
					else
					{
						// Update
						try
						{
							// The key is added after the 36 field parameters because OLE DB binds
							// ? placeholders by position, and the Where clause holds the last one.
							command.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = IdRobOsoba;
							command.CommandText = "Update kzr_rob_osoba Set ais = ?, kod_agenda = ?, aifo = ?, jmeno = ?, prijmeni = ?, narozeni_datum = ?, narozeni_misto_text = ?, narozeni_misto_obec_kod = ?, narozeni_misto_mop_kod = ?, narozeni_misto_stat_text = ?, umrti_datum = ?, umrti_misto_text = ?, umrti_misto_stat_text = ?, umrti_datum_pm_rozhodnuti = ?, statni_obcanstvi = ?, idds = ?, typ_nazev_ds = ?, dorucovaci_adresa_text = ?, dorucovaci_adresa_postovni_prihradka = ?, dorucovaci_adresa_dodavaci_schranka = ?, umrti_misto_obec_kod = ?, umrti_misto_mop_kod = ?,  trvaly_pobyt_kod = ?, dorucovaci_adresa_kod = ?, datum_aktualizace = ?, datum_overeni = ?, datum_notifikace = ?, datum_zmeny_trvaly_pobyt = ?, zpusobilost = ?, je_adresa_uradu = ?, rodne_prijmeni = ?, pohlavi = ?, rodinny_stav_partnerstvi = ?, omezeni_svepravnosti = ?, email = ?, telefon = ? Where id_rob_osoba = ?";
							dataConnector.ExecuteNonQuery(command);
						}
						catch (Exception ex)
						{
							throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rob_osoba", ex);
						}
					}

					// Children are saved only after the person row is written and IdRobOsoba is
					// set; a failure in any child's Ulozit reaches the catch below just like a
					// failure of the person row.
					foreach (RobDoklad rDoklad in this.RobDokladSeznam)
					{
						rDoklad.Ulozit();
					}

                    foreach (RobCertifikat rCertifikat in this.RobCertifikatSeznam)
                    {
                        rCertifikat.Ulozit();
                    }

					// Commit transakce
					if (!jeTransakce)
					{
						dataConnector.CommitTrans();
					}
				}
				catch
				{
					// Only a transaction this call began is rolled back; inside a caller's
					// transaction the exception is passed up as is and IdRobOsoba keeps its new
					// value.
					if (!jeTransakce)
					{
						dataConnector.RollbackTrans();
						if (jeNovy)
						{
							// The inserted row was rolled back, so the key returns to DefaultInt
							// and a later Ulozit inserts again instead of updating a row that does
							// not exist.
							IdRobOsoba = Defaults.DefaultInt;
						}
					}
					// A bare throw keeps the original exception, such as the DataException from
					// the insert or update or an error from a child save.
					throw;
				}
			}
		}
		
		private OleDbCommand cmdOsoba(DataConnector dataConnector, RobOsoba osoba)
		{
			OleDbCommand command = dataConnector.GetNewCommand();
			command.CommandType = CommandType.Text;

			command.Parameters.Add("@ais", OleDbType.Integer).Value = osoba.Ais;
			command.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = osoba.KodAgenda;
			command.Parameters.Add("@aifo", OleDbType.Guid).Value = osoba.Aifo;
			command.Parameters.Add("@jmeno", OleDbType.VarChar, 100).Value = TextUTF8(osoba.Jmeno);
			command.Parameters.Add("@prijmeni", OleDbType.VarChar, 100).Value = TextUTF8(osoba.Prijmeni);
			command.Parameters.Add("@narozeniDatum", OleDbType.Date).Value = osoba.NarozeniDatum;
			command.Parameters.Add("@narozeniMistoText", OleDbType.VarChar, 100).Value = TextUTF8(osoba.NarozeniMistoText);
			command.Parameters.Add("@narozeniMistoObecKod", OleDbType.Integer).Value = osoba.NarozeniMistoObecKod;
			command.Parameters.Add("@narozeniMistoMOPKod", OleDbType.Integer).Value = osoba.NarozeniMistoMOPKod;
			command.Parameters.Add("@narozeniMistoStatText", OleDbType.VarChar, 50).Value = TextUTF8(osoba.NarozeniMistoStatText);
			command.Parameters.Add("@umrtiDatum", OleDbType.Date).Value = osoba.UmrtiDatum;
			command.Parameters.Add("@umrtiMistoText", OleDbType.VarChar, 100).Value = TextUTF8(osoba.UmrtiMistoText);
			command.Parameters.Add("@umrtiMistoStatText", OleDbType.VarChar, 50).Value = TextUTF8(osoba.UmrtiMistoStatText);
			command.Parameters.Add("@umrtiDatumPmRozhodnuti", OleDbType.Date).Value = osoba.UmrtiDatumPmRozhodnuti;
			command.Parameters.Add("@statniObcanstvi", OleDbType.VarChar, 50).Value = osoba.StatniObcanstvi;
			command.Parameters.Add("@idds", OleDbType.VarChar, 7).Value = osoba.Idds;
			command.Parameters.Add("@typNazevDs", OleDbType.VarChar, 25).Value = osoba.TypNazevDs;
			command.Parameters.Add("@dorucovaciAdresaText", OleDbType.VarChar, 255).Value = TextUTF8(osoba.DorucovaciAdresaText);
			command.Parameters.Add("@dorucovaciAdresaPostovniPrihradka", OleDbType.VarChar, 255).Value = osoba.DorucovaciAdresaPostovniPrihradka;
			command.Parameters.Add("@dorucovaciAdresaDodavaciSchranka", OleDbType.VarChar, 255).Value = osoba.DorucovaciAdresaDodavaciSchranka;
			command.Parameters.Add("@umrtiMistoObecKod", OleDbType.Integer).Value = osoba.UmrtiMistoObecKod;
			command.Parameters.Add("@umrtiMistoMOPKod", OleDbType.Integer).Value = osoba.UmrtiMistoMOPKod;
			command.Parameters.Add("@trvalyPobytKod", OleDbType.Integer).Value = osoba.TrvalyPobytKod;
			command.Parameters.Add("@dorucovaciAdresaKod", OleDbType.Integer).Value = osoba.DorucovaciAdresaKod;
			command.Parameters.Add("@datumAktualizace", OleDbType.Date).Value = osoba.DatumAktualizace;
			command.Parameters.Add("@datumOvereni", OleDbType.Date).Value = osoba.DatumOvereni;
			command.Parameters.Add("@datumNotifikace", OleDbType.Date).Value = osoba.DatumNotifikace;
			command.Parameters.Add("@datumZmenyTrvalyPobyt", OleDbType.Date).Value = osoba.DatumZmenyTrvalyPobyt;
			command.Parameters.Add("@zpusobilost", OleDbType.Integer).Value = osoba.Zpusobilost;
			command.Parameters.Add("@jeAdresaUradu", OleDbType.Boolean).Value = osoba.JeAdresaUradu;
			command.Parameters.Add("@rodnePrijmeni", OleDbType.VarChar, 100).Value = TextUTF8(osoba.RodnePrijmeni);
			command.Parameters.Add("@pohlavi", OleDbType.VarChar, 1).Value = osoba.Pohlavi;
			command.Parameters.Add("@rodinnyStavPartnerstvi", OleDbType.VarChar, 50).Value = osoba.RodinnyStavPartnerstvi;
			command.Parameters.Add("@omezeniSvepravnosti", OleDbType.VarChar, 1).Value = osoba.OmezeniSvepravnosti;
			command.Parameters.Add("@email", OleDbType.VarChar, 255).Value = osoba.Email;
			command.Parameters.Add("@telefon", OleDbType.VarChar, 20).Value = osoba.Telefon;
			// A value that is not set is sent as a database null.
			foreach (OleDbParameter parametr in command.Parameters)
			{
				// Only a CLR null is replaced; values that are already set pass through unchanged.
				if (parametr.Value == null)
					parametr.Value = DBNull.Value;
			}

			return command;
		}

		/// <summary>
		/// Encodes the text as UTF-8 bytes and decodes them back with Encoding.UTF8, so a
		/// well-formed string comes back equal to the input, while unpaired surrogates come back as
		/// the replacement character U+FFFD. Null and empty strings are returned as given.
		/// </summary>
		private string TextUTF8(string inputString)
		{
			string result = inputString;

			if (!string.IsNullOrEmpty(inputString))
			{
				byte[] inputBytes = Encoding.UTF8.GetBytes(inputString);

				result = Encoding.UTF8.GetString(inputBytes);
			}
			return result;
		}

		#endregion

		#region Constructors

		/// <summary>
		/// Creates a person for the given Aifo, AIS code and agenda; initialize runs first, so
		/// whatever naplnit sets is applied over the default key.
		/// </summary>
		public RobOsoba(Guid Aifo, int kodAis, string agenda)
		{
			initialize();
			naplnit(Aifo, kodAis, agenda);
		}

		/// <summary>
		/// Builds a person from a database row, again with initialize before naplnit.
		/// </summary>
		internal RobOsoba(DataRow row)
		{
			initialize();
			naplnit(row);
		}

		/// <summary>
		/// This constructor and the RosStatutarniOrgan one both fill the person through the same
		/// naplnit overload, passing their IdRosOsoba.
		/// </summary>
		internal RobOsoba(RosPodnikatel rosPodnikatel)
		{
			initialize();
			this.naplnit(rosPodnikatel.IdRosOsoba);
		}

		internal RobOsoba(RosStatutarniOrgan rosStatutarniOrgan)
		{
			initialize();
			this.naplnit(rosStatutarniOrgan.IdRosOsoba);
		}

		#endregion
	}
}
