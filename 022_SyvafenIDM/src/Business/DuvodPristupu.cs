/*
 * Represents one row of idm_duvod_pristupu: a free-text reason, the id of the employee who entered
 * it and an update time. Both constructors run inicializace, which takes its defaults from the
 * active session, the current time and an AIS id looked up in the database. The row constructor
 * then overwrites the stored columns. Ulozit inserts while IdDuvod still holds the default value
 * and keeps the new identity as the id, so later calls update that row. Smazat deletes by IdDuvod.
 */
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Data;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Důvod přístupu do IDM zaměstnance - přihlášení do AIS.
    /// </summary>
    public sealed class DuvodPristupu
    {
        /// <summary>
        /// Cache for the Zamestnanec property; it stays null until the first read and is reset to
        /// null when the loaded employee is not usable.
        /// </summary>
        private IZamestnanec _Zamestnanec;

        #region Property
        /// <summary>
        /// Primární klíč
        /// </summary>
        public int IdDuvod { get; private set; }
        /// <summary>
        /// Popis důvodu přístupu >= 0 znaků
        /// </summary>
        public string Duvod { get; set; }
        /// <summary>
        /// Id zaměstnance
        /// </summary>
        public int IdZamestnanec { get; private set; }
        /// <summary>
        /// Vrátí instanci zaměstnance, který důvod přístupu zadal.
        /// </summary>
        public Zamestnanec Zamestnanec
        {
            get
            {
                // The non-short-circuit & evaluates both sides; a load is attempted only when
                // nothing is cached and an employee id is set.
                if (_Zamestnanec == null & IdZamestnanec != Defaults.DefaultInt)
                {
                    _Zamestnanec = new Zamestnanec(IdZamestnanec);
                    // An employee that does not exist or is not currently valid is discarded, so
                    // the property returns null and the next read tries the lookup again.
                    if (!_Zamestnanec.Existuje() | !_Zamestnanec.JeAktualnePlatny) { _Zamestnanec = null; }
                }
                // The field is only ever assigned a Zamestnanec here, so this cast from the
                // interface succeeds.
                return (Zamestnanec)_Zamestnanec;
            }
        }
        /// <summary>
        /// Datum aktualizace
        /// </summary>
        public DateTime? DatumAktualizace { get; set; }
        /// <summary>
        /// Id AIS
        /// </summary>
        public int IdAis { get; private set; }
        #endregion

        #region SubMetody
        private void inicializace()
        {
            IdDuvod = Defaults.DefaultInt;
            Duvod = string.Empty;
            // Reads the signed-in employee from the active session, so creating an instance needs
            // a session with a signed-in employee.
            IdZamestnanec = Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec;
            DatumAktualizace = DateTime.Now;
            // Runs a database query on every construction, including construction from a row; a
            // failure there reaches the caller as DataException from the constructor.
            IdAis = GetIdAis();
        }

        private int GetIdAis()
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.VnitrniRegistry);
                using (OleDbCommand cmd = DataConnector.GetNewCommand())
                {
                    cmd.CommandText = "select id_ais from idm_ais where upper(nazev) = 'Helios VIEW' and getdate() between platnost_od and platnost_do";
                    int? idAis = DataConnector.GetScalar(cmd);
                    // No matching row yields a null scalar, and the method then returns the
                    // default int value instead of throwing.
                    return idAis.HasValue ? idAis.Value : Defaults.DefaultInt;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Načtení kódu AIS pro Helios View se nezdařilo.", ex);
            }
        }

        private void naplnit(DataRow row)
        {
            // IdAis is not read from the row and keeps its value from inicializace. If an id
            // conversion returns null, .Value throws InvalidOperationException.
            IdDuvod = DAKonverze.ToInt32(row, "id_duvod").Value;
            Duvod = DAKonverze.ToString(row, "duvod");
            IdZamestnanec = DAKonverze.ToInt32(row, "id_zamestnanec").Value;
            DatumAktualizace = DAKonverze.ToDateTime(row, "datum_aktualizace"); 
        }

        /// <summary>
        /// Provede smazání z DB
        /// </summary>
        public void Smazat()
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.VnitrniRegistry);
                using (OleDbCommand cmd = DataConnector.GetNewCommand())
                {
                    // Deletes by the current IdDuvod; on an instance that was never saved, that is
                    // the default value.
                    cmd.CommandText = "Delete From idm_duvod_pristupu Where id_duvod = ?";
                    cmd.Parameters.Add("@idDuvod", OleDbType.Integer).Value = IdDuvod;

                    DataConnector.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky idm_duvod_pristupu pro idDvod = " + IdDuvod.ToString(), ex);
            }
        }
        /// <summary>
        /// Returns a command that the caller must dispose and give a CommandText. OleDb binds ?
        /// placeholders by position, not by the @ names, so these three parameters must stay in the
        /// column order used by both the insert and the update statement.
        /// </summary>
        private OleDbCommand cmdDuvod(DataConnector DataConnector)
        {
            OleDbCommand cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@duvod", OleDbType.VarChar, 100).Value = Duvod;
            cmd.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
            cmd.Parameters.Add("@datumAktualizace", OleDbType.Date).Value = DatumAktualizace;

            return cmd;
        }

        /// <summary>
        /// Provede uložení do DB
        /// </summary>
        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.VnitrniRegistry);
            // The default id marks an unsaved record and selects insert; any other id selects
            // update.
            if (IdDuvod == Defaults.DefaultInt)
            {
                try
                {
                    using (OleDbCommand cmd = cmdDuvod(DataConnector))
                    {
                        cmd.CommandText = "Insert Into idm_duvod_pristupu (duvod, id_zamestnanec, datum_aktualizace) Values (?, ?, ?)";

                        // GetIdentity runs the insert and returns the generated key. That key
                        // becomes IdDuvod, so a second Ulozit on the same instance updates instead
                        // of inserting again.
                        IdDuvod = DataConnector.GetIdentity(cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Vložení dat do tabulky idm_duvod_pristupu se nezdařilo.", ex);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand cmd = cmdDuvod(DataConnector))
                    {
                        cmd.CommandText = "Update idm_duvod_pristupu Set duvod = ?, id_zamestnanec = ?, datum_aktualizace = ? Where id_duvod = ?";

                        // Added after the three shared parameters because it binds to the fourth
                        // ?, the one in the WHERE clause.
                        cmd.Parameters.Add("@idDuvod", OleDbType.Integer).Value = IdDuvod;
                        DataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Aktualizace dat v tabulce idm_duvod_pristupu se nezdařila.", ex);
                }
            }
        }

        #endregion
        /// <summary>
        /// Konstruktor pro prázdný záznam - pro nový záznam.
        /// </summary>
        public DuvodPristupu()
        {
            inicializace();           
        }
        /// <summary>
        /// Konstruktor naplní Business Objekt na základě poskytnutého řádku
        /// </summary>
        internal DuvodPristupu(DataRow row)
        {
            // Defaults are set first so that fields the row does not supply, such as IdAis, still
            // hold defined values.
            inicializace();
            naplnit(row);            
        }
    }
}
