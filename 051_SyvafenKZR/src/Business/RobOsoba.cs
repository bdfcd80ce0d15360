/*
 * RobOsoba holds one person record from the kzr_rob_osoba table: identifiers, names, birth and
 * death data, permanent and delivery addresses, data box fields and contact details. Database
 * loading goes through the naplnit overloads, which find a row by id or by Aifo, AIS code and
 * agenda and copy it with naplnit(DataRow). The static list method turns each matching row into a
 * RobOsoba through the DataRow constructor. The naplnit* item methods take register items that
 * carry a status, clear the target fields first, move DatumAktualizace forward to the latest
 * change time and add the item's display name to a caller's log. Related objects and lists are
 * created lazily on first read, and the object setters keep the matching Kod properties in step.
 */
using Syvafen.Core;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RobCtiAifo;
using Syvafen.KZR.ISZR.RobCtiAifo2;
using Syvafen.KZR.ISZR.RobCtiHromadneAifo;
using Syvafen.KZR.ISZR.RobCtiHromadneAifo2;
using Syvafen.KZR.ISZR.Services.Interfaces;
using Syvafen.Core.Data;
using Syvafen.Data;
using System;
using System.Collections.Generic;
using System.Data;

namespace Syvafen.KZR.Business {
	public partial class RobOsoba {
		#region Promenné
		
		/// <summary>
		/// Cached related objects; each stays null until its getter runs with the matching code
		/// present, or until a value is assigned through the setter.
		/// </summary>
		private RnAdresniMisto _trvalyPobytObj;		
		private RnAdresniMisto _dorucovaciAdresaObj;
		private RnObec _narozeniMistoObecObj;
		private RnMOP _narozeniMistoMOPObj;
		private RnObec _umrtiMistoObecObj; 
		private RnMOP _umrtiMistoMOPObj;
		private RobHistorickeAifoSeznam _robHistorickeAifoSeznam;
		private RobDokladSeznam _robDokladSeznam;
		private RobCertifikatSeznam _robCertifikatSeznam;
		#endregion
		
		#region Properties
		public int IdRobOsoba { get; set; }
		public int Ais { get; set; }
		public string KodAgenda { get; set; }
		public Guid Aifo { get; set; }
		public string Jmeno { get; set; }
		public string Prijmeni { get; set; }
		public DateTime NarozeniDatum { get; set; }
		public string NarozeniMistoText { get; set; }
		public Nullable<int> NarozeniMistoObecKod { get; set; }
		public Nullable<int> NarozeniMistoMOPKod { get; set; }
		public string NarozeniMistoStatText { get; set; }
		public Nullable<DateTime> UmrtiDatum { get; set; }
		public string UmrtiMistoText { get; set; }
		public string UmrtiMistoStatText { get; set; }
		public Nullable<DateTime> UmrtiDatumPmRozhodnuti { get; set; }
		public string StatniObcanstvi { get; set; }
		/// <summary>
		/// Created on first read with this person as owner and reused afterwards, so this property
		/// never returns null.
		/// </summary>
		public RobDokladSeznam RobDokladSeznam {
			get {
				if (_robDokladSeznam == null) {
					_robDokladSeznam = new RobDokladSeznam(this);
				}
				return _robDokladSeznam;
			}
		}
		public RobCertifikatSeznam RobCertifikatSeznam {
			get {
				if (_robCertifikatSeznam == null) {
					_robCertifikatSeznam = new RobCertifikatSeznam(this);
				}
				return _robCertifikatSeznam;
			}
		}
		public string Idds { get; set; }	
		public string TypNazevDs { get; set; }
		public string DorucovaciAdresaText { get; set; }
		public string DorucovaciAdresaPostovniPrihradka { get; set; }
		public string DorucovaciAdresaDodavaciSchranka { get; set; }
		public Nullable<int> UmrtiMistoObecKod { get; set; }
		public Nullable<int> UmrtiMistoMOPKod { get; set; }
		public Nullable<int> TrvalyPobytKod { get; set; }
		public Nullable<int> DorucovaciAdresaKod { get; set; }
		/// <summary>
		/// True when any of the four delivery fields carries data: the code has a value or one of
		/// the three texts is not whitespace; for example a post box text of "  " with everything
		/// else empty gives false.
		/// </summary>
		public bool JeDorucovaciAdresa {
			get {
				if (this.DorucovaciAdresaKod.HasValue || !String.IsNullOrWhiteSpace(this.DorucovaciAdresaText) ||
					!String.IsNullOrWhiteSpace(this.DorucovaciAdresaDodavaciSchranka) || !String.IsNullOrWhiteSpace(this.DorucovaciAdresaPostovniPrihradka)) {
					return true;
				}
				return false;
			}	
		}

