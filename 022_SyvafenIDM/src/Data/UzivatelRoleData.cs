/*
 * Reads and maintains per-activity access flags in idm_uzivatel_cinnostni_role for agenda users.
 * The read methods join an agenda user to every activity of its agenda, left-join any stored role
 * row, and turn each result row into a UzivatelRole. Save inserts a role row only when access is
 * granted; otherwise it only updates the flag of an existing row. Delete removes all role rows of
 * one agenda user, and both write methods first check the session's right to function 202.
 */
using System;
using System.Collections.Generic;
using System.Data;
 using System.Data.OleDb;
using System.Linq;
 using Syvafen.Core;
 using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;


namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Třída DataLayeru pro práci s roli uživatelů.
    /// </summary>
    public class UzivatelRoleData : BaseDataObject
    {
        /// <summary>
        /// Returns one entry per activity of the agenda behind idAgendaUzivatel. With permitted
        /// false, activities without a role row still appear with null role columns. With permitted
        /// true, only rows whose stored flag equals 1 remain, which also drops activities that have
        /// no role row.
        /// </summary>
        public List<UzivatelRole> GetUserRolesforAgenda(int idAgendaUzivatel, bool permitted)
        {
            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            
            command.Parameters.Add("@idAgendaUzivatel", OleDbType.Integer).Value = idAgendaUzivatel;
            command.CommandText = @"SELECT au.id_agenda_uzivatel, ur.id_uzivatel_cinnostni_role, ur.je_povolen_pristup, c.id_cinnost, c.kod " +
                                                "FROM idm_agenda_uzivatel au " + 
                                                "LEFT JOIN idm_cinnost c on c.id_agenda = au.id_agenda " + 
                                                "LEFT JOIN idm_uzivatel_cinnostni_role ur ON ur.id_agenda_uzivatel = au.id_agenda_uzivatel AND ur.id_cinnost = c.id_cinnost " +
                                                "WHERE au.id_agenda_uzivatel = ? " + (permitted ? " AND je_povolen_pristup = 1" : "");
                               
            DataTable tabulka = DataConnection.GetData(command);
            // Each row of the default view becomes one UzivatelRole, built from the underlying
            // DataRow.
            List<UzivatelRole> roleList = tabulka.DefaultView
                                .Cast<DataRowView>()
                                .Select(dataRowView => new UzivatelRole(dataRowView.Row))
                                .ToList();

            new TraceLog().TraceSqlQuery(command, "UzivatelRoleData.GetUserRolesforAgenda", tabulka.Rows.Count);
            // The query has no ORDER BY, so the list is sorted by activity code here, after
            // tracing.
            roleList.Sort((u, v) => u.Cinnost.Kod.CompareTo(v.Cinnost.Kod));
            return roleList;
        }

        /// <summary>
        /// Covers every agenda of the user at once and returns only granted roles. Unlike the
        /// per-agenda method, it leaves the list unsorted.
        /// </summary>
        public List<UzivatelRole> GetSpecificUserAccessToRoles(int userId)
        {
            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            
            command.Parameters.Add("@userId", OleDbType.Integer).Value = userId;
            command.CommandText = @"SELECT au.id_agenda_uzivatel, ur.id_uzivatel_cinnostni_role, ur.je_povolen_pristup, c.id_cinnost, c.kod " +
                                                 "FROM idm_agenda_uzivatel au " + 
                                                 "LEFT JOIN idm_cinnost c on c.id_agenda = au.id_agenda " + 
                                                 "LEFT JOIN idm_uzivatel_cinnostni_role ur ON ur.id_agenda_uzivatel = au.id_agenda_uzivatel AND ur.id_cinnost = c.id_cinnost " +
                                                 "WHERE au.id_uzivatel = ? AND je_povolen_pristup = 1";
            
            DataTable tabulka = DataConnection.GetData(command);
            List<UzivatelRole> roleList = tabulka.DefaultView
                                .Cast<DataRowView>()
                                .Select(dataRowView => new UzivatelRole(dataRowView.Row))
                                .ToList();

            new TraceLog().TraceSqlQuery(command, "AgendaUzivatel.GetSpecificUserAccessToRoles", tabulka.Rows.Count);

            return roleList;
        }
        
            /// <summary>
        /// Metoda pro uložení role uživatele.
        /// </summary>
        public void Save(ref UzivatelRole saveObject)
        {
            if (saveObject == null)
            {
                throw new ArgumentNullException("saveObject");
            }

            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202))
            {
                throw new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_uzivatel_cinnostni_role.");
            }

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            // DefaultInt means no role row exists yet for this agenda user and activity.
            if (saveObject.IdUzivatelCinnostniRole == Syvafen.Core.Defaults.DefaultInt)
            {
                // JePovolenPristup must have a value here. A new role is inserted only when access
                // is granted. A denied new role writes nothing, which reads back the same as a
                // missing row.
                if (saveObject.JePovolenPristup.Value)
                {
                    command.Parameters.Add("@IdAgendaUzivatel", OleDbType.Integer).Value = saveObject.IdAgendaUzivatel;
                    command.Parameters.Add("@IdCinnost", OleDbType.Integer).Value = saveObject.IdCinnost;
                    command.Parameters.Add("@JePovolenPristup", OleDbType.Integer).Value = saveObject.JePovolenPristup;
                    command.CommandText = "INSERT INTO idm_uzivatel_cinnostni_role (id_agenda_uzivatel, id_cinnost, je_povolen_pristup) Values (?, ?, ?)";
                    // The new identity is stored on saveObject, so a later Save of the same object
                    // takes the update path.
                    saveObject.IdUzivatelCinnostniRole = DataConnection.GetIdentity(command);

                    new TraceLog().TraceSqlQuery(command, "UzivatelRole.Save.Insert", Syvafen.Core.Defaults.DefaultInt);
                }
            }
            else
            {
                // Existing rows are never removed here; only their flag changes. The parameter
                // order matches the SET placeholder first, then the WHERE placeholder.
                command.Parameters.Add("@JePovolenPristup", OleDbType.Integer).Value = saveObject.JePovolenPristup;
                command.Parameters.Add("@IdUzivatelCinnostniRole", OleDbType.Integer).Value = saveObject.IdUzivatelCinnostniRole;
                command.CommandText = "UPDATE idm_uzivatel_cinnostni_role SET je_povolen_pristup=? WHERE id_uzivatel_cinnostni_role=?";
                DataConnection.ExecuteNonQuery(command);

                new TraceLog().TraceSqlQuery(command, "UzivatelRole.Save.Update", Syvafen.Core.Defaults.DefaultInt);
            }
        }
        
        
        
        /// <summary>
        /// Removes every role row of one agenda user in a single statement, whatever its access
        /// flag.
        /// </summary>
        public void Delete(int idAgendaUzivatel)
        {
            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202))
            {
                throw new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_uzivatel_cinnostni_role.");
            }

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@idAgendaUzivatel", OleDbType.Integer).Value = idAgendaUzivatel;
            command.CommandText = "DELETE FROM idm_uzivatel_cinnostni_role WHERE id_agenda_uzivatel = ?";
            
            DataConnection.ExecuteNonQuery(command);

            new TraceLog().TraceSqlQuery(command, "UzivatelRole.Delete", Syvafen.Core.Defaults.DefaultInt);   
        }
    }
}
