/*
 * Maps one row of idm_agendova_role, joined with the activity code from idm_cinnost, onto an
 * object and writes it back. The id constructor runs the SELECT and fills the properties through
 * naplnit only when exactly one row matches; otherwise the id stays at Defaults.DefaultInt. That
 * sentinel drives the other methods: Existuje reports whether a row was loaded, Ulozit inserts
 * when the sentinel is present and updates otherwise, and Smazat does nothing for it. Every
 * database failure is rethrown as DataException with the original exception as its inner
 * exception.
 */
using System;
using Syvafen.Core.Data;
using System.Data;
using Syvafen.Core;
using System.Data.OleDb;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    public class AgendovaRole
    {

        public int IdAgendovaRole
        {
            get;
            set;
        }

        public int IdOpravneni
        {
            get;
            set;
        }

        public int IdCinnost
        {
            get;
            set;
        }

        public enRegistr Registr
        {
            get;
            set;
        }

        public int VycetAtributu_R
        {
            get;
            set;
        }

        public int VycetAtributu_W
        {
            get;
            set;
        }
        public bool JeOpravneniNovy
        {
            get;
            set;
        }

        public bool JeOpravneniSmazat
        {
            get;
            set;
        }

        /// <summary>
        /// Filled only from the joined kod column in naplnit, and Ulozit never writes it. It
        /// reflects the activity at load time, keeps that value if IdCinnost is changed afterwards,
        /// and stays null on an instance that was never loaded.
        /// </summary>
        public string KodCinnosti { get; private set; }

        /// <summary>
        /// Copies a result row into the properties, so the column names must match the SELECT in
        /// the id constructor, including the kod_cinnosti alias. Registr is read as a short and
        /// cast to the enum.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdAgendovaRole = DAKonverze.ToInt32(row, "id_agendova_role").Value;
            IdOpravneni = DAKonverze.ToInt32(row, "id_opravneni").Value;
            IdCinnost = DAKonverze.ToInt32(row, "id_cinnost").Value;
            VycetAtributu_R = DAKonverze.ToInt32(row, "vycet_atributu_r").Value;
            VycetAtributu_W = DAKonverze.ToInt32(row, "vycet_atributu_w").Value;
            JeOpravneniNovy = DAKonverze.ToBoolean(row, "je_opravneni_novy").Value;
            JeOpravneniSmazat = DAKonverze.ToBoolean(row, "je_opravneni_smazat").Value;
            Registr = (enRegistr)DAKonverze.ToShort(row, "registr").Value;
            KodCinnosti = DAKonverze.ToString(row, "kod_cinnosti");
        }

        /// <summary>
        /// Metoda zkontroluje zda je načtena role na základě ID role
        /// </summary>
        public bool Existuje()
        {
            // Defaults.DefaultInt marks an instance that was never loaded or saved, for example
            // one made with the parameterless constructor or with an id that has no row.
            if (IdAgendovaRole == Defaults.DefaultInt)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Metoda zajistí uložení agendové role do databáze
        /// </summary>
        public void Ulozit()
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;

                // OleDb text commands bind ? placeholders by position, not by name. These seven
                // parameters must therefore be added in the same order as the columns in both the
                // INSERT and the UPDATE below.
                dbCommand.Parameters.Add("@idOpravneni", OleDbType.Integer).Value = IdOpravneni;
                dbCommand.Parameters.Add("@idCinnost", OleDbType.Integer).Value = IdCinnost;
                dbCommand.Parameters.Add("@registr", OleDbType.Integer).Value = Registr;
                dbCommand.Parameters.Add("@vycetAtributuR", OleDbType.Integer).Value = VycetAtributu_R;
                dbCommand.Parameters.Add("@vycetAtributuW", OleDbType.Integer).Value = VycetAtributu_W;
                dbCommand.Parameters.Add("@jeOpravneniNovy", OleDbType.Boolean).Value = JeOpravneniNovy;
                dbCommand.Parameters.Add("@jeOpravneniSmazat", OleDbType.Boolean).Value = JeOpravneniSmazat;

                if (IdAgendovaRole == Defaults.DefaultInt)//nový
                {
                    dbCommand.CommandText = "INSERT INTO idm_agendova_role (id_opravneni, id_cinnost, registr, vycet_atributu_r, vycet_atributu_w, je_opravneni_novy ,je_opravneni_smazat) Values (?, ?, ?, ?, ?, ?, ?)";
                    // The id returned by GetIdentity is kept, so a second Ulozit on the same
                    // object takes the UPDATE branch instead of inserting another row.
                    IdAgendovaRole = dataConnector.GetIdentity(dbCommand);
                }
                else
                {
                    // Added last because it fills the final ? in the WHERE clause, which comes
                    // after the seven SET values.
                    dbCommand.Parameters.Add("@idAgendovaRole", OleDbType.Integer).Value = IdAgendovaRole;
                    dbCommand.CommandText = "UPDATE idm_agendova_role SET id_opravneni = ?, id_cinnost = ?, registr = ?, vycet_atributu_r = ?, vycet_atributu_w = ?, je_opravneni_novy = ?, je_opravneni_smazat = ? WHERE id_agendova_role = ?";
                    dataConnector.ExecuteNonQuery(dbCommand);
                }

                
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky agendových rolí", ex);
            }
        }

        /// <summary>
        /// Metoda zajistí smazání agendové role do databáze
        /// </summary>
        public void Smazat()
        {
            // An unsaved instance has no row to remove, so the call does nothing and raises no
            // error.
            if (IdAgendovaRole != Defaults.DefaultInt)
            {
                try
                {
                    DataConnector dataConnector = DataConnector.GetInstance();
                    OleDbCommand dbCommand = dataConnector.GetNewCommand();
                    dbCommand.CommandType = CommandType.Text;

                    dbCommand.Parameters.Add("@agendovaRoleId", OleDbType.Integer).Value = IdAgendovaRole;
                    dbCommand.CommandText = "DELETE FROM idm_agendova_role WHERE id_agendova_role=?";
                    dataConnector.ExecuteNonQuery(dbCommand);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky agendových rolí", ex);
                }
            }
        }

        #region Konstruktory

        /// <summary>
        /// Inicializace - vyplní bezpečné výchozí hodnoty
        /// </summary>
        private void initialize()
        {
            // Sets the sentinel that Existuje, Ulozit and Smazat test; every other property keeps
            // its type default.
            IdAgendovaRole = Defaults.DefaultInt;

        }


        /// <summary>
        /// Konstruktor načte příslušnou AgendovaRole z db podle přijatého id
        /// </summary>
        /// <param name="id">ID agendové role, jejíž detail je třeba načíst z db</param>
        public AgendovaRole(int id)
        {
            initialize();
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idAgendovaRole", OleDbType.Integer).Value = id;
                // The join with idm_cinnost is an inner join. A role whose id_cinnost has no
                // matching activity row is therefore not found, and the object stays unloaded.
                dbCommand.CommandText = "Select idm_agendova_role.*, kod_cinnosti = kod From idm_agendova_role join idm_cinnost On idm_agendova_role.id_cinnost = idm_cinnost.id_cinnost Where id_agendova_role = ?";

                DataTable data = dataConnector.GetData(dbCommand);
                // Zero rows, as for an unknown id, leave the sentinel id in place rather than
                // throwing, so callers must check Existuje.
                if (data.Rows.Count == 1)
                {
                    naplnit(data.Rows[0]);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky agendových rolí", ex);
            }
        }

        public AgendovaRole()
        {
            initialize();
        }

        #endregion


    }
}