		/// <summary>
		/// The getter builds the permanent residence object only when TrvalyPobytKod has a value
		/// and returns null otherwise. Once cached, the same object is returned even if
		/// TrvalyPobytKod is later changed directly. The setter copies the object's Kod into
		/// TrvalyPobytKod, and null clears both.
		/// </summary>
		public RnAdresniMisto TrvalyPobytObj {
			get {
				if (_trvalyPobytObj == null) {
					if (TrvalyPobytKod.HasValue) {
						_trvalyPobytObj = new RnAdresniMisto(this, enTypAdresy.trvala);
					}
				}
				return _trvalyPobytObj;
			}
			set {
				_trvalyPobytObj = value;
				if (value != null) {
					TrvalyPobytKod = value.Kod;
				} else {
					TrvalyPobytKod = null;
				}
			}
		}
		/// <summary>
		/// Same lazy pattern as TrvalyPobytObj, using DorucovaciAdresaKod and the delivery address
		/// type.
		/// </summary>
		public RnAdresniMisto DorucovaciAdresaObj {
			get {
				if (_dorucovaciAdresaObj == null) {
					if (DorucovaciAdresaKod.HasValue) {
						_dorucovaciAdresaObj = new RnAdresniMisto(this, enTypAdresy.dorucovaci);
					}
				}
				return _dorucovaciAdresaObj;
			}
			set {
				_dorucovaciAdresaObj = value;
				if (value != null) {
					DorucovaciAdresaKod = value.Kod;
				} else {
					DorucovaciAdresaKod = null;
				}
			}
		}
		/// <summary>
		/// Birth municipality; built only when NarozeniMistoObecKod has a value, and the setter
		/// keeps that code equal to the assigned object's Kod.
		/// </summary>
		public RnObec NarozeniMistoObecObj {
			get {
				if (this._narozeniMistoObecObj == null) {
					if (this.NarozeniMistoObecKod.HasValue) {
						this._narozeniMistoObecObj = new RnObec(this, enTypMista.narozeni);
					}
				}
				return this._narozeniMistoObecObj;
			}
			set {
				this._narozeniMistoObecObj = value;
				if (value != null) {
					this.NarozeniMistoObecKod = value.Kod;
				} else {
					this.NarozeniMistoObecKod = null;
				}
			}
		}
		/// <summary>
		/// Birth MOP object; follows the same rules, keyed by NarozeniMistoMOPKod.
		/// </summary>
		public RnMOP NarozeniMistoMOPObj {
			get {
				if (this._narozeniMistoMOPObj == null) {
					if (this.NarozeniMistoMOPKod.HasValue) {
						this._narozeniMistoMOPObj = new RnMOP(this, enTypMista.narozeni);
					}
				}
				return this._narozeniMistoMOPObj;
			}
			set {
				this._narozeniMistoMOPObj = value;
				if (value != null) {
					this.NarozeniMistoMOPKod = value.Kod;
				} else {
					this.NarozeniMistoMOPKod = null;
				}
			}
		}
		/// <summary>
		/// Death municipality; built with the death place type when UmrtiMistoObecKod has a value.
		/// </summary>
		public RnObec UmrtiMistoObecObj {
			get {
				if (_umrtiMistoObecObj == null) {
					if (UmrtiMistoObecKod.HasValue) {
						_umrtiMistoObecObj = new RnObec(this, enTypMista.umrti);
					}
				}
				return _umrtiMistoObecObj;
			}
			set {
				_umrtiMistoObecObj = value;
				if (value != null) {
					UmrtiMistoObecKod = value.Kod;
				} else {
					UmrtiMistoObecKod = null;
				}
			}
		}
		/// <summary>
		/// Death MOP object, keyed by UmrtiMistoMOPKod; null when that code is empty.
		/// </summary>
		public RnMOP UmrtiMistoMOPObj {
			get {
				if (_umrtiMistoMOPObj == null) {
					if (UmrtiMistoMOPKod.HasValue) {
						_umrtiMistoMOPObj = new RnMOP(this, enTypMista.umrti);
					}
				}
				return _umrtiMistoMOPObj;
			}
			set {
				_umrtiMistoMOPObj = value;
				if (value != null) {
					UmrtiMistoMOPKod = value.Kod;
				} else {
					UmrtiMistoMOPKod = null;
				}
			}
		}

