/*
 * Reads and writes the idm_agenda_uzivatel rows that link a user to an agenda, and turns each
 * result row into an AgendaUzivatel. Each read takes a new command from DataConnection, binds
 * values to positional ? placeholders, fetches a DataTable, maps its rows and then passes the
 * command and row count to TraceLog. Writes first require the active session to pass
 * JeOpravnenProFunkci(202). Saving then checks the ids and inserts or updates depending on whether
 * the object's key still holds Defaults.DefaultInt, while deleting matches on the agenda and user
 * pair. One query lists the agendas of an AIS's office that an employee's user is not yet linked
 * to.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Data
{
    public class AgendaUzivatelData : BaseDataObject
    {
        /// <summary>
        /// Método para buscar todos los accesos de los usuarios a las agendas
        /// </summary>
        public List<AgendaUzivatel> GetAllUserAccessesToAgendas()
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.CommandText = "SELECT * FROM idm_agenda_uzivatel";

            var tmp = DataConnection.GetData(cmd);

            // Each DataRow in the result becomes one AgendaUzivatel through its row constructor,
            // so an empty table gives an empty list.
            var retList = (from DataRowView dataRowView
                    in tmp.DefaultView
                    select new AgendaUzivatel(dataRowView.Row))
                    .ToList();

            // Tracing runs only after the rows are mapped, so a constructor that throws on a row
            // leaves this query untraced.
            new TraceLog().TraceSqlQuery(cmd, "AgendaUzivatel.GetAllUserAccessesToAgendas", tmp.Rows.Count);

            return retList;
        }

        /// <summary>
        /// Método para buscar el acceso de un usuario concreto a las agendas
        /// </summary>
        public List<AgendaUzivatel> GetSpecificUserAccessToAgendas(int userId)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.CommandText = "SELECT * FROM idm_agenda_uzivatel WHERE id_uzivatel = ?";
            // OleDb fills ? placeholders by their position, not by name, so "@userId" is only a
            // label and this single value becomes the id_uzivatel filter.
            cmd.Parameters.Add("@userId", OleDbType.Integer).Value = userId;

            var tmp = DataConnection.GetData(cmd);

            var retList = (from DataRowView dataRowView
                    in tmp.DefaultView
                    select new AgendaUzivatel(dataRowView.Row))
                    .ToList();

            new TraceLog().TraceSqlQuery(cmd, "AgendaUzivatel.GetSpecificUserAccessToAgendas", tmp.Rows.Count);

            return retList;
        }

        /// <summary>
        /// Método para guardar el permiso del usuario a la agenda
        /// </summary>
        public void Save(ref AgendaUzivatel saveObject)
        {
            if (saveObject == null) throw new ArgumentNullException("saveObject");
            // Both the permission check and the validation below run before any command exists, so
            // a refused save leaves the database untouched.
            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202)) throw new DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_agenda_uzivatel.");

            // Rejects agenda or user ids of zero or less; for example, IdAgenda 0 throws here
            // before the INSERT or UPDATE is built.
            this.CheckBeforeSave(saveObject);

            //vytvorime obal pro data
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            //pokud je to novy zaznam, provedeme insert
            cmd.Parameters.Add("@idAgenda", OleDbType.Integer).Value = saveObject.IdAgenda;
            // These two parameters are added before the branch because both the INSERT and the
            // UPDATE use them for their first two placeholders, in this order.
            cmd.Parameters.Add("@idUser", OleDbType.Integer).Value = saveObject.IdUzivatel;

            // A key equal to Defaults.DefaultInt marks an object that has never been stored; any
            // other value is treated as an existing row to overwrite.
            if (saveObject.IdAgendaUzivatel == Defaults.DefaultInt)
            {
                cmd.CommandText = "INSERT INTO idm_agenda_uzivatel (id_agenda, id_uzivatel) Values (?, ?)";

                // The new identity is written back into the object, so saving the same object
                // again runs the UPDATE branch instead of inserting a second link.
                saveObject.IdAgendaUzivatel = DataConnection.GetIdentity(cmd);

                new TraceLog().TraceSqlQuery(cmd, "AgendaUzivatel.Save.Insert");
            }
            //jinak provedeme update
            else
            {
                // Added after the agenda and user values so that, by position, it fills the third
                // placeholder, the one in the WHERE clause.
                cmd.Parameters.Add("@idAgendaUzivatel", OleDbType.Integer).Value = saveObject.IdAgendaUzivatel;
                cmd.CommandText = "UPDATE idm_agenda_uzivatel SET id_agenda=?, id_uzivatel=? WHERE id_agenda_uzivatel=?";

                DataConnection.ExecuteNonQuery(cmd);

                new TraceLog().TraceSqlQuery(cmd, "AgendaUzivatel.Save.Update");
            }
        }


        /// <summary>
        /// Validation only: both ids must be positive. It does not look for an existing row with
        /// the same agenda and user pair.
        /// </summary>
        private void CheckBeforeSave(AgendaUzivatel saveObject)
        {
            if (saveObject == null) throw new ArgumentNullException(nameof(saveObject));
            if (saveObject.IdAgenda <= 0) throw new DataException("Nelze uložit přístup k agendě, protože ID agendy musí být větší než nula.");
            if (saveObject.IdUzivatel <= 0) throw new DataException("Nelze uložit přístup k agendě, protože ID uživatele musí být větší než nula.");
        }
        /// <summary>
        /// Método para eliminar un permiso de los usuarios a las agendas
        /// </summary>
        public void Delete(ref AgendaUzivatel delObject)
        {
            if (delObject == null) throw new ArgumentNullException("saveObject");
            // Deleting uses the same permission check as saving.
            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202)) throw new DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_agenda_uzivatel.");

            //vytvorime obal pro data
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idAgenda", OleDbType.Integer).Value = delObject.IdAgenda;
            cmd.Parameters.Add("@idUser", OleDbType.Integer).Value = delObject.IdUzivatel;

            // The row is matched by agenda and user rather than by IdAgendaUzivatel, so every row
            // holding that pair is removed, and IdAgendaUzivatel may still be Defaults.DefaultInt.
            cmd.CommandText = "DELETE FROM idm_agenda_uzivatel WHERE id_agenda = ? and id_uzivatel = ?";

            DataConnection.ExecuteNonQuery(cmd);

            new TraceLog().TraceSqlQuery(cmd, "AgendaUzivatel.Save.Update", delObject.IdAgenda);
        }

        //método para buscar os vínculos do usuário com as agendas
        public List<AgendaUzivatel> GetUserListToAgendas(int zamId, Ais ais)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            // Lists the agendas that the office has through idm_opravneni and that have no
            // idm_agenda_uzivatel row for this employee's user in this AIS. The LEFT JOINs keep
            // such agendas with a null link, which isnull turns into -1 for the filter. DISTINCT
            // removes repeats from several permission rows, and ORDER BY 2 sorts by kod_agenda. If
            // the employee has no user in the AIS, every agenda of the office is returned with a
            // null id_uzivatel.
            cmd.CommandText = "SELECT DISTINCT a.id_agenda, a.kod_agenda, a.nazev, isnull(au.id_agenda_uzivatel,-1) AS id_agenda_uzivatel, u.id_uzivatel " +
                                "FROM idm_agenda a " +
                                    "INNER JOIN idm_opravneni o ON o.id_agenda = a.id_agenda " +
                                    "LEFT JOIN idm_uzivatel u ON u.id_zamestnanec = ? and u.id_ais = ? " +
                                    "LEFT JOIN idm_agenda_uzivatel au ON au.id_agenda = a.id_agenda AND au.id_uzivatel = u.id_uzivatel " +
                                    "WHERE o.id_ovm = ? AND isnull(au.id_agenda_uzivatel,-1) = -1 " +
                                "ORDER BY 2";
            // The order must match the placeholders: employee and AIS in the user join first, then
            // the office in the WHERE clause.
            cmd.Parameters.Add("@zamId", OleDbType.Integer).Value = zamId;
            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = ais.IdAis;
            cmd.Parameters.Add("@idOvm", OleDbType.Integer).Value = ais.IdOvm;

            var tmp = DataConnection.GetData(cmd);

            // Each returned AgendaUzivatel carries id_agenda_uzivatel -1 from the query, which
            // shows that the link is not stored yet.
            var retList = (from DataRowView dataRowView
                    in tmp.DefaultView
                           select new AgendaUzivatel(dataRowView.Row))
                    .ToList();

            new TraceLog().TraceSqlQuery(cmd, "AgendaUzivatel.GetUserListToAgendas", tmp.Rows.Count);

            return retList;
        }

    }
}
