/*
 * Pairs a client permission function from idm_klient_opravneni_funkce with one employee's grant
 * row in idm_klient_opravneni. NactiKodem or the two-argument constructor first read the function,
 * by its code or its key, and then look up the employee's grant, keeping its key in _idOpravneni
 * and its je_platne flag in _povolenPristup. NastavOpravneni then writes the flag, updating the
 * grant row when one was found and inserting one otherwise.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Data;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Opravnění pro Klienta
    /// </summary>
    public class KlientFunkceOpravneni
    {
        /// <summary>
        /// Key of the function row; the employee's grant row key is kept separately in
        /// _idOpravneni.
        /// </summary>
        private int _idKlientFunkceOpravneni = Defaults.DefaultInt;
        private int _idOpravneni = Defaults.DefaultInt;
        private int _idZamestnanec = Defaults.DefaultInt;
        private bool _povolenPristup = false;

        #region Properties

        public int IdKlientFunkceOpravneni => _idKlientFunkceOpravneni;

        /// <summary>
        /// Kód funkce opravnění
        /// </summary>
        public int Kod { get; set; }
        /// <summary>
        /// Název funkce oprávnění
        /// </summary>
        public string Nazev { get; set; }
        /// <summary>
        /// Má povolen přístup?
        /// </summary>
        public bool JePovolenPristup => _povolenPristup;

        /// <summary>
        /// Relies on a prior load, since the insert uses _idZamestnanec and
        /// _idKlientFunkceOpravneni, which a plain new object leaves at Defaults.DefaultInt.
        /// </summary>
        public void NastavOpravneni(bool opr)
        {
            try
            {
                // Being inside the try, a refusal is rethrown wrapped in the outer DataException.
                if (!Instance.ActiveSession.JeOpravnenProFunkci((int)enFunkceSystemu.KLIENTSKA_OPRAVNENI_S))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);
                OleDbCommand dbCommand = dc.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;

                if (_idOpravneni > 0)
                {
                    // Parameters are positional, so each Add order follows the ? placeholders of
                    // its statement.
                    dbCommand.Parameters.Add("@jePlatne", OleDbType.Boolean).Value = opr;
                    dbCommand.Parameters.Add("@opravneniId", OleDbType.Integer).Value = _idOpravneni;
                    dbCommand.CommandText = "UPDATE idm_klient_opravneni SET je_platne=? WHERE id_klient_opravneni=?";
                }
                else
                {
                    dbCommand.Parameters.Add("@zamestnanecId", OleDbType.Integer).Value = _idZamestnanec;
                    dbCommand.Parameters.Add("@klientOpravneniFunkce", OleDbType.Integer).Value = _idKlientFunkceOpravneni;
                    dbCommand.Parameters.Add("@jePlatne", OleDbType.Boolean).Value = opr;
                    dbCommand.CommandText = "INSERT INTO idm_klient_opravneni(id_zamestnanec, id_klient_opravneni_funkce, je_platne) VALUES(?, ?, ?)";
                }

                // The flag is updated before the database call runs.
                _povolenPristup = opr;
                // After an insert, the id of the new row is kept so that later saves update it.
                if (_idOpravneni > 0)
                    dc.ExecuteNonQuery(dbCommand);
                else
                    _idOpravneni = dc.GetIdentity(dbCommand);
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky klientských oprávnění", ex);
            }
        }
        #endregion

        /// <summary>
        /// When no single function row has this code, the ids keep their previous values and the
        /// grant query runs with whatever _idKlientFunkceOpravneni already holds.
        /// </summary>
        public void NactiKodem(int kodFce, int idZamestnanec)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);
                OleDbCommand dbCommand = dc.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@kodFunkceOpravneni", OleDbType.Integer).Value = kodFce;
                dbCommand.CommandText = "SELECT * from idm_klient_opravneni_funkce WHERE kod_funkce_opravneni=?";
                DataTable data = dc.GetData(dbCommand);
                if (data.Rows.Count == 1)
                {
                    _idKlientFunkceOpravneni = Convert.ToInt32(data.Rows[0]["id_klient_opravneni_funkce"]);
                    _idZamestnanec = idZamestnanec;
                    Kod = Convert.ToInt32(data.Rows[0]["kod_funkce_opravneni"]);
                    Nazev = DAKonverze.ToString(data.Rows[0]["nazev"]);
                }

                OleDbCommand dbCommand2 = dc.GetNewCommand();
                dbCommand2.CommandType = CommandType.Text;
                dbCommand2.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = idZamestnanec;
                dbCommand2.Parameters.Add("@idKlientOpravneniFunkce", OleDbType.Integer).Value = _idKlientFunkceOpravneni;
                dbCommand2.CommandText = "SELECT * from idm_klient_opravneni WHERE id_zamestnanec=? AND id_klient_opravneni_funkce=?";
                DataTable data2 = dc.GetData(dbCommand2);
                // Only exactly one grant row counts; none or several reset _idOpravneni, so the
                // next NastavOpravneni inserts.
                if (data2.Rows.Count == 1)
                {
                    _idOpravneni = Convert.ToInt32(data2.Rows[0]["id_klient_opravneni"]);
                    _povolenPristup = Convert.ToBoolean(data2.Rows[0]["je_platne"]);
                }
                else
                {
                    _idOpravneni = Defaults.DefaultInt;
                    _povolenPristup = false;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky klientských oprávnění", ex);
            }
        }

        /// <summary>
        /// Creates an empty object with default ids; NactiKodem must run before NastavOpravneni.
        /// </summary>
        public KlientFunkceOpravneni()
        {
            
        }
        /// <summary>
        /// Unlike NactiKodem, the grant lookup uses the passed id directly, even when the function
        /// row was not found.
        /// </summary>
        public KlientFunkceOpravneni(int id, int idZamestnanec)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);
                OleDbCommand dbCommand = dc.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idKlientFunkceOpravneni", OleDbType.Integer).Value = id;
                dbCommand.CommandText = "SELECT * from idm_klient_opravneni_funkce WHERE id_klient_opravneni_funkce=?";
                DataTable data = dc.GetData(dbCommand);
                if (data.Rows.Count == 1)
                {
                    _idKlientFunkceOpravneni = id;
                    _idZamestnanec = idZamestnanec;
                    Kod = Convert.ToInt32(data.Rows[0]["kod_funkce_opravneni"]);
                    Nazev = DAKonverze.ToString(data.Rows[0]["nazev"]);
                }

                OleDbCommand dbCommand2 = dc.GetNewCommand();
                dbCommand2.CommandType = CommandType.Text;
                dbCommand2.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = idZamestnanec;
                dbCommand2.Parameters.Add("@idKlientOpravneniFunkce", OleDbType.Integer).Value = id;
                dbCommand2.CommandText = "SELECT * from idm_klient_opravneni WHERE id_zamestnanec=? AND id_klient_opravneni_funkce=?";
                DataTable data2 = dc.GetData(dbCommand2);
                if (data2.Rows.Count == 1)
                {
                    _idOpravneni = Convert.ToInt32(data2.Rows[0]["id_klient_opravneni"]);
                    _povolenPristup = Convert.ToBoolean(data2.Rows[0]["je_platne"]);
                }
                else
                {
                    _idOpravneni = Defaults.DefaultInt;
                    _povolenPristup = false;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky klientských oprávnění", ex);
            }
        }

    }
}