		public DateTime? DatumAktualizace { get; set; }
		public DateTime? DatumOvereni { get; set; }
		public DateTime? DatumNotifikace { get; set; }
		public DateTime? DatumZmenyTrvalyPobyt { get; set; }
		public Nullable<int> Zpusobilost { get; set; }
		public bool JeAdresaUradu { get; set; }

		public string RodnePrijmeni { get; set; }
		public string Pohlavi { get; set; }
		public string RodinnyStavPartnerstvi { get; set; }
		public string OmezeniSvepravnosti { get; set; }
		public string Email { get; set; }
		public string Telefon { get; set; }

		/// <summary>
		/// Historical AIFO list, created on first read with this person as owner and then reused.
		/// </summary>
		public RobHistorickeAifoSeznam RobHistorickeAifoSeznam {
			get {
				if (this._robHistorickeAifoSeznam == null) {
					this._robHistorickeAifoSeznam = new RobHistorickeAifoSeznam(this);
				}
				return this._robHistorickeAifoSeznam;
			}
		}

		#endregion
		#region Metody
		/// <summary>
		/// Vrati seznam objektů RobOsoba s datumem notifikace v intervalu od - do pro zadaný agendu a systém
		/// </summary>
		public static List<RobOsoba> DejSeznamOsobaProNotifikace(int idAis, string kodAgenda, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo) {
			List<RobOsoba> lst = new List<RobOsoba>();
			DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Tabulky);
			using (System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand()) {
				// OleDb binds ? placeholders by position, not by parameter name, so the parameters
				// must be added in the same order as the placeholders appear.
				cmd.CommandText = "Select * From kzr_rob_osoba Where ais = ? And kod_agenda = ? And datum_notifikace >= ?";
				cmd.Parameters.Add("@ais", System.Data.OleDb.OleDbType.Integer).Value = idAis;
				cmd.Parameters.Add("@kodAgenda", System.Data.OleDb.OleDbType.VarChar, 15).Value = kodAgenda;
				cmd.Parameters.Add("@datumNotifikaceOd", System.Data.OleDb.OleDbType.Date).Value = datumNotifikaceOd;
				// Without an upper bound the interval is open: every row with datum_notifikace on
				// or after the lower bound is returned. Both bounds are inclusive. The extra
				// placeholder is appended to the end of the text, which matches the parameter
				// added last.
				if (datumNotifikaceDo.HasValue) {
					cmd.CommandText += " And datum_notifikace <= ?";
					cmd.Parameters.Add("@datumNotifikaceDo", System.Data.OleDb.OleDbType.Date).Value = datumNotifikaceDo;
				}
				// No matching rows give an empty list, not null.
				DataTable dt = conn.GetData(cmd);
				foreach (DataRow dr in dt.Rows) {
					lst.Add(new RobOsoba(dr));
				}
			}
			return lst;
		}

