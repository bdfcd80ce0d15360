using System;

namespace Syvafen.Fenix.Pohl.Data
{
    /// <summary>
    /// List of user-setting records. Every load empties it first, so it holds only the rows from
    /// the latest query.
    /// </summary>
    internal class CSauUzivNastDataSez : System.Collections.Generic.List<CSauUzivNastData>
    {
        /// <summary>
        /// Builds a WHERE clause that matches the login id and the application id, joined with AND,
        /// and selects all columns of the row; the caller picks the item by its name.
        /// </summary>
        public void NactiUzivNastaveni(int aIdLogin, short aIdAplikace, string aNazavPolozky, ref Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            string podminka = string.Empty;
            string sql = string.Empty;
            try
            {
                // The id_login descriptor must describe an Int32 column and the id_apl descriptor an
                // Int16 column, or the casts below throw InvalidCastException.
                var popis = CSauUzivNastData.PopisDbHodnot.DatPopisSTabulkou((int)CSauUzivNastData.enUdaj.id_login);
                var hodnota = (Syvafen.Fenix.Data.CDbHodnotaInt32)popis.PopisHodnoty.DatDbHodnotu();
                hodnota.Hodnota = aIdLogin;
                var podminkaId_login = hodnota.DatSqlPodminku_Rovno(aDbServer, popis);
                // Podminka starts empty, so after this first join the clause holds only the login
                // condition.
                podminka = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(podminka, podminkaId_login, Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.enOperatorSqlDotazu_AND);

                popis = CSauUzivNastData.PopisDbHodnot.DatPopisSTabulkou((int)CSauUzivNastData.enUdaj.id_apl);
                var hodnotaApl = (Syvafen.Fenix.Data.CDbHodnotaInt16)popis.PopisHodnoty.DatDbHodnotu();
                hodnotaApl.Hodnota = aIdAplikace;
                var podminkaId_apl = hodnotaApl.DatSqlPodminku_Rovno(aDbServer, popis);
                podminka = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(podminka, podminkaId_apl, Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.enOperatorSqlDotazu_AND);

                popis = CSauUzivNastData.PopisDbHodnot.DatPopisSTabulkou((int)CSauUzivNastData.enUdaj.nazev_polozky);
                sql = "SELECT " + CSauUzivNastData.PopisDbHodnot.DatSeznamSloupcuTabulky(true);
                sql += " FROM " + popis.NazevTabulky;
                sql += " WHERE " + podminka;
            }
            catch (Exception ex)
            {
                throw (new Exception(ex.Message));
            }

            // This runs outside the try block, so errors from the query reach the caller as thrown
            // by the server layer.
            NaplnitSePodleDotazu(sql, aDbServer);
        }

        private void NaplnitSePodleDotazu(string aSql, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // Clearing first means a repeated load replaces the earlier rows rather than appending
            // to them.
            Clear();
            System.Data.IDataReader destReader = aDbServer.ProvestSqlDotaz(aSql);
            try
            {
                while (destReader.Read())
                {
                    CSauUzivNastData tbZaznam = new CSauUzivNastData(destReader, aDbServer);
                    Add(tbZaznam);
                }
            }
            finally
            {
                // Closes the reader even when building a record from a row throws.
                if (destReader != null) destReader.Close();
            }
        }

    }
}
