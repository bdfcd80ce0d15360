/*
 * Builds a list of districts by querying kzr_rn_okres with the conditions set in an RnOkresFiltr
 * and adding one RnOkres for each returned row. The constructor runs the query immediately, so the
 * list is complete when construction returns. The SQL text and its parameters are assembled side
 * by side, keeping each "?" aligned with its positional parameter.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.KZR.Business;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Text;

namespace Syvafen.KZR.Business
{
    public class RnOkresSeznam : List<RnOkres>
    {
        ///<summary>Metoda, ktera provadi fyzicke naplnenu seznamu</summary>
        private void Naplnit( RnOkresFiltr rnOkresFiltr )
        {
            DataConnector DataConnector = DataConnector.GetInstance( SQLConfig.enUloziste.KodovnikySQL );

            using ( var cmd = DataConnector.GetNewCommand() )
            {
                StringBuilder select = new StringBuilder( "" );
                // where starts as " Where", which is six characters, so a length above six later
                // means at least one condition was added.
                StringBuilder where = new StringBuilder( "" );

                select.Append( "Select kzr_rn_okres.* from kzr_rn_okres" );
                where.Append( " Where" );

                if ( rnOkresFiltr.KodOkresu.HasValue )
                {
                    where.Append( " kod = ?" );
                    // Parameters are added in the same order as their "?" marks, which is how
                    // OleDb binds them.
                    cmd.Parameters.Add( "@kod", OleDbType.Integer ).Value = rnOkresFiltr.KodOkresu;
                }

                // jmeno okresu
                if ( rnOkresFiltr.Okres != null )
                {
                    // A kod condition already present makes the length exceed six, so "and" joins
                    // the two, giving " Where kod = ? and nazev = ?". An empty name still filters,
                    // because only null is skipped.
                    if ( where.Length > 6 )
                    {
                        where.Append( " and" );
                    }
                    where.Append( " nazev = ?" );
                    cmd.Parameters.Add( "@nazev = ?", OleDbType.VarChar, 48 ).Value = rnOkresFiltr.Okres;
                }


                // With neither filter value set, the Where is dropped and every row is returned.
                // For example, only Okres set gives "Select kzr_rn_okres.* from kzr_rn_okres Where
                // nazev = ?".
                cmd.CommandText = select.ToString() + ( where.Length > 6 ? where.ToString() : "" );
                DataTable dataTable = DataConnector.GetData( cmd );

                // naplneni seznamu
                if ( dataTable.Rows.Count > 0 )
                {
                    foreach ( DataRow row in dataTable.Rows )
                    {
                        RnOkres rnOkres = new RnOkres( row, true );
                        this.Add( rnOkres );
                    }
                }
            }
        }

        #region KONSTRUKTORY
        /// <summary>
        /// A null filter throws NullReferenceException when Naplnit reads it.
        /// </summary>
        public RnOkresSeznam( RnOkresFiltr rnOkresFiltr )
        {
            Naplnit( rnOkresFiltr );
        }

        #endregion
    }
}