		/// <summary>
		/// Loads by id_ros_osoba. When no row matches, the object is left as it was. When several
		/// rows match, only the first is used. Any exception, including one from the row copy, is
		/// rethrown as DataException with the id in the message.
		/// </summary>
		private void naplnit(int idRosOsoba) {
			try {
				DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Tabulky);
				using (System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand()) {
					cmd.CommandText = "Select * From kzr_rob_osoba Where id_ros_osoba = ?";
					cmd.Parameters.Add("@idRosOsoba", System.Data.OleDb.OleDbType.Integer).Value = idRosOsoba;
					DataTable dt = conn.GetData(cmd);
					if (dt.Rows.Count > 0) {
						naplnit(dt.Rows[0]);
					}
				}
			} catch (Exception ex) {
				throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání dat z tabulky kzr_rob_osoba pro IdRosOsoba = " + idRosOsoba.ToString(), ex);
			}
		}

		/// <summary>
		/// Copies one kzr_rob_osoba row into the properties. The required columns use Convert, so a
		/// DBNull id, ais or birth date throws InvalidCastException. A DBNull aifo becomes an empty
		/// string, which makes the Guid constructor throw FormatException. The other columns go
		/// through DAKonverze into nullable or string properties.
		/// </summary>
		private void naplnit(DataRow row) {
			IdRobOsoba = Convert.ToInt32(row["id_rob_osoba"]);
			Ais = Convert.ToInt32(row["ais"]);
			KodAgenda = Convert.ToString(row["kod_agenda"]);
			Aifo = new Guid(Convert.ToString(row["aifo"]));
			Jmeno = Convert.ToString(row["jmeno"]);
			Prijmeni = Convert.ToString(row["prijmeni"]);
			NarozeniDatum = Convert.ToDateTime(row["narozeni_datum"]);
			NarozeniMistoText = DAKonverze.ToString(row["narozeni_misto_text"]);
			NarozeniMistoObecKod = DAKonverze.ToInt32(row["narozeni_misto_obec_kod"]);
			NarozeniMistoMOPKod = DAKonverze.ToInt32(row["narozeni_misto_mop_kod"]);
			NarozeniMistoStatText = DAKonverze.ToString(row["narozeni_misto_stat_text"]);
			UmrtiDatum = DAKonverze.ToDateTime(row["umrti_datum"]);
			UmrtiMistoText = DAKonverze.ToString(row["umrti_misto_text"]);
			UmrtiMistoStatText = DAKonverze.ToString(row["umrti_misto_stat_text"]);
			UmrtiDatumPmRozhodnuti = DAKonverze.ToDateTime(row["umrti_datum_pm_rozhodnuti"]);
			StatniObcanstvi = DAKonverze.ToString(row["statni_obcanstvi"]);
			Idds = DAKonverze.ToString(row["idds"]); 
			TypNazevDs = DAKonverze.ToString(row["typ_nazev_ds"]);
			DorucovaciAdresaText = DAKonverze.ToString(row["dorucovaci_adresa_text"]);
			DorucovaciAdresaPostovniPrihradka = DAKonverze.ToString(row["dorucovaci_adresa_postovni_prihradka"]);
			DorucovaciAdresaDodavaciSchranka = DAKonverze.ToString(row["dorucovaci_adresa_dodavaci_schranka"]);
			UmrtiMistoObecKod = DAKonverze.ToInt32(row["umrti_misto_obec_kod"]);
			UmrtiMistoMOPKod = DAKonverze.ToInt32(row["umrti_misto_mop_kod"]);
			TrvalyPobytKod = DAKonverze.ToInt32(row["trvaly_pobyt_kod"]);
			DorucovaciAdresaKod = DAKonverze.ToInt32(row["dorucovaci_adresa_kod"]);
			DatumAktualizace = DAKonverze.ToDateTime(row["datum_aktualizace"]);
			Zpusobilost = DAKonverze.ToInt32(row["zpusobilost"]);
			DatumOvereni = DAKonverze.ToDateTime(row, "datum_overeni");
			DatumNotifikace = DAKonverze.ToDateTime(row, "datum_notifikace");
			DatumZmenyTrvalyPobyt = DAKonverze.ToDateTime(row, "datum_zmeny_trvaly_pobyt");
			// If the helper returns null for je_adresa_uradu, .Value throws
			// InvalidOperationException.
			JeAdresaUradu = DAKonverze.ToBoolean(row, "je_adresa_uradu").Value;
			RodnePrijmeni = DAKonverze.ToString(row["rodne_prijmeni"]);
			Pohlavi = DAKonverze.ToString(row["pohlavi"]);
			RodinnyStavPartnerstvi = DAKonverze.ToString(row["rodinny_stav_partnerstvi"]);
			OmezeniSvepravnosti = DAKonverze.ToString(row["omezeni_svepravnosti"]);
			Email = DAKonverze.ToString(row["email"]);
			Telefon = DAKonverze.ToString(row["telefon"]);
		}

		/// <summary>
		/// Loads by Aifo, AIS code and agenda. The AIS code is first turned into the table's AIS id
		/// with GetIdAisByCode. When no row matches, the object keeps its previous values. Errors
		/// are wrapped in DataException with the Aifo in the message.
		/// </summary>
		private void naplnit(Guid Aifo , int kodAis, string agenda) {
			try {
				DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Tabulky);
				using (System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand()) {
					AisData aisData = new AisData();
					cmd.CommandText = "Select * From kzr_rob_osoba Where aifo = ? And ais = ? And  kod_agenda = ?";
					 cmd.Parameters.Add("@aifo", System.Data.OleDb.OleDbType.Guid).Value = Aifo;
					// Parameters are added in the same order as the placeholders: aifo, ais, then
					// agenda.
					cmd.Parameters.Add("@ais", System.Data.OleDb.OleDbType.Integer).Value = aisData.GetIdAisByCode(kodAis);
					cmd.Parameters.Add("@kodAgenda", System.Data.OleDb.OleDbType.VarChar, 15).Value = agenda;
					DataTable dt = conn.GetData(cmd);
					if (dt.Rows.Count > 0) {
						naplnit(dt.Rows[0]);
					}
				}
			} catch (Exception ex) {
				throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání dat z tabulky kzr_rob_osoba pro aifo = " + Aifo.ToString(), ex);
			}
		}

		/// <summary>
		/// Clears Jmeno first, so a missing or rejected item never leaves an older name behind. The
		/// item's name is logged when the item is null or accepted, and skipped only when it
		/// carries a status other than A.
		/// </summary>
		private void naplnitJmeno(IJmenoStavType jmeno, AutorizacniToken token, ref List<string> log) {
			this.Jmeno = string.Empty;
			bool zapsatDoLogu = true;
			if (jmeno != null) {
				// The item is accepted when it has no status or its status is A.
				if (!jmeno.stavSpecified || jmeno.stav == Syvafen.IDM.ISZR.StavType.A) {
					// A null Value leaves Jmeno as the empty string set above.
					if (jmeno.Value != null) {
						this.Jmeno = jmeno.Value;
					}
					// With a nullable DatumAktualizace, the comparison is false while it is null,
					// so a change time only moves a date that is already set and only forward: an
					// earlier zmenaCas leaves it unchanged.
					if (jmeno.zmenaCasSpecified && this.DatumAktualizace < jmeno.zmenaCas) {
						this.DatumAktualizace = jmeno.zmenaCas;
					}
				} else {
					zapsatDoLogu = false;
				}
			}
			if (zapsatDoLogu) {
				log.Add(token.CeskyNazevPolozky(enOpravneniROB.Jmeno));
			}
		}

		/// <summary>
		/// Same accept-and-log rules as naplnitJmeno. Here Value is assigned without a null check,
		/// so Prijmeni can end up null rather than empty.
		/// </summary>
		private void naplnitPrijmeni(IPrijmeniStavType prijmeni, AutorizacniToken token, ref List<string> log) {
			this.Prijmeni = string.Empty;
			bool zapsatDoLogu = true;
			if (prijmeni != null) {
				if (!prijmeni.stavSpecified || prijmeni.stav == Syvafen.IDM.ISZR.StavType.A) {
					this.Prijmeni = prijmeni.Value;
					if (prijmeni.zmenaCasSpecified && this.DatumAktualizace < prijmeni.zmenaCas) {
						this.DatumAktualizace = prijmeni.zmenaCas;
					}
				} else {
					zapsatDoLogu = false;
				}
			}
			if (zapsatDoLogu) {
				log.Add(token.CeskyNazevPolozky(enOpravneniROB.Prijmeni));
			}
		}

		/// <summary>
		/// Starts from Defaults.DefaultDatetime, which stays when the item is null or rejected. A
		/// null item is still logged.
		/// </summary>
		private void naplnitDatumNarozeni(IDatumNarozeniStavType datumNarozeni, AutorizacniToken token, ref List<string> log) {
			this.NarozeniDatum = Defaults.DefaultDatetime;
			bool zapsatDoLogu = true;
			if (datumNarozeni != null) {
				if (!datumNarozeni.stavSpecified || datumNarozeni.stav == Syvafen.IDM.ISZR.StavType.A) {

					this.NarozeniDatum = datumNarozeni.Value;
					if (datumNarozeni.zmenaCasSpecified && this.DatumAktualizace < datumNarozeni.zmenaCas) {
						this.DatumAktualizace = datumNarozeni.zmenaCas;
					}
				} else {
					zapsatDoLogu = false;
				}
			}
			if (zapsatDoLogu) {
				log.Add(token.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni));
			}
		}

		/// <summary>
		/// Clears all four birth place fields and then fills them from Item. Item is checked
		/// against the Czech place type and the world place type from five response namespaces. An
		/// Item of none of these types leaves all four fields null, but the change time is still
		/// applied and the item is still logged.
		/// </summary>
		private void naplnitMistoNarozeni(IMistoNarozeniStavType mistoNarozeni, AutorizacniToken token, ref List<string> log) {
			this.NarozeniMistoMOPKod = null;
			this.NarozeniMistoObecKod = null;
			this.NarozeniMistoText = null;
			this.NarozeniMistoStatText = null;
			bool zapsatDoLogu = true;
			if (mistoNarozeni != null) {
				if (!mistoNarozeni.stavSpecified || mistoNarozeni.stav == Syvafen.IDM.ISZR.StavType.A) {
					
					//Podle typů
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.MistoCrType) {
						// The value goes to the municipality code only when the obec flag is both
						// specified and true; for example, obecSpecified false with obec true
						// still stores the value as a MOP code.
						if (((Syvafen.KZR.ISZR.MistoCrType)mistoNarozeni.Item).obecSpecified && ((Syvafen.KZR.ISZR.MistoCrType)mistoNarozeni.Item).obec) {
							this.NarozeniMistoObecKod = ((Syvafen.KZR.ISZR.MistoCrType)mistoNarozeni.Item).Value;
						} else {
							this.NarozeniMistoMOPKod = ((Syvafen.KZR.ISZR.MistoCrType)mistoNarozeni.Item).Value;
						}
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.MistoSvetType) {
						// A foreign place fills the place text and the state text, which is the
						// Stat value converted with ToString.
						this.NarozeniMistoText = ((Syvafen.KZR.ISZR.MistoSvetType)mistoNarozeni.Item).MistoSvet;
						this.NarozeniMistoStatText = ((Syvafen.KZR.ISZR.MistoSvetType)mistoNarozeni.Item).Stat.ToString();
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType) {
						if (((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoNarozeni.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoNarozeni.Item).obec) {
							this.NarozeniMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoNarozeni.Item).Value;
						} else {
							this.NarozeniMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoNarozeni.Item).Value;
						}
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiAifo.MistoSvetType) {
						this.NarozeniMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoSvetType)mistoNarozeni.Item).MistoSvet;
						this.NarozeniMistoStatText = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoSvetType)mistoNarozeni.Item).Stat.ToString();
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType) {
						if (((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoNarozeni.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoNarozeni.Item).obec) {
							this.NarozeniMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoNarozeni.Item).Value;
						} else {
							this.NarozeniMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoNarozeni.Item).Value;
						}
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoSvetType) {
						this.NarozeniMistoText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoSvetType)mistoNarozeni.Item).MistoSvet;
						this.NarozeniMistoStatText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoSvetType)mistoNarozeni.Item).Stat.ToString();
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType) {
						if (((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoNarozeni.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoNarozeni.Item).obec) {
							this.NarozeniMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoNarozeni.Item).Value;
						} else {
							this.NarozeniMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoNarozeni.Item).Value;
						}
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType) {
						this.NarozeniMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)mistoNarozeni.Item).MistoSvet;
						this.NarozeniMistoStatText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)mistoNarozeni.Item).Stat.ToString();
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType) {
						if (((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoNarozeni.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoNarozeni.Item).obec) {
							this.NarozeniMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoNarozeni.Item).Value;
						} else {
							this.NarozeniMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoNarozeni.Item).Value;
						}
					}
					if (mistoNarozeni.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoSvetType) {
						this.NarozeniMistoText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoSvetType)mistoNarozeni.Item).MistoSvet;
						this.NarozeniMistoStatText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoSvetType)mistoNarozeni.Item).Stat.ToString();
					}
					if (mistoNarozeni.zmenaCasSpecified && this.DatumAktualizace < mistoNarozeni.zmenaCas) {
						this.DatumAktualizace = mistoNarozeni.zmenaCas;
					}
				} else {
					zapsatDoLogu = false;
				}
			}
			if (zapsatDoLogu) {
				log.Add(token.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni));
			}
		}

		/// <summary>
		/// Starts from null, so a missing death date clears any earlier value.
		/// </summary>
		private void naplnitDatumUmrti(IDatumUmrtiStavType datumUmrti, AutorizacniToken token, ref List<string> log) {
			this.UmrtiDatum = null;
			bool zapsatDoLogu = true;
			// A Value equal to DateTime.MinValue counts as no date: UmrtiDatum stays null,
			// DatumAktualizace is untouched, but zapsatDoLogu stays true, so the item is still
			// logged.
			if (datumUmrti != null && datumUmrti.Value != DateTime.MinValue) {
				if (!datumUmrti.stavSpecified || datumUmrti.stav == Syvafen.IDM.ISZR.StavType.A) {
					this.UmrtiDatum = datumUmrti.Value;
					if (datumUmrti.zmenaCasSpecified && this.DatumAktualizace < datumUmrti.zmenaCas) {
						this.DatumAktualizace = datumUmrti.zmenaCas;
					}
				} else {
					zapsatDoLogu = false;
				}
			}
			if (zapsatDoLogu) {
				log.Add(token.CeskyNazevPolozky(enOpravneniROB.DatumUmrti));
			}
		}
		#endregion
	}
}
