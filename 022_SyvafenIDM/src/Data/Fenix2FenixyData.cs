/*
 * Static queries over usr_fenix joined with usr_common on id = id_fenix, filtered by the stav_hist
 * history state. SeznamFenixu returns records sorted by name and builds a Fenix2Fenix for each
 * row, and each of those loads its own applications and connection data. ExistujeFenixPodleNazvu
 * looks up the id of a valid record with a given name. The instance members mirror the usr_fenix
 * columns as plain get/set storage.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    public class Fenix2FenixyData : BaseDataObject
    {
        #region members
        protected int _id;
        protected string _nazev = String.Empty;
        protected string _popis = String.Empty;
        protected bool _isDefault;
        protected string _connectstring = String.Empty;
        protected bool _usefenixconnect;
        protected int _idConnect;
        protected int _barva;
        protected int _kodAis;
        #endregion

        #region constructors
        public Fenix2FenixyData()
        {
        }

        public Fenix2FenixyData(int id)
        {
        }
        #endregion

        #region properties
        public int Id
        {
            get { return _id; }
        }

        public string nazev
        {
            get { return _nazev; }
            set { _nazev = value; }
        }

        public string popis
        {
            get { return _popis; }
            set { _popis = value; }
        }

        public bool is_default
        {
            get { return _isDefault; }
            set { _isDefault = value; }
        }

        public string connectstring
        {
            get { return _connectstring; }
            set { _connectstring = value; }
        }

        public bool usefenixconnect
        {
            get { return _usefenixconnect; }
            set { _usefenixconnect = value; }
        }

        public int idConnect
        {
            get { return _idConnect; }
            set { _idConnect = value; }
        }

        public int barva
        {
            get { return _barva; }
            set { _barva = value; }
        }

        public int kodAis
        {
            get { return _kodAis; }
            set { _kodAis = value; }
        }

        #endregion

        #region public methods



        /// <summary>
        /// Statická metoda, vrací seznam všech Fenixů včasoně v systému dostupných
        /// </summary>
        /// <returns></returns>
        public static List<Fenix2Fenix> SeznamFenixu(bool zobrazitNeplatneZaznamy = false)
        {
            List<Fenix2Fenix> seznam = new List<Fenix2Fenix>();
            DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix4);
            OleDbCommand cmd = conn.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            string sql = "SELECT id_fenix, nazev, popis, is_default, connectstring, usefenixconnect, id_connect, barva, kod_ais, stav_hist, pozn FROM usr_fenix, usr_common WHERE id = id_fenix ";
            // The filter is built from enum values, not from caller input. By default it keeps
            // only Platny rows, and with zobrazitNeplatneZaznamy it also keeps Historie rows; any
            // other state is excluded in both cases.
            string podminka = zobrazitNeplatneZaznamy ? " AND (stav_hist = " + (short)enStavHistorizace.Historie + " OR stav_hist = " + (short)enStavHistorizace.Platny + ")" : " AND stav_hist = " + (short)enStavHistorizace.Platny;
            string sort = " ORDER BY nazev";
            cmd.CommandText = sql + podminka + sort;

            try
            {
                System.Data.DataTable table = conn.GetData(cmd);
                if (table != null)
                {
                    foreach (System.Data.DataRow dr in table.Rows)
                    {
                        // Each row triggers further queries through the Fenix2Fenix constructor
                        // (applications and usr_connect), so the cost grows with the number of
                        // rows.
                        seznam.Add(new Fenix2Fenix(dr));
                    }
                }
                return seznam;
            }
            catch (Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání seznamu Fenixů z Fenix .NET", e);
            }
            finally
            {
                // The database is closed on success and on failure alike, after the list has been
                // built.
                conn.CloseDatabase();
            }
        }

        public static int ExistujeFenixPodleNazvu(string nazevFenix, bool ukazInfo = true)
        {
            int idExistujicihoFenixu = 0;

            // & evaluates both sides, and the check throws only when the name is empty and
            // ukazInfo is true. With ukazInfo false, an empty name goes on to the query, and a
            // null name throws at Trim below.
            if (String.IsNullOrEmpty(nazevFenix) & ukazInfo)
            {
                throw new Syvafen.Core.Exceptions.DataException("Vstupní hodnota je prázdná, nelze ověřit existenci záznamu v databázi.");
            }

            int? vysledek = 0;
            DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix4);
            OleDbCommand cmd = conn.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = nazevFenix.Trim();
            // Only Platny records count, so a retired record with the same name yields 0. The name
            // is trimmed and passed as a parameter, and the comparison follows the database's own
            // rules for text.
            string sql = "SELECT id_fenix FROM usr_fenix, usr_common WHERE id = id_fenix AND stav_hist = " + (short)enStavHistorizace.Platny + " AND nazev = ?";

            try
            {
                cmd.CommandText = sql;
                vysledek = conn.GetScalar(cmd);
                // When the query yields no value, the result stays at 0.
                if (vysledek.HasValue)
                {
                    idExistujicihoFenixu = vysledek.Value;
                }
            }
            catch (Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při ověření duplicity názvu objektu Fenix", e);
            }

            return idExistujicihoFenixu;
        }

        #endregion
    }
}
