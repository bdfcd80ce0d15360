/*
 * Loads, saves and deletes one row of the kzr_rn_orp table through the KodovnikySQL connector,
 * mapping its columns onto the properties of RnORP. A constructor fills the object at once by
 * code, given either directly or through an RnPOU. Ulozit writes the object back as an insert or
 * an update, depending on whether the code already exists, and Smazat removes the row. Both the
 * insert and the update take their parameters from cmdORP, whose order must follow the "?"
 * placeholders because OleDb binds them by position, not by name. Database errors are rethrown as
 * the Core DataException, with the table name in the message.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Connector;
using Syvafen.KZR.Business;
using System;
using System.Data;
using System.Data.OleDb;
using DataConnector = Syvafen.Core.Data.DataConnector;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	public class RnORP
	{
		/// <summary>Kod</summary>
		public int Kod { get; set; }
		/// <summary>FK z RnVUSC</summary>
		public int VuscKod { get; set; }
		public int SpravniObecKod { get; set; }
		public decimal IdTransRuian { get; set; }
		public string Nazev { get; set; }
		/// <summary>Nespravný záznam</summary>
		public System.Boolean? Nespravny { get; set; }
		public decimal? NzIdGlobalni { get; set; }
		public DateTime? PlatiOd { get; set; }
		/// <summary>
		/// Created on the first read of RnVUSC and never reset, so changing VuscKod afterwards does
		/// not replace the cached object.
		/// </summary>
		private RnVUSC _RnVUSC;
		/// <summary>
		/// Graficky cilovy objekt (VUSC) ORP
		/// </summary>
		public RnVUSC RnVUSC
		{
			get
			{
				if ( _RnVUSC == null )
				{
					_RnVUSC = new RnVUSC( this );
				}
				return _RnVUSC;
			}
		}

		public int Okres { get; set; }

		/// <summary>
		/// Metoda nacita ORP dle kodu zadaneho v parametru
		/// </summary>
		/// <param name="oRPKod">kod požadovaného ORP</param>
		private void Naplnit( int oRPKod )
		{
			// When no row has the code, no property is set and the object keeps its defaults (Kod
			// 0, Nazev null) without an error. A NULL in a column read with Convert.ToInt32 or
			// Convert.ToDecimal throws, and every exception here is rethrown as DataException
			// naming the requested code.
			try
			{
				// udaje ohledne ORP
				DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );

				using ( var cmd = DataConnector.GetNewCommand() )
				{
					cmd.CommandText = "Select * From kzr_rn_orp Where kod = ?";
					cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = oRPKod;
					DataTable data = DataConnector.GetData( cmd );
					if ( data.Rows.Count > 0 )
					{
						this.Kod = Convert.ToInt32( data.Rows[ 0 ][ "kod" ] );
						this.SpravniObecKod = Convert.ToInt32( data.Rows[ 0 ][ "spravni_obec_kod" ] );
						this.VuscKod = Convert.ToInt32( data.Rows[ 0 ][ "vusc_kod" ] );
						this.IdTransRuian = Convert.ToDecimal( data.Rows[ 0 ][ "id_trans_ruian" ] );
						this.Nazev = Convert.ToString( data.Rows[ 0 ][ "nazev" ] );
						this.Nespravny = DAKonverze.ToBoolean( data.Rows[ 0 ][ "nespravny" ] );
						this.NzIdGlobalni = DAKonverze.ToDecimal( data.Rows[ 0 ][ "nz_id_globalni" ] );
						this.PlatiOd = DAKonverze.ToDateTime( data.Rows[ 0 ][ "plati_od" ] );
						// okres_kod is read only when the result contains that column, so against
						// a table without it Okres stays 0.
						if ( data.Columns.Contains( "okres_kod" ) )
							this.Okres = Convert.ToInt32( data.Rows[ 0 ][ "okres_kod" ] );
					}
				}
			}
			catch ( Exception ex )
			{
				throw new DataException( "Chyba při načítání dat z tabulky kzr_rn_orp pro kod = " + oRPKod, ex );
			}
		}

		public void Smazat()
		{
			// Deletes by the current Kod, so an object whose load found no row deletes by code 0.
			SmazatDleID( Kod );
		}

		/// <summary>
		/// Probes for the okres_kod column by running a query that names it. If that query throws,
		/// the column is taken as missing and is added with ALTER TABLE as NOT NULL DEFAULT 0,
		/// which gives existing rows the value 0. The result is true only when the probe query ran
		/// without an exception.
		/// </summary>
		private bool ExistujeSloupecOkresKod()
		{
			bool existuje = true;

			DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );
			using ( OleDbCommand cmd = DataConnector.GetNewCommand() )
			{
				cmd.CommandText = "Select count(*) From kzr_rn_orp Where okres_kod = 0";
				try
				{
					// Only whether this query throws matters here; the count itself is not used.
					int? pocet = DataConnector.GetScalar( cmd ) ?? -1;
				}
				catch ( Exception )
				{
					existuje = false;
				}
			}

			// pridani sloupce
			if ( !existuje )
			{
				using ( OleDbCommand cmd = DataConnector.GetNewCommand() )
				{
					cmd.CommandText = "ALTER TABLE kzr_rn_orp ADD okres_kod int NOT NULL DEFAULT 0";
					try
					{
						DataConnector.ExecuteNonQuery( cmd );
					}
					catch ( Exception )
					{
						existuje = false;
					}
				}
			}


			return existuje;
		}

		/// <summary>
		/// Saves by Kod: a count query decides between insert and update. That query runs outside
		/// any try, so its errors reach the caller unwrapped.
		/// </summary>
		public void Ulozit()
		{
			DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );
			int? pocet;
			// zjisteni, zda uz zaznam existuje
			using ( OleDbCommand cmd = DataConnector.GetNewCommand() )
			{
				cmd.CommandText = "Select count(*) From kzr_rn_orp Where kod = ?";
				cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = Kod;
				// A null scalar becomes -1 and, like a count of 0, leads to the insert branch.
				pocet = DataConnector.GetScalar( cmd ) ?? -1;
			}

			// pokud zaznam neexistuje, tak jej vytvorime
			if ( pocet < 1 )
			{
				try
				{
					using ( OleDbCommand cmd = cmdORP( DataConnector, this ) )
					{
						// Columns are listed in the same order as the parameters from cmdORP, with
						// kod last, because the "?" marks bind by position.
						cmd.CommandText = "Insert Into kzr_rn_orp (vusc_kod, spravni_obec_kod, id_trans_ruian, nazev, nespravny, nz_id_globalni, plati_od, okres_kod, kod) Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
						DataConnector.ExecuteNonQuery( cmd );
					}
				}
				catch ( Exception ex )
				{
					// A foreign-key failure on vusc_kod throws its own DataException inside this
					// call, so the generic exception below is reached only for other errors.
					this.ZpracujChybuUkladani( ex );
					throw new DataException( "Chyba při vkládání dat do tabulky kzr_rn_orp", ex );
				}
			}
			else
			{
				// aktualizace záznamu
				try
				{
					using ( OleDbCommand cmd = cmdORP( DataConnector, this ) )
					{
						// The Set list and the closing Where kod = ? follow the same parameter
						// order as the insert, so cmdORP serves both statements unchanged.
						cmd.CommandText = "Update kzr_rn_orp Set vusc_kod = ?, " +
							"spravni_obec_kod = ?, " +
							"id_trans_ruian = ?, " +
							"nazev = ?, " +
							"nespravny = ?, " +
							"nz_id_globalni = ?, " +
							"plati_od = ?, " +
							"okres_kod = ? " +
							" Where kod = ?";
						DataConnector.ExecuteNonQuery( cmd );
					}
				}
				catch ( Exception ex )
				{
					this.ZpracujChybuUkladani( ex );
					throw new DataException( "Chyba při aktualizaci dat v tabulce kzr_rn_orp", ex );
				}
			}
		}

		/// <summary>
		/// Recognises the foreign-key violation only by finding the constraint name in the message
		/// text. It then throws a message naming VuscKod, without the inner exception; for any
		/// other error it returns, and the caller throws its generic exception.
		/// </summary>
		private void ZpracujChybuUkladani( Exception ex )
		{
			if ( ex.Message.Contains( "fk_kzr_rn_orp_kzr_rn_vusc" ) )
			{
				throw new DataException( "Data nelze uložit - neplatný parametr VuscKod = " + this.VuscKod );
			}
		}
		/// <summary>
		/// Returns a new command that the caller must dispose. Null nullable properties become
		/// DBNull.Value, so those columns are stored as NULL. Nazev is bound as a VarChar of size
		/// 48.
		/// </summary>
		private OleDbCommand cmdORP( DataConnector DataConnector, RnORP ORP )
		{
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add( "@vuscKod", OleDbType.Integer ).Value = ORP.VuscKod;
			cmd.Parameters.Add( "@spravniObecKod", OleDbType.Integer ).Value = ORP.SpravniObecKod;
			cmd.Parameters.Add( "@idTransRuian", OleDbType.Numeric, 18 ).Value = ORP.IdTransRuian;
			cmd.Parameters.Add( "@nazev", OleDbType.VarChar, 48 ).Value = ORP.Nazev;
			cmd.Parameters.Add( "@nespravny", OleDbType.Boolean ).Value = (object)ORP.Nespravny ?? DBNull.Value;
			cmd.Parameters.Add( "@nzIdGlobalni", OleDbType.Numeric, 18 ).Value = (object)ORP.NzIdGlobalni ?? DBNull.Value;
			cmd.Parameters.Add( "@platiOd", OleDbType.Date ).Value = (object)ORP.PlatiOd ?? DBNull.Value;
			cmd.Parameters.Add( "@okresKod", OleDbType.Integer ).Value = ORP.Okres;
			cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = ORP.Kod;
			return cmd;
		}

		/// <summary>
		/// Does not check whether any row was deleted; any error is rethrown with the code in the
		/// message.
		/// </summary>
		public static void SmazatDleID( int Kod )
		{
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );

				using ( var cmd = DataConnector.GetNewCommand() )
				{
					cmd.CommandText = "Delete From kzr_rn_orp Where kod = ?";
					cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = Kod;
					DataConnector.ExecuteNonQuery( cmd );
				}
			}
			catch ( Exception ex )
			{
				throw new DataException( "Chyba při mazání dat z tabulky kzr_rn_orp pro kod = " + Kod, ex );
			}
		}

		#region KONSTRUKTORY
		/// <summary>
		/// Takes the code from RnPOU.ORPKod; a null argument throws NullReferenceException before
		/// any query runs.
		/// </summary>
		public RnORP( RnPOU RnPOU )
		{
			Naplnit( RnPOU.ORPKod );
		}

		internal RnORP( int kod )
		{
			Naplnit( kod );
		}
		#endregion
	}
}
