/*
 * Maps one person record of the ROS registry between the kzr_ros_osoba table and the ISZR response
 * types, and manages its child collections of data boxes, business premises, agenda persons,
 * statutory bodies and the entrepreneur record. Constructors load an existing row by id, by IČO
 * with AIS and agenda, or from a DataRow. The Naplnit overloads overwrite the object from a
 * registry response, admitting only the items the authorisation token allows, and record their
 * Czech names in a list passed to Common.zapisZakonnyLog. Ulozit then writes the person row and
 * every child inside one transaction, and the static helpers query or delete rows directly.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;

using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;
using MapaAifoType = Syvafen.KZR.ISZR.RosCtiSeznamIco.MapaAifoType;
using LokalniAifoType = Syvafen.KZR.ISZR.LokalniAifoType;

using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Unsaved instances carry Syvafen.Core.Defaults.DefaultInt in IdRosOsoba; Ulozit uses that
	/// value to choose between insert and update.
	/// </summary>
	public class RosOsoba
	{
		#region "Private"

		/// <summary>
		/// Backing fields for the lazily created child collections; each stays null until its
		/// property is first read.
		/// </summary>
		private RosDatovaSchrankaSeznam _rosDatovaSchrankaSeznam;
		private RosProvozovnaSeznam _rosProvozovnaSeznam;
		private RosPodnikatel _rosPodnikatel;
		private RosStatutarniOrganSeznam _rosStatutarniOrganSeznam;
		private RosOsobaAgendySeznam _rosOsobaAgendySeznam;

		/// <summary>
		/// Per-instance flags in pridatOsobaAgendy ensure each item name is added to the log at
		/// most once, even when several agenda persons are processed. Nothing in this class resets
		/// them, so later Naplnit calls on the same object do not log these names again.
		/// </summary>
		private bool _isLogDatumVznikuOpravneni;
		private bool _isLogDatumZanikuOpravneni;
		private bool _isLogObchodniNazev;
		private bool _isLogAdresaSidla;

		#endregion

		#region "Public"

		/// <summary>
		/// Primary key; it holds DefaultInt until Ulozit inserts the row and stores the identity
		/// returned by the database.
		/// </summary>
		public int IdRosOsoba { get; set; }
		public int Ais { get; set; }
		public string KodAgenda { get; set; }
		public int Ico { get; set; }
		public int TypOsoby { get; set; }
		/// <summary>
		/// Nullable codes are written as DBNull by cmdOsoba when null; the fill methods set them to
		/// null whenever the token lacks permission or the response state is not OK.
		/// </summary>
		public int? PravniFormaKod { get; set; }
		public int? PravniStavKod { get; set; }
		/// <summary>
		/// Latest CasZmeny among all accepted items of the last registry response, or null when
		/// none was accepted.
		/// </summary>
		public DateTime? DatumAktualizace { get; set; }
		public DateTime? DatumOvereni { get; set; }
		public DateTime? DatumNotifikace { get; set; }

		/// <summary>
		/// Created on first read with this object as owner, so reading the property never returns
		/// null.
		/// </summary>
		public RosDatovaSchrankaSeznam RosDatovaSchrankaSeznam
		{
			get
			{
				if (_rosDatovaSchrankaSeznam == null)
				{
					_rosDatovaSchrankaSeznam = new RosDatovaSchrankaSeznam(this);
				}
				return _rosDatovaSchrankaSeznam;
			}
		}

		/// <summary>
		/// Created lazily like the collections; Ulozit reads it, so a podnikatel object is created
		/// and saved for legal persons too.
		/// </summary>
		public RosPodnikatel RosPodnikatel
		{
			get
			{
				if (_rosPodnikatel == null)
				{
					_rosPodnikatel = new RosPodnikatel(this);
				}
				return _rosPodnikatel;
			}
		}

		public RosProvozovnaSeznam RosProvozovnaSeznam
		{
			get
			{
				if (_rosProvozovnaSeznam == null)
				{
					_rosProvozovnaSeznam = new RosProvozovnaSeznam(this);
				}
				return _rosProvozovnaSeznam;
			}
		}

		public RosStatutarniOrganSeznam RosStatutarniOrganSeznam
		{
			get
			{
				if (_rosStatutarniOrganSeznam == null)
				{
					_rosStatutarniOrganSeznam = new RosStatutarniOrganSeznam(this);
				}
				return _rosStatutarniOrganSeznam;
			}
		}

		public RosOsobaAgendySeznam RosOsobaAgendySeznam
		{
			get
			{
				if (_rosOsobaAgendySeznam == null)
				{
					_rosOsobaAgendySeznam = new RosOsobaAgendySeznam(this);
				}
				return _rosOsobaAgendySeznam;
			}
		}

		#endregion

		/// <summary>
		/// Returns every person for one AIS and agenda whose datum_notifikace falls in the range,
		/// inclusive at both ends; datumNotifikaceDo null leaves the range open upward. No match
		/// yields an empty list.
		/// </summary>
		public static List<RosOsoba> DejSeznamOsobaProNotifikace(int idAis, string kodAgenda, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
		{
			List<RosOsoba> lst = new List<RosOsoba>();

			// příprava připojení k DB
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZRDB);

			using (OleDbCommand cmd = dataConnector.GetNewCommand())
			{
				// OleDb binds "?" placeholders by position, so the parameters below must be added
				// in the same order as the conditions appear in the text.
				cmd.CommandText = "Select * From kzr_ros_osoba Where ais = ? And kod_agenda = ? And datum_notifikace >= ?";
				cmd.Parameters.Add("@ais", OleDbType.Integer).Value = idAis;
				cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = kodAgenda;
				cmd.Parameters.Add("@datumNotifikaceOd", OleDbType.Date).Value = datumNotifikaceOd;

				if (datumNotifikaceDo != null)
				{
					// The upper bound is appended only after the three base parameters, which
					// keeps its placeholder and parameter both in fourth place.
					cmd.CommandText += " And datum_notifikace <= ?";
					cmd.Parameters.Add("@datumNotifikaceDo", OleDbType.Date).Value = datumNotifikaceDo;
				}

				foreach (DataRow row in dataConnector.GetData(cmd).Rows)
				{
					lst.Add(new RosOsoba(row));
				}
			}

			return lst;
		}

		/// <summary>
		/// Loads the person that the given statutory body points to through its IdRosOsoba.
		/// </summary>
		private void naplnit(RosStatutarniOrgan rosStatutarniOrgan)
		{
			naplnit(rosStatutarniOrgan.IdRosOsoba);
		}

		/// <summary>
		/// Copies one kzr_ros_osoba row into the properties. Required columns use Convert and throw
		/// on DBNull; nullable columns go through DAKonverze so that DBNull becomes null.
		/// </summary>
		private void naplnit(DataRow row)
		{
			IdRosOsoba = Convert.ToInt32(row["id_ros_osoba"]);
			Ais = Convert.ToInt32(row["ais"]);
			KodAgenda = Convert.ToString(row["kod_agenda"]);
			Ico = Convert.ToInt32(row["ico"]);
			TypOsoby = Convert.ToInt32(row["typ_osoby"]);
			PravniFormaKod = DAKonverze.ToInt32(row["pravni_forma_kod"]);
			PravniStavKod = DAKonverze.ToInt32(row["pravni_stav_kod"]);
			DatumAktualizace = DAKonverze.ToDateTime(row["datum_aktualizace"]);
			DatumOvereni = DAKonverze.ToDateTime(row, "datum_overeni");
			DatumNotifikace = DAKonverze.ToDateTime(row, "datum_notifikace");
		}

		/// <summary>
		/// Loads by primary key. If no row exists the properties stay as they were. Any failure,
		/// including a connection error, is rethrown as DataException naming the id.
		/// </summary>
		private void naplnit(int idRosOsoba)
		{
			try
			{
				// příprava připojení k DB
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZRDB);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					cmd.CommandText = "Select * From kzr_ros_osoba Where id_ros_osoba = ?";
					cmd.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

					DataTable dt = dataConnector.GetData(cmd);

					if (dt.Rows.Count > 0)
					{
						naplnit(dt.Rows[0]);
					}
				}
			}
			catch (Exception e)
			{
				throw new DataException("Chyba při načítání dat z tabulky kzr_ros_osoba pro idRosOsoba = " + idRosOsoba, e);
			}
		}

		/// <summary>
		/// Looks up by IČO, AIS and agenda. kodAis is a code, not an id: AisData.GetIdAisByCode
		/// converts it before it is bound to the ais column. Unlike the id lookup, errors are not
		/// wrapped here.
		/// </summary>
		private void naplnit(int ico, int kodAis, string agenda)
		{
			// příprava připojení k DB
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZRDB);

			using (OleDbCommand cmd = dataConnector.GetNewCommand())
			{
				AisData aisData = new AisData();

				cmd.CommandText = "Select * From kzr_ros_osoba Where ico = ? And ais = ? And kod_agenda = ?";
				cmd.Parameters.Add("@ico", OleDbType.Integer).Value = ico;
				cmd.Parameters.Add("@ais", OleDbType.Integer).Value = aisData.GetIdAisByCode(kodAis);
				cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = agenda;

				DataTable dt = dataConnector.GetData(cmd);

				if (dt.Rows.Count > 0)
				{
					naplnit(dt.Rows[0]);
				}
			}
		}

		/// <summary>
		/// Clears the code first, so without permission or with a rejected state it ends up null.
		/// The item name is logged when permitted and the response is null or accepted, but not
		/// when a state other than OK is given.
		/// </summary>
		private void naplnitPravniForma(PravniFormaResponseType pravniForma, AutorizacniToken token, ref List<string> log)
		{
			PravniFormaKod = null;
			if (token.JeOpravneniPolozky(enOpravneniROS.PravniForma))
			{
				bool logPravniFormaKod = true;
				if (pravniForma != null)
				{
					if (!pravniForma.stavSpecified || (pravniForma.stav == PravniFormaStavResponseTypeStav.OK))
					{
						PravniFormaKod = pravniForma.KodPravniFormy;
						// Keeps the later of the stored and the item timestamp, treating null as
						// DateTime.MinValue: with a stored value T1 and a later CasZmeny T2 the
						// result is T2, while an earlier CasZmeny leaves T1.
						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < pravniForma.ProvozniUdaje.CasZmeny ? pravniForma.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
					else
					{
						logPravniFormaKod = false;
					}
				}

				if (logPravniFormaKod)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.PravniForma));
				}
			}
		}

		/// <summary>
		/// Same rules as naplnitPravniForma, applied to the legal state code.
		/// </summary>
		private void naplnitPravniStav(PravniStavResponseType pravniStav, AutorizacniToken token, ref List<string> log)
		{
			PravniStavKod = null;
			if (token.JeOpravneniPolozky(enOpravneniROS.PravniStav))
			{
				bool logPravniStavKod = true;
				if (pravniStav != null)
				{
					if (!pravniStav.stavSpecified ||
						(pravniStav.stav == PravniStavStavResponseTypeStav.OK))
					{
						PravniStavKod = pravniStav.KodPravnihoStavu;
						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < pravniStav.ProvozniUdaje.CasZmeny ? pravniStav.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
					else
					{
						logPravniStavKod = false;
					}
				}

				if (logPravniStavKod)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.PravniStav));
				}
			}
		}

		/// <summary>
		/// Existing data boxes are deleted through Smazat and the list is emptied before the
		/// permission check, so the collection ends empty when permission is missing.
		/// </summary>
		private void naplnitDatoveSchranky(DatovaSchrankaResponseType[] datoveSchranky, AutorizacniToken token, ref List<string> log)
		{
			foreach (RosDatovaSchranka rosDatovaSchranka in RosDatovaSchrankaSeznam)
			{
				rosDatovaSchranka.Smazat();
			}
			RosDatovaSchrankaSeznam.Clear();

			if (token.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
			{
				// A null array still logs the item. An empty array, or one with no box in the
				// authorised state, leaves the flag false and logs nothing.
				bool logDatovaSchranka = false;
				if (datoveSchranky != null)
				{
					foreach (var datovaSchranka in datoveSchranky)
					{
						// Je-li stav null, pak je stav roven OPRAVNĚN
						if (!datovaSchranka.DatovaSchrankaUdaj.stavSpecified || (datovaSchranka.DatovaSchrankaUdaj.stav == DatovaSchrankaStavTypeStav.OPRAVNĚN))
						{
							logDatovaSchranka = true;
							// The box type enum is stored as its name via Convert.ToString.
							RosDatovaSchrankaSeznam.Add(new RosDatovaSchranka(this) { Idds = datovaSchranka.DatovaSchrankaUdaj.Value, TypNazevDs = Convert.ToString(datovaSchranka.DatovaSchrankaUdaj.typ) });
							DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < datovaSchranka.ProvozniUdaje.CasZmeny ? datovaSchranka.ProvozniUdaje.CasZmeny : DatumAktualizace);
						}
					}
				}
				else
				{
					logDatovaSchranka = true;
				}
				if (logDatovaSchranka)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS));
				}
			}
		}

		/// <summary>
		/// Replaces all premises. Existing ones are deleted and cleared first, then each response
		/// entry becomes a new RosProvozovna keyed by Icp.
		/// </summary>
		private void naplnitProvozovny(ProvozovnaResponseType[] provozovny, AutorizacniToken token, ref List<string> log)
		{
			foreach (RosProvozovna rosProvozovna in RosProvozovnaSeznam)
			{
				rosProvozovna.Smazat();
			}
			RosProvozovnaSeznam.Clear();

			if (token.JeOpravneniPolozky(enOpravneniROS.Provozovny))
			{
				bool logProvozovna = false;
				if (provozovny != null)
				{
					foreach (var provozovna in provozovny)
					{
						// Every entry is added, including ones whose address or dates were
						// rejected; those fields are simply left unset. Logging follows the
						// data-box rule: null logs, and an empty array does not.
						logProvozovna = true;
						var rosProvozovna = new RosProvozovna(this) { Icp = provozovna.Icp };
						if (!provozovna.AdresaProvozovny.stavSpecified || (provozovna.AdresaProvozovny.stav == StavRosType.U))
						{
							// The address choice arrives as object Item: a string is stored as
							// free text, an int as an address code, and any other type sets
							// neither.
							if (provozovna.AdresaProvozovny.Item is string)
							{
								rosProvozovna.AdresaText = (string)provozovna.AdresaProvozovny.Item;
							}
							else if (provozovna.AdresaProvozovny.Item is int)
							{
								rosProvozovna.AdresaKod = (int)provozovna.AdresaProvozovny.Item;
							}

							DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < provozovna.AdresaProvozovny.ProvozniUdaje.CasZmeny ? provozovna.AdresaProvozovny.ProvozniUdaje.CasZmeny : DatumAktualizace);
						}
						if (!provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.stavSpecified || (provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.stav ==
						                                                 StavRosType.U))
						{
							rosProvozovna.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.DatumZahajeniCinnostiUdaj.Value;
							DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < provozovna.DatumZahajeniCinnosti.ProvozniUdaje.CasZmeny ? provozovna.DatumZahajeniCinnosti.ProvozniUdaje.CasZmeny : DatumAktualizace);
						}
						// The end-of-activity element is optional, so it is checked for null
						// before its state is read. The start date is read without that check.
						if (provozovna.DatumUkonceniCinnosti != null && 
						   (!provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj.stavSpecified || (provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj.stav ==
						                                                 StavRosType.U)))
						{
							rosProvozovna.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti.DatumUkonceniCinnostiUdaj.Value;
							DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < provozovna.DatumUkonceniCinnosti.ProvozniUdaje.CasZmeny ? provozovna.DatumUkonceniCinnosti.ProvozniUdaje.CasZmeny : DatumAktualizace);
						}

						RosProvozovnaSeznam.Add(rosProvozovna);
					}
				}
				else
				{
					logProvozovna = true;
				}

				if (logProvozovna)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.Provozovny));
				}
			}
		}

		/// <summary>
		/// Deletes every attached agenda person and then empties the list. It is used both before a
		/// full refill and before a single add.
		/// </summary>
		private void odstranitPripojeneOsobyAgendy()
		{
			foreach (RosOsobaAgendy rosOsobaAgendy in RosOsobaAgendySeznam)
			{
				rosOsobaAgendy.Smazat();
			}

			RosOsobaAgendySeznam.Clear();
		}

		/// <summary>
		/// Fills agenda persons for a natural person. A null array leaves the list empty without
		/// logging anything.
		/// </summary>
		private void naplnitOsobyAgendy(OsobaAgendyResponseType[] osobyAgendy, AutorizacniToken token, ref List<string> log)
		{
			odstranitPripojeneOsobyAgendy();

			if (osobyAgendy != null)
			{
				foreach (OsobaAgendyResponseType osobaAgendy in osobyAgendy)
				{
					pridatOsobaAgendy(osobaAgendy, token, ref log);
				}
			}
		}

		/// <summary>
		/// Builds one agenda person and appends it whatever the permissions. The agenda and OVM
		/// codes are always copied; the name, both authorisation dates and the seat address are
		/// copied only when permitted and in state U or with no state given.
		/// </summary>
		private void pridatOsobaAgendy(OsobaAgendyResponseType osobaAgendy, AutorizacniToken token, ref List<string> log)
		{
			var rosOsobaAgendy = new RosOsobaAgendy(this);
			rosOsobaAgendy.KodAgendyZr = osobaAgendy.KodAgendy;
			rosOsobaAgendy.KodOVM = osobaAgendy.KodOvm;

			if (token.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
			{
				bool logNazev = true;

				// A missing name element counts as "nothing to hide", so the name is logged; only
				// an explicit state other than U suppresses the log entry.
				if (osobaAgendy.NazevOsoby != null && osobaAgendy.NazevOsoby.NazevOsobyUdaj != null)
				{
					if (!osobaAgendy.NazevOsoby.NazevOsobyUdaj.stavSpecified || (osobaAgendy.NazevOsoby.NazevOsobyUdaj.stav ==
					                                                             NazevOsobyStavTypeStav.U))
					{
						rosOsobaAgendy.ObchodniNazev = osobaAgendy.NazevOsoby.NazevOsobyUdaj.Value;
						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < osobaAgendy.NazevOsoby.ProvozniUdaje.CasZmeny ? osobaAgendy.NazevOsoby.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
					else
					{
						logNazev = false;
					}
				}

				if (logNazev && !_isLogObchodniNazev)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev));
					_isLogObchodniNazev = true;
				}
			}

			if (token.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
			{
				bool logVznik = true;

				if (osobaAgendy.DatumVznikuOpravneni != null && osobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj != null)
				{
					if (!osobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stavSpecified || (osobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stav ==
					                                                                                 StavRosType.U))
					{
						rosOsobaAgendy.DatumVznikuOpravneni = osobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.Value;
						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < osobaAgendy.DatumVznikuOpravneni.ProvozniUdaje.CasZmeny ? osobaAgendy.DatumVznikuOpravneni.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
					else
					{
						logVznik = false;
					}
				}

				if (logVznik && !_isLogDatumVznikuOpravneni)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni));
					_isLogDatumVznikuOpravneni = true;
				}
			}

			if (token.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
			{
				bool logZanik = true;

				if (osobaAgendy.DatumZanikuOpravneni != null && osobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj != null)
				{
					if (!osobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stavSpecified || (osobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stav ==
					                                                                                 StavRosType.U))
					{
						rosOsobaAgendy.DatumZanikuOpravneni = osobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.Value;
						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < osobaAgendy.DatumZanikuOpravneni.ProvozniUdaje.CasZmeny ? osobaAgendy.DatumZanikuOpravneni.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
					else
					{
						logZanik = false;
					}
				}

				if (logZanik && !_isLogDatumZanikuOpravneni)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni));
					_isLogDatumZanikuOpravneni = true;
				}
			}

			if (token.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
			{
				bool logAdresa = true;

				if (osobaAgendy.AdresaSidla != null && osobaAgendy.AdresaSidla.AdresaSidlaUdaj != null)
				{
					if (!osobaAgendy.AdresaSidla.AdresaSidlaUdaj.stavSpecified || (osobaAgendy.AdresaSidla.AdresaSidlaUdaj.stav ==
					                                                               StavRosType.U))
					{
						// The seat address Item is checked for int before string; this is the
						// reverse order of the premises address, which makes no difference because
						// a value can be only one of the two.
						if (osobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item is int)
						{
							rosOsobaAgendy.AdresaSidlaKod = (int)osobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item;
						}
						else if (osobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item is string)
						{
							rosOsobaAgendy.AdresaSidlaText = (string)osobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item;
						}

						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < osobaAgendy.AdresaSidla.ProvozniUdaje.CasZmeny ? osobaAgendy.AdresaSidla.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
					else
					{
						logAdresa = false;
					}
				}

				if (logAdresa && !_isLogAdresaSidla)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.AdresaSidla));
					_isLogAdresaSidla = true;
				}
			}

			RosOsobaAgendySeznam.Add(rosOsobaAgendy);
		}

		/// <summary>
		/// Resets all four entrepreneur fields, then fills either the AIFO reference or the textual
		/// name with residence address, depending on the runtime type of fo.Item. A rejected state
		/// leaves all four null and logs nothing.
		/// </summary>
		private void naplnitPodnikatel(FoResponseType fo, MapaAifoType mapaAifo, AutorizacniToken token, ref List<string> log)
		{
			RosPodnikatel.AdresaKod = null;
			RosPodnikatel.JmenoAifo = null;
			RosPodnikatel.AdresaText = null;
			RosPodnikatel.JmenoText = null;
			if (token.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
			{
				bool logPodnikatel = true;

				if (!fo.stavSpecified || (fo.stav == FoStavTypeStav.OK))
				{
					if (fo.Item is LokalniAifoType)
					{
						// The local AIFO value is resolved through ZpracovaniCommon.DejAifo with
						// the response map; only this step differs between the two overloads.
						RosPodnikatel.JmenoAifo = ZpracovaniCommon.DejAifo(mapaAifo, ((LokalniAifoType) fo.Item).Value);
					}
					else if (fo.Item is FoTextemPobytType)
					{
						var foTextem = (FoTextemPobytType) fo.Item;
						RosPodnikatel.JmenoText = foTextem.FoTextem;
						if (foTextem.AdresaPobytu.Item is int)
						{
							RosPodnikatel.AdresaKod = (int)foTextem.AdresaPobytu.Item;
						}
						else if (foTextem.AdresaPobytu.Item is string)
						{
							RosPodnikatel.AdresaText = (string)foTextem.AdresaPobytu.Item;
						}
					}
					DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < fo.ProvozniUdaje.CasZmeny ? fo.ProvozniUdaje.CasZmeny : DatumAktualizace);
				}
				else
				{
					logPodnikatel = false;
				}

				if (logPodnikatel)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba));
				}
			}
		}

		/// <summary>
		/// Identical to the overload above except that the map comes from the RosCtiSeznamIco2
		/// namespace.
		/// </summary>
		private void naplnitPodnikatel(FoResponseType fo, ISZR.RosCtiSeznamIco2.MapaAifoType mapaAifo, AutorizacniToken token, ref List<string> log)
		{
			RosPodnikatel.AdresaKod = null;
			RosPodnikatel.JmenoAifo = null;
			RosPodnikatel.AdresaText = null;
			RosPodnikatel.JmenoText = null;
			if (token.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
			{
				bool logPodnikatel = true;

				if (!fo.stavSpecified || (fo.stav == FoStavTypeStav.OK))
				{
					if (fo.Item is LokalniAifoType)
					{
						RosPodnikatel.JmenoAifo = Syvafen.KZR.ISZR.ZpracovaniCommon.DejAifo(mapaAifo, ((LokalniAifoType)fo.Item).Value);
					}
					else if (fo.Item is FoTextemPobytType)
					{
						var foTextem = (FoTextemPobytType)fo.Item;
						RosPodnikatel.JmenoText = foTextem.FoTextem;
						if (foTextem.AdresaPobytu.Item is int)
						{
							RosPodnikatel.AdresaKod = (int)foTextem.AdresaPobytu.Item;
						}
						else if (foTextem.AdresaPobytu.Item is string)
						{
							RosPodnikatel.AdresaText = (string)foTextem.AdresaPobytu.Item;
						}
					}
					DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < fo.ProvozniUdaje.CasZmeny ? fo.ProvozniUdaje.CasZmeny : DatumAktualizace);
				}
				else
				{
					logPodnikatel = false;
				}

				if (logPodnikatel)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba));
				}
			}
		}

		/// <summary>
		/// Existing statutory bodies are deleted before the null check, so a null array leaves the
		/// list empty and logs nothing, while an empty array logs the item.
		/// </summary>
		private void naplnitStatutarniOrgany(StatutarniOrganResponseType[] statutarniOrgany, MapaAifoType mapaAifo, AutorizacniToken token, ref List<string> log)
		{
			odstranitPripojeneStatutarniOrgany();
			if (statutarniOrgany == null)
			{
				return;
			}

			if (token.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
			{
				bool logStatutarniOrgan = false;

				if (statutarniOrgany.Length == 0)
				{
					logStatutarniOrgan = true;
				}

				foreach (StatutarniOrganResponseType statutarniOrgan in statutarniOrgany)
				{
					// Only bodies in state Item0, or with no state given, are kept. At least one
					// kept body turns logging on.
					if (!statutarniOrgan.stavSpecified || (statutarniOrgan.stav == ISZR.RosCtiSeznamIco.StatutarniOrganStavTypeStav.Item0))
					{
						logStatutarniOrgan = true;
						var rosStatutarniOrgan = new RosStatutarniOrgan(this);
						// Item is one of three kinds: a natural person (AIFO or text with
						// address), a named legal person (only its address is copied here), or a
						// bare int stored as the body's IČO.
						if (statutarniOrgan.Item is FoType)
						{
							FoType fo = (FoType) statutarniOrgan.Item;
							if (fo.Item is LokalniAifoType)
							{
								rosStatutarniOrgan.StatutarniOrganAifo = ZpracovaniCommon.DejAifo(mapaAifo, ((LokalniAifoType) fo.Item).Value);
							}
							else if (fo.Item is FoTextemPobytType)
							{
								var foTextem = (FoTextemPobytType) fo.Item;
								rosStatutarniOrgan.NazevText = foTextem.FoTextem;
								if (foTextem.AdresaPobytu.Item is string)
								{
									rosStatutarniOrgan.AdresaText = (string) foTextem.AdresaPobytu.Item;
								}
								else if (foTextem.AdresaPobytu.Item is int)
								{
									rosStatutarniOrgan.AdresaKod = (int) foTextem.AdresaPobytu.Item;
								}
							}
						}
						else if (statutarniOrgan.Item is NazevAdresaType)
						{
							var poPrav = (NazevAdresaType) statutarniOrgan.Item;
							if (poPrav.Adresa.Item is string)
							{
								rosStatutarniOrgan.AdresaText = (string) poPrav.Adresa.Item;
							}
							else if (poPrav.Adresa.Item is int)
							{
								rosStatutarniOrgan.AdresaKod = (int) poPrav.Adresa.Item;
							}
						}
						else if (statutarniOrgan.Item is int)
						{
							rosStatutarniOrgan.StatutarniOrganIco = (int) statutarniOrgan.Item;
						}

						RosStatutarniOrganSeznam.Add(rosStatutarniOrgan);

						// The timestamp is taken from every kept body, even one whose Item matched
						// none of the three kinds.
						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < statutarniOrgan.ProvozniUdaje.CasZmeny ? statutarniOrgan.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
				}

				if (logStatutarniOrgan)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.StatutarniOrgany));
				}
			}
		}

		/// <summary>
		/// Same processing as the overload above, using a RosCtiSeznamIco2 map. The state constant
		/// still comes from RosCtiSeznamIco.
		/// </summary>
		private void naplnitStatutarniOrgany(StatutarniOrganResponseType[] statutarniOrgany, ISZR.RosCtiSeznamIco2.MapaAifoType mapaAifo, AutorizacniToken token, ref List<string> log)
		{
			odstranitPripojeneStatutarniOrgany();
			if (statutarniOrgany == null)
			{
				return;
			}

			if (token.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
			{
				bool logStatutarniOrgan = false;

				if (statutarniOrgany.Length == 0)
				{
					logStatutarniOrgan = true;
				}

				foreach (StatutarniOrganResponseType statutarniOrgan in statutarniOrgany)
				{
					if (!statutarniOrgan.stavSpecified || (statutarniOrgan.stav == ISZR.RosCtiSeznamIco.StatutarniOrganStavTypeStav.Item0))
					{
						logStatutarniOrgan = true;
						var rosStatutarniOrgan = new RosStatutarniOrgan(this);
						if (statutarniOrgan.Item is FoType)
						{
							FoType fo = (FoType)statutarniOrgan.Item;
							if (fo.Item is LokalniAifoType)
							{
								rosStatutarniOrgan.StatutarniOrganAifo = Syvafen.KZR.ISZR.ZpracovaniCommon.DejAifo(mapaAifo, ((LokalniAifoType)fo.Item).Value);
							}
							else if (fo.Item is FoTextemPobytType)
							{
								var foTextem = (FoTextemPobytType)fo.Item;
								rosStatutarniOrgan.NazevText = foTextem.FoTextem;
								if (foTextem.AdresaPobytu.Item is string)
								{
									rosStatutarniOrgan.AdresaText = (string)foTextem.AdresaPobytu.Item;
								}
								else if (foTextem.AdresaPobytu.Item is int)
								{
									rosStatutarniOrgan.AdresaKod = (int)foTextem.AdresaPobytu.Item;
								}
							}
						}
						else if (statutarniOrgan.Item is NazevAdresaType)
						{
							var poPrav = (NazevAdresaType)statutarniOrgan.Item;
							if (poPrav.Adresa.Item is string)
							{
								rosStatutarniOrgan.AdresaText = (string)poPrav.Adresa.Item;
							}
							else if (poPrav.Adresa.Item is int)
							{
								rosStatutarniOrgan.AdresaKod = (int)poPrav.Adresa.Item;
							}
						}
						else if (statutarniOrgan.Item is int)
						{
							rosStatutarniOrgan.StatutarniOrganIco = (int)statutarniOrgan.Item;
						}

						RosStatutarniOrganSeznam.Add(rosStatutarniOrgan);

						DatumAktualizace = ((DatumAktualizace ?? DateTime.MinValue) < statutarniOrgan.ProvozniUdaje.CasZmeny ? statutarniOrgan.ProvozniUdaje.CasZmeny : DatumAktualizace);
					}
				}

				if (logStatutarniOrgan)
				{
					log.Add(token.CeskyNazevPolozky(enOpravneniROS.StatutarniOrgany));
				}
			}
		}
		
		/// <summary>
		/// Deletes each attached statutory body and then empties the list; both
		/// naplnitStatutarniOrgany overloads call it before looking at their input.
		/// </summary>
		private void odstranitPripojeneStatutarniOrgany()
		{
			foreach (RosStatutarniOrgan rosStatutarniOrgan in RosStatutarniOrganSeznam)
			{
				rosStatutarniOrgan.Smazat();
			}

			RosStatutarniOrganSeznam.Clear();
		}

		/// <summary>
		/// Refills this object from a natural-person response. The log starts with the business
		/// name item, and each fill step may append more. Deletions of old children happen now,
		/// while the new state is persisted only by a later Ulozit call.
		/// </summary>
		internal void Naplnit(FyzickaOsobaResponseType fyzickaOsoba, MapaAifoType mapaAifo, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			var log = new List<string> { autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) };
			// Starting from MinValue makes the max-of-CasZmeny steps depend only on this response;
			// if no step raised it, it is turned back into null below.
			DatumAktualizace = DateTime.MinValue;
			TypOsoby = (int)enOsoba.FyzickaOsoba;
			naplnitPravniForma(fyzickaOsoba.PravniForma, autorizacniToken, ref log);
			naplnitPravniStav(fyzickaOsoba.PravniStav, autorizacniToken, ref log);
			naplnitDatoveSchranky(fyzickaOsoba.DatoveSchranky, autorizacniToken, ref log);
			naplnitProvozovny(fyzickaOsoba.Provozovny, autorizacniToken, ref log);
			naplnitOsobyAgendy(fyzickaOsoba.OsobyAgendy, autorizacniToken, ref log);
			naplnitPodnikatel(fyzickaOsoba.Fo, mapaAifo, autorizacniToken, ref log);
			if ((DatumAktualizace == DateTime.MinValue) || DatumAktualizace == null)
			{
				DatumAktualizace = null;
			}
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, log);
		}

		/// <summary>
		/// Same sequence as the overload above for the RosCtiSeznamIco response types and the
		/// RosCtiSeznamIco2 map.
		/// </summary>
		internal void Naplnit(ISZR.RosCtiSeznamIco.FyzickaOsobaResponseType fyzickaOsoba, ISZR.RosCtiSeznamIco2.MapaAifoType mapaAifo, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			var log = new List<string> { autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) };
			DatumAktualizace = DateTime.MinValue;
			TypOsoby = (int)enOsoba.FyzickaOsoba;
			naplnitPravniForma(fyzickaOsoba.PravniForma, autorizacniToken, ref log);
			naplnitPravniStav(fyzickaOsoba.PravniStav, autorizacniToken, ref log);
			naplnitDatoveSchranky(fyzickaOsoba.DatoveSchranky, autorizacniToken, ref log);
			naplnitProvozovny(fyzickaOsoba.Provozovny, autorizacniToken, ref log);
			naplnitOsobyAgendy(fyzickaOsoba.OsobyAgendy, autorizacniToken, ref log);
			naplnitPodnikatel(fyzickaOsoba.Fo, mapaAifo, autorizacniToken, ref log);
			if ((DatumAktualizace == DateTime.MinValue) || DatumAktualizace == null)
			{
				DatumAktualizace = null;
			}
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, log);
		}

		/// <summary>
		/// Legal-person variant: it carries a single agenda person, so the old list is cleared
		/// explicitly and one item is added. Statutory bodies replace the entrepreneur step.
		/// </summary>
		internal void Naplnit(PravnickaOsobaResponseType pravnickaOsoba, MapaAifoType mapaAifo, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			var log = new List<string> { autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) };
			DatumAktualizace = DateTime.MinValue;
			TypOsoby = (int)enOsoba.PravnickaOsoba;
			naplnitPravniForma(pravnickaOsoba.PravniForma, autorizacniToken, ref log);
			naplnitPravniStav(pravnickaOsoba.PravniStav, autorizacniToken, ref log);
			naplnitDatoveSchranky(pravnickaOsoba.DatoveSchranky, autorizacniToken, ref log);
			naplnitProvozovny(pravnickaOsoba.Provozovny, autorizacniToken, ref log);
			odstranitPripojeneOsobyAgendy();
			pridatOsobaAgendy(pravnickaOsoba.OsobaAgendy, autorizacniToken, ref log);
			naplnitStatutarniOrgany(pravnickaOsoba.StatutarniOrgany, mapaAifo, autorizacniToken, ref log);
			if ((DatumAktualizace == DateTime.MinValue) || DatumAktualizace == null)
			{
				DatumAktualizace = null;
			}
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, log);
		}

		/// <summary>
		/// Same sequence as the legal-person overload above, for the RosCtiSeznamIco types with the
		/// RosCtiSeznamIco2 map.
		/// </summary>
		internal void Naplnit(ISZR.RosCtiSeznamIco.PravnickaOsobaResponseType pravnickaOsoba, ISZR.RosCtiSeznamIco2.MapaAifoType mapaAifo, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
		{
			var log = new List<string> { autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) };
			DatumAktualizace = DateTime.MinValue;
			TypOsoby = (int)enOsoba.PravnickaOsoba;
			naplnitPravniForma(pravnickaOsoba.PravniForma, autorizacniToken, ref log);
			naplnitPravniStav(pravnickaOsoba.PravniStav, autorizacniToken, ref log);
			naplnitDatoveSchranky(pravnickaOsoba.DatoveSchranky, autorizacniToken, ref log);
			naplnitProvozovny(pravnickaOsoba.Provozovny, autorizacniToken, ref log);
			odstranitPripojeneOsobyAgendy();
			pridatOsobaAgendy(pravnickaOsoba.OsobaAgendy, autorizacniToken, ref log);
			naplnitStatutarniOrgany(pravnickaOsoba.StatutarniOrgany, mapaAifo, autorizacniToken, ref log);
			if ((DatumAktualizace == DateTime.MinValue) || DatumAktualizace == null)
			{
				DatumAktualizace = null;
			}
			Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, log);
		}

		/// <summary>
		/// Removes only the kzr_ros_osoba row for the current id; child collections are not touched
		/// here.
		/// </summary>
		public void Smazat()
		{
			SmazatDleID(IdRosOsoba);
		}

		/// <summary>
		/// Inserts or updates the person row, then saves every child, all within one transaction.
		/// If the connector already has an open transaction, it joins it and leaves commit or
		/// rollback to the owner of that transaction.
		/// </summary>
		public void Ulozit()
		{
			// příprava připojení k DB
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZRDB);

			using (OleDbCommand cmdOsoba = this.cmdOsoba(dataConnector))
			{
				bool isTransactionStarted = false;

				if (dataConnector.IsTransactionStarted)
				{
					isTransactionStarted = true;
				}
				else
				{
					dataConnector.BeginTrans();
				}

				try
				{
					// DefaultInt, set by initialize, marks a row that was never stored.
					// GetIdentity runs the insert and returns the generated key, which is kept on
					// this object.
					if (IdRosOsoba == Syvafen.Core.Defaults.DefaultInt)
					{
						try
						{
							cmdOsoba.CommandText = "Insert Into kzr_ros_osoba (ais, kod_agenda, ico, typ_osoby, pravni_forma_kod, pravni_stav_kod, datum_aktualizace, datum_overeni, datum_notifikace) Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
							IdRosOsoba = dataConnector.GetIdentity(cmdOsoba);
						}
						catch (Exception e)
						{
							throw new DataException("Chyba při vkládání dat do tabulky kzr_ros_osoba", e);
						}
					}
					else
					{
						try
						{
							// The id parameter is added after the nine value parameters from
							// cmdOsoba, matching the trailing "id_ros_osoba = ?" in the update
							// text.
							cmdOsoba.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = IdRosOsoba;
							cmdOsoba.CommandText = "Update kzr_ros_osoba Set ais = ?, kod_agenda = ?, ico = ?, typ_osoby = ?, pravni_forma_kod = ?, pravni_stav_kod = ?, datum_aktualizace = ?, datum_overeni = ?, datum_notifikace = ? Where id_ros_osoba = ?";
							dataConnector.ExecuteNonQuery(cmdOsoba);
						}
						catch (Exception e)
						{
							throw new DataException("Chyba při aktualizaci dat v tabulce kzr_ros_osoba", e);
						}
					}

					// Children are saved after the person row, so a newly inserted person already
					// has its IdRosOsoba set when they are written.
					foreach (RosDatovaSchranka rosDatovaSchranka in RosDatovaSchrankaSeznam)
					{
						rosDatovaSchranka.Ulozit();
					}
					foreach (RosProvozovna rosProvozovna in RosProvozovnaSeznam)
					{
						rosProvozovna.Ulozit();
					}
					foreach (RosOsobaAgendy rosOsobaAgendy in RosOsobaAgendySeznam)
					{
						rosOsobaAgendy.Ulozit();
					}
					foreach (RosStatutarniOrgan rosStatutarniOrgan in RosStatutarniOrganSeznam)
					{
						rosStatutarniOrgan.Ulozit();
					}
					RosPodnikatel.Ulozit();

					if (!isTransactionStarted)
					{
						dataConnector.CommitTrans();
					}
				}
				catch (Exception)
				{
					// Rolls back only a transaction opened here, then rethrows so callers see the
					// original DataException or other error.
					if (!isTransactionStarted)
					{
						dataConnector.RollbackTrans();
					}
					throw;
				}
			}
		}

		/// <summary>
		/// Builds a command whose nine parameters follow the column order of both the insert and
		/// the update statement; reordering them would bind values to the wrong columns. The caller
		/// sets CommandText and disposes the command.
		/// </summary>
		private OleDbCommand cmdOsoba(DataConnector dataConnector)
		{
			OleDbCommand cmd = dataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@ais", OleDbType.Integer).Value = Ais;
			cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = KodAgenda;
			cmd.Parameters.Add("@ico", OleDbType.Integer).Value = Ico;
			cmd.Parameters.Add("@typOsoby", OleDbType.Integer).Value = TypOsoby;
			cmd.Parameters.Add("@pravniFormaKod", OleDbType.Integer).Value = (object)PravniFormaKod ?? DBNull.Value;
			cmd.Parameters.Add("@pravniStavKod", OleDbType.Integer).Value = (object)PravniStavKod ?? DBNull.Value;
			cmd.Parameters.Add("@datumAktualizace", OleDbType.Date).Value = (object)DatumAktualizace ?? DBNull.Value;
			cmd.Parameters.Add("@datumOvereni", OleDbType.Date).Value = (object)DatumOvereni ?? DBNull.Value;
			cmd.Parameters.Add("@datumNotifikace", OleDbType.Date).Value = (object)DatumNotifikace ?? DBNull.Value;
			return cmd;
		}

		/// <summary>
		/// Static delete by primary key. Any failure is rethrown as DataException naming the id.
		/// </summary>
		public static void SmazatDleID(int idRosOsoba)
		{
			try
			{
				// příprava připojení k DB
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZRDB);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					cmd.CommandText = "Delete From kzr_ros_osoba Where id_ros_osoba = ?";
					cmd.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

					dataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception e)
			{
				throw new DataException("Chyba při mazání dat z tabulky kzr_ros_osoba pro IdRosOsoba = " + idRosOsoba, e);
			}
		}

		/// <summary>
		/// Deletes every kzr_ros_osoba row with this IČO, across all AIS and agendas.
		/// </summary>
		public static void SmazatDleICO(int ICO)
		{
			try
			{
				// příprava připojení k DB
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZRDB);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					cmd.CommandText = "Delete From kzr_ros_osoba Where ico = ?";
					cmd.Parameters.Add("@ico", OleDbType.Integer).Value = ICO;

					dataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception e)
			{
				throw new DataException($"Chyba při mazání dat z tabulky kzr_ros_osoba pro IČO = {ICO}", e);
			}
		}

		/// <summary>
		/// Marks the instance as not yet stored, so Ulozit will insert it unless a later load
		/// replaces the id.
		/// </summary>
		private void initialize()
		{
			IdRosOsoba = Syvafen.Core.Defaults.DefaultInt;
		}

		/// <summary>
		/// If no row matches, only IdRosOsoba is set, and Ico, Ais and KodAgenda stay at their
		/// defaults; a caller creating a new person must assign them before Ulozit.
		/// </summary>
		public RosOsoba(int ico, int kodAis, string agenda)
		{
			initialize();
			naplnit(ico, kodAis, agenda);
		}

		/// <summary>
		/// Loads the person linked to the given statutory body.
		/// </summary>
		public RosOsoba(RosStatutarniOrgan rosStatutarniOrgan)
		{
			naplnit(rosStatutarniOrgan);
		}

		public RosOsoba(DataRow row)
		{
			initialize();
			naplnit(row);
		}

		/// <summary>
		/// These internal constructors let a child object reach its owning person by loading the
		/// row with the child's IdRosOsoba.
		/// </summary>
		internal RosOsoba(RosDatovaSchranka ds)
		{
			initialize();
			naplnit(ds.IdRosOsoba);
		}

		internal RosOsoba(RosProvozovna provozovna)
		{
			initialize();
			naplnit(provozovna.IdRosOsoba);
		}

		internal RosOsoba(RosOsobaAgendy osobaAgendy)
		{
			initialize();
			naplnit(osobaAgendy.IdRosOsoba);
		}

		internal RosOsoba(RosPodnikatel rosPodnikatel)
		{
			initialize();
			naplnit(rosPodnikatel.IdRosOsoba);
		}
	}
}
