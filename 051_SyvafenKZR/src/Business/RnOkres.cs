/*
 * Maps one row of kzr_rn_okres to RnOkres and offers lookups over that table through the
 * KodovnikySQL connector. Objects are filled either by code, given directly or through the
 * OkresKod of an RnObec, or from a DataRow already read by a list query such as
 * DejSeznamOkresuDleVUSC or RnOkresSeznam. Ulozit chooses between insert and update by counting
 * rows with the same Kod. It binds values through cmdOkres, whose parameter order matches both
 * statements because OleDb binds "?" by position. The linked RnKraj1960 and RnVUSC objects are
 * created from this instance on first access and then cached.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    public class RnOkres
    {
        /// <summary>Kod</summary>
        public int Kod { get; set; }
        /// <summary>FK z RnKraj1960</summary>
        public int Kraj1960Kod { get; set; }
        /// <summary>FK z RnVUSC</summary>
        public int VuscKod { get; set; }
        public decimal IdTransRuian { get; set; }
        public string Nazev { get; set; }
        /// <summary>Nespravný záznam</summary>
        public Boolean? Nespravny { get; set; }
        public string NutsLau { get; set; }
        public decimal? NzIdGlobalni { get; set; }
        public DateTime? PlatiOd { get; set; }
        /// <summary>
        /// Created on the first read of RnKraj1960 and never reset, so changing Kraj1960Kod
        /// afterwards does not refresh it.
        /// </summary>
        private RnKraj1960 _RnKraj1960;
        /// <summary>
        /// Kraj (1960) okresu
        /// </summary>
        public RnKraj1960 RnKraj1960
        {
            get
            {
                if ( _RnKraj1960 == null )
                {
                    _RnKraj1960 = new RnKraj1960( this );
                }
                return _RnKraj1960;
            }
        }

        /// <summary>
        /// Cached in the same way as _RnKraj1960; VuscKod matters only at the first access.
        /// </summary>
        private RnVUSC _RnVUSC;
        /// <summary>
        /// Graficky cilovy objekt (VUSC) okresu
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

        /// <summary>
        /// Returns the code only when exactly one row has this exact name. No match, or several
        /// matches (for example two rows sharing a name), gives null. Blank or whitespace input
        /// throws before any query runs.
        /// </summary>
        public static int? GetKodByNazev( string nazev )
        {
            int? kod = null;

            if ( string.IsNullOrWhiteSpace( nazev ) )
            {
                throw new DataException( "Název okresu musí být zadán." );
            }

            DataConnector dataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );
            using ( OleDbCommand cmd = dataConnector.GetNewCommand() )
            {
                cmd.CommandText = "Select * From kzr_rn_okres Where nazev = ?";
                cmd.Parameters.Add( "@nazev", OleDbType.VarChar, 32 ).Value = nazev;
                DataTable data = dataConnector.GetData( cmd );
                if ( data.Rows.Count == 1 )
                {
                    kod = DAKonverze.ToInt32( data.Rows[ 0 ], "kod" );
                }
            }
            return kod;
        }

        /// <summary>
        /// Metoda nacita okres dle obce zadane v parametru
        /// </summary>
        /// <param name="obec">obec, jejiz okres se nacita</param>
        private void naplnit( RnObec obec )
        {
            // A null obec throws NullReferenceException here, and it is not wrapped because this
            // overload has no try.
            naplnit( obec.OkresKod );
        }

        private void naplnit( int okresKod )
        {
            try
            {
                // Negative codes skip the query and leave every property at its default; code 0 is
                // still looked up.
                if ( okresKod > -1 )
                {
                    DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );

                    // udaje ohledne okresu
                    using ( OleDbCommand cmd = DataConnector.GetNewCommand() )
                    {
                        cmd.CommandText = "Select * From kzr_rn_okres Where kod = ?";
                        cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = okresKod;
                        DataTable data = DataConnector.GetData( cmd );
                        // No matching row leaves the object unfilled without raising an error.
                        if ( data.Rows.Count > 0 )
                        {
                            naplnit( data.Rows[ 0 ] );
                        }
                    }
                }
            }
            catch ( Exception ex )
            {
                throw new DataException( "Chyba při načítání dat z tabulky kzr_rn_okres pro kod = " + okresKod, ex );
            }
        }

        /// <summary>
        /// Every path that fills the object goes through this method. A NULL in kod, kraj_1960_kod,
        /// vusc_kod or id_trans_ruian makes Convert throw. That exception is wrapped in
        /// DataException only when this method is reached through naplnit(int).
        /// </summary>
        private void naplnit( DataRow row )
        {
            Kod = Convert.ToInt32( row[ "kod" ] );
            Kraj1960Kod = Convert.ToInt32( row[ "kraj_1960_kod" ] );
            VuscKod = Convert.ToInt32( row[ "vusc_kod" ] );
            IdTransRuian = Convert.ToDecimal( row[ "id_trans_ruian" ] );
            Nazev = Convert.ToString( row[ "nazev" ] );
            Nespravny = DAKonverze.ToBoolean( row[ "nespravny" ] );
            NutsLau = DAKonverze.ToString( row[ "nuts_lau" ] );
            NzIdGlobalni = DAKonverze.ToDecimal( row[ "nz_id_globalni" ] );
            PlatiOd = DAKonverze.ToDateTime( row[ "plati_od" ] );
        }

        /// <summary>
        /// Deletes by the current Kod, which is 0 if loading found no row.
        /// </summary>
        public void Smazat()
        {
            SmazatDleID( Kod );
        }

        /// <summary>
        /// Saves by Kod: a count query picks insert or update. It runs outside any try, so its
        /// errors are not wrapped.
        /// </summary>
        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );
            int? pocet;
            // zjisteni, zda uz zaznam existuje
            using ( OleDbCommand cmd = DataConnector.GetNewCommand() )
            {
                cmd.CommandText = "Select count(*) From kzr_rn_okres Where kod = ?";
                cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = Kod;
                // A null scalar becomes -1 and, like a count of 0, leads to the insert.
                pocet = DataConnector.GetScalar( cmd ) ?? -1;
            }

            // pokud zaznam neexistuje, tak jej vytvorime
            if ( pocet < 1 )
            {
                try
                {
                    using ( OleDbCommand cmd = cmdOkres( DataConnector, this ) )
                    {
                        // Column order mirrors the parameters from cmdOkres, with kod last.
                        cmd.CommandText = "Insert Into kzr_rn_okres (kraj_1960_kod, vusc_kod, id_trans_ruian, nazev, nespravny, nuts_lau, nz_id_globalni, plati_od, kod) Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
                        DataConnector.ExecuteNonQuery( cmd );
                    }
                }
                catch ( Exception ex )
                {
                    // Foreign-key failures throw a specific DataException here, so the generic
                    // exception below covers only other errors.
                    zpracujChybuUkladani( ex );
                    throw new DataException( "Chyba při vkládání dat do tabulky kzr_rn_okres", ex );
                }
            }
            else
            {
                // aktualizace záznamu
                try
                {
                    using ( OleDbCommand cmd = cmdOkres( DataConnector, this ) )
                    {
                        // Same parameter order as the insert, with the final "?" used as the Where
                        // key.
                        cmd.CommandText = "Update kzr_rn_okres Set kraj_1960_kod = ?, vusc_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, nuts_lau = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
                        DataConnector.ExecuteNonQuery( cmd );
                    }
                }
                catch ( Exception ex )
                {
                    zpracujChybuUkladani( ex );
                    throw new DataException( "Chyba při aktualizaci dat v tabulce kzr_rn_okres", ex );
                }
            }
        }

        /// <summary>
        /// Matches constraint names as substrings of the message and checks the kraj_1960
        /// constraint first, so a message naming both reports Kraj1960Kod. The new exception
        /// carries no inner exception, and for any other error the method returns normally.
        /// </summary>
        private void zpracujChybuUkladani( Exception ex )
        {
            if ( ex.Message.Contains( "fk_kzr_rn_okres_kzr_rn_kraj_1960" ) )
            {
                throw new DataException( "Data nelze uložit - neplatný parametr Kraj1960Kod = " + Kraj1960Kod );
            }
            if ( ex.Message.Contains( "fk_kzr_rn_okres_kzr_rn_vusc" ) )
            {
                throw new DataException( "Data nelze uložit - neplatný parametr VuscKod = " + VuscKod );
            }
        }

        /// <summary>
        /// Returns a new command that the caller disposes. Its parameters follow a fixed order so
        /// that one builder fits both the insert and the update.
        /// </summary>
        private OleDbCommand cmdOkres( DataConnector DataConnector, RnOkres Okres )
        {
            OleDbCommand cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add( "@kraj1960Kod", OleDbType.Integer ).Value = Okres.Kraj1960Kod;
            cmd.Parameters.Add( "@vuscKod", OleDbType.Integer ).Value = Okres.VuscKod;
            cmd.Parameters.Add( "@idTransRuian", OleDbType.Numeric, 18 ).Value = Okres.IdTransRuian;
            cmd.Parameters.Add( "@nazev", OleDbType.VarChar, 32 ).Value = Okres.Nazev;
            // Null nullable values are passed as DBNull.Value.
            cmd.Parameters.Add( "@nespravny", OleDbType.Boolean ).Value = (object)Okres.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add( "@nutsLau", OleDbType.VarChar, 12 ).Value = (object)Okres.NutsLau ?? DBNull.Value;
            cmd.Parameters.Add( "@nzIdGlobalni", OleDbType.Numeric, 18 ).Value = (object)Okres.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add( "@platiOd", OleDbType.Date ).Value = (object)Okres.PlatiOd ?? DBNull.Value;

            // Added last so that it binds to the final "?": the key column in the insert and the
            // Where condition in the update.
            cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = Okres.Kod;

            return cmd;
        }

        /// <summary>
        /// Deleting an unknown code is not detected here; errors are rethrown with the code in the
        /// message.
        /// </summary>
        public static void SmazatDleID( int Kod )
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );

                using ( var cmd = DataConnector.GetNewCommand() )
                {
                    cmd.CommandText = "Delete From kzr_rn_okres Where kod = ?";
                    cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = Kod;
                    DataConnector.ExecuteNonQuery( cmd );
                }
            }
            catch ( Exception ex )
            {
                throw new DataException( "Chyba při mazání dat z tabulky kzr_rn_okres pro kod = " + Kod, ex );
            }
        }

        /// <summary>
        /// Returns the rows of the given VUSC sorted by name, or an empty list when none match.
        /// Unlike the single-row loaders, errors from this query are not wrapped.
        /// </summary>
        public static List<RnOkres> DejSeznamOkresuDleVUSC( int vuscKod )
        {
            var seznam = new List<RnOkres>();

            DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );

            using ( var cmd = DataConnector.GetNewCommand() )
            {
                cmd.CommandText = "Select * From kzr_rn_okres Where vusc_kod = ? Order By nazev";
                cmd.Parameters.Add( "@vuscKod", OleDbType.Integer ).Value = vuscKod;
                DataTable data = DataConnector.GetData( cmd );

                foreach ( DataRow row in data.Rows )
                {
                    seznam.Add( new RnOkres( row ) );
                }
            }

            return seznam;
        }


        #region KONSTRUKTORY

        /// <summary>
        /// Loads through obec.OkresKod, so a negative code leaves the object empty.
        /// </summary>
        public RnOkres( RnObec RnObec )
        {
            naplnit( RnObec );
        }

        /// <summary>
        /// Called by RnOkresSeznam for each result row; fills the properties from the row without
        /// another query.
        /// </summary>
        internal RnOkres( DataRow row, Boolean naplnitAsociace )
        {
            naplnit( row );
        }

        /// <summary>
        /// Loads by code through naplnit(int), so failures arrive as DataException.
        /// </summary>
        internal RnOkres( int kod )
        {
            naplnit( kod );
        }

        private RnOkres( DataRow row )
        {
            naplnit( row );
        }
        #endregion
    }
}
