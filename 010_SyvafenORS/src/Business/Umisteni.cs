using System;
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.Core;

namespace Syvafen.ORS.Business
{
    /// <summary>
    /// Třída pro práci s tabulkou umístění
    /// </summary>
    public class Umisteni
    {
        /// <summary>
        /// Defaults.DefaultInt marks a record not yet loaded or inserted; Ulozit inserts while it
        /// has that value.
        /// </summary>
        internal int _idUmisteni = Defaults.DefaultInt;

        /// <summary>
        /// ID umístění
        /// </summary>
        public int IdUmisteni
        {
            get { return _idUmisteni; }
        }
        
        /// <summary>
        /// Název
        /// </summary>
        public string Nazev { get; set; }

        /// <summary>
        /// Platnost od
        /// </summary>
        public DateTime PlatnostOd { get; set; }

        /// <summary>
        /// Důvod od
        /// </summary>
        public string DuvodOd { get; set; }

        /// <summary>
        /// Platnost do
        /// </summary>
        public DateTime PlatnostDo { get; set; }

        /// <summary>
        /// Důvod do
        /// </summary>
        public string DuvodDo { get; set; }

        /// <summary>
        /// Ověřuje, zda je aktuální záznam platný, na základě LocalDate
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // PlatnostOd is checked against the server date and time, PlatnostDo against the
                // server date, with both bounds inclusive.
                var date = DataConnector.GetInstance(enUloziste.ORS).getServerDate();
                if (this.PlatnostOd <= DataConnector.GetInstance(enUloziste.ORS).getServerDateTime() && this.PlatnostDo >= date)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Zneplatní údaj zadáním data platnosti na včerejší od dnešního dne
        /// </summary>
        public void Zneplatnit()
        {
            DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
            // PlatnostDo becomes the day before the server date and is saved immediately; unlike
            // Stanoviste no permission is checked.
            this.PlatnostDo = conn.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// Vytvoří nové prázdné umístění
        /// </summary>
        public Umisteni()
        {
        }

        /// <summary>
        /// Načte umístění s daným ID
        /// </summary>
        /// <param name="id">ID umístění</param>
        public Umisteni(int id)
        {
            try
            {
                DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
                System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;
                cmd.Parameters.Add("@idUmisteni", System.Data.OleDb.OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_ors_umisteni WHERE id_umisteni=?";
                System.Data.DataTable tb = conn.GetData(cmd);

                // If no single row matches, the id stays Defaults.DefaultInt and the fields keep
                // their defaults.
                if (tb.Rows.Count == 1)
                {
                    _idUmisteni = id;
                    this.Nazev = DAKonverze.ToString(tb.Rows[0]["nazev"]);
                    // NULL dates become Defaults.DefaultDatetime because these properties are not
                    // nullable.
                    this.PlatnostOd = DAKonverze.ToDateTime(tb.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                    this.PlatnostDo = DAKonverze.ToDateTime(tb.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                    this.DuvodOd = DAKonverze.ToString(tb.Rows[0]["duvod_od"]);
                    this.DuvodDo = DAKonverze.ToString(tb.Rows[0]["duvod_do"]);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky umístění", ex);
            }
        }

        /// <summary>
        /// Uloží aktuální data do databáze
        /// </summary>
        public void Ulozit()
        {
            try
            {
                DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
                System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;

                // The id is the first positional parameter, matching id_umisteni first in the
                // UPDATE SET list; the INSERT removes it; the order of additions must follow
                // the SQL text.
                cmd.Parameters.Add("@idUmisteni", System.Data.OleDb.OleDbType.Integer).Value = this.IdUmisteni;
                cmd.Parameters.Add("@nazev", System.Data.OleDb.OleDbType.VarChar).Value = this.Nazev;
                cmd.Parameters.Add("@platnostOd", System.Data.OleDb.OleDbType.Date).Value = this.PlatnostOd;
                cmd.Parameters.Add("@duvodOd", System.Data.OleDb.OleDbType.VarChar).Value = this.DuvodOd;
                cmd.Parameters.Add("@platnostDo", System.Data.OleDb.OleDbType.Date).Value = this.PlatnostDo;
                cmd.Parameters.Add("@duvodDo", System.Data.OleDb.OleDbType.VarChar).Value = this.DuvodDo;
                foreach (System.Data.OleDb.OleDbParameter par in cmd.Parameters)
                {
                    if (par.Value == null) { par.Value = DBNull.Value; }
                }
                if (_idUmisteni == Defaults.DefaultInt)
                {
                    cmd.Parameters.RemoveAt("@idUmisteni");
                    cmd.CommandText = "INSERT INTO idm_ors_umisteni" +
                        " (nazev,  platnost_od,  duvod_od,  platnost_do,  duvod_do)" +
                        " Values (?, ?, ?, ?, ?)";
                    // The returned identity replaces the id, so later saves update this row.
                    _idUmisteni = conn.GetIdentity(cmd);
                }
                else
                {
                    // Added last because OLE DB binds by position and the WHERE placeholder is the
                    // final '?'.
                    cmd.Parameters.Add("@UmisteniId", System.Data.OleDb.OleDbType.Integer).Value = this._idUmisteni;
                    cmd.CommandText = "UPDATE idm_ors_umisteni SET id_umisteni=?, nazev=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? WHERE id_umisteni=?";
                    conn.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky umístění ", ex);
            }
        }

        /// <summary>
        /// Smaže záznam z databáze
        /// </summary>
        public void Smazat()
        {
            // Nothing is deleted for a record that has no database id yet.
            if (_idUmisteni != Defaults.DefaultInt)
            {
                try
                {
                    DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
                    System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand();
                    cmd.CommandType = System.Data.CommandType.Text;
                    cmd.Parameters.Add("@UmisteniId", System.Data.OleDb.OleDbType.Integer).Value = this._idUmisteni;
                    cmd.CommandText = "DELETE FROM idm_ors_umisteni WHERE id_umisteni=?";
                    conn.ExecuteNonQuery(cmd);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky umístění", ex);
                }
            }
        }
    }
}
