/*
 * Reads and writes OVM records in idm_ovm. Lookups return a raw DataRow or DataTable. Save checks
 * the session's rights and validity overlaps for the same code, then inserts or updates the row
 * and writes audit log entries. Disable ends the validity on the day before the server date and
 * reuses Save, so it goes through the same checks. Delete removes the row directly.
 */
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Properties;
using System;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Syvafen.Core.Business;

namespace Syvafen.IDM.Data
{
	/// <summary>
	/// Třída pro práci s ovm.
	/// </summary>
	public class OvmData : BaseDataObject
    {
        /// <summary>
        /// Metoda pro nalezení ovm dle Id.
        /// </summary>
        public DataRow FindById(int id)
        {
            // Ids of zero or below are refused before any query runs.
            if (id <= 0)
            {
                throw new ArgumentNullException("id");
            }

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@idOvm", OleDbType.Integer).Value = id;
            command.CommandText = "SELECT * from idm_ovm WHERE id_ovm=?";

            DataTable table = DataConnection.GetData(command);
            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.FindById", table.Rows.Count);

            // Returns null when no row matches and also when more than one row matches, so the
            // caller gets a row only for a unique match.
            if (table.Rows.Count != 1)
            {
                return null;
            }
            return table.Rows[0];
        }

        /// <summary>
        /// Metoda pro vyhledání všech aktivních ovm.
        /// </summary>
        public DataTable FindActiveOvm()
        {
            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;

            // The two '?' placeholders in the query are bound by position to the parameters this
            // helper adds to the command.
            CreateDbValidityParameters(ref command, 1);
            command.CommandText = "SELECT * FROM idm_ovm WHERE platnost_od<=? AND platnost_do>=?";

            DataTable table = DataConnection.GetData(command);
            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.FindActiveOvm", table.Rows.Count);

            return table;
        }

        /// <summary>
        /// Metoda pro vyhledání všech ovm.
        /// </summary>
        public DataTable FindAllOvm()
        {
            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.CommandText = "SELECT * FROM idm_ovm";

            DataTable table = DataConnection.GetData(command);
            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.FindAllOvm", table.Rows.Count);

            return table;
        }

        /// <summary>
        /// Metoda pro uložení OVM.
        /// </summary>
        public void Save(ref Business.OVM saveObject)
        {
            if (saveObject == null)
            {
                throw new ArgumentNullException("saveObject");
            }

            // Rights are checked before validation and before any write, so an unauthorised caller
            // changes nothing.
            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202))
            {
                throw new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_ovm.");
            }

            // Runs before the command is built. If a conflicting OVM exists, DataException is
            // thrown here and nothing is written.
            CheckBeforeSave(saveObject);

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            // These six parameters must stay in the column order of the INSERT and of the first
            // six placeholders of the UPDATE. Null dates and reasons are sent as DBNull.
            command.Parameters.Add("@kod", OleDbType.VarChar).Value = saveObject.KodOVM;
            command.Parameters.Add("@nazev", OleDbType.VarChar).Value = saveObject.NazevOVM;
            command.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)saveObject.PlatnostOd ?? DBNull.Value;
            command.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)saveObject.DuvodOd ?? DBNull.Value;
            command.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)saveObject.PlatnostDo ?? DBNull.Value;
            command.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)saveObject.DuvodDo ?? DBNull.Value;

            // An IdOVM equal to DefaultInt marks an object that was never stored, so it is
            // inserted. Any other id updates the existing row.
            if (saveObject.IdOVM == Syvafen.Core.Defaults.DefaultInt)
            {
                command.CommandText = "INSERT INTO idm_ovm (kod, nazev, platnost_od, duvod_od, platnost_do, duvod_do) Values (?, ?, ?, ?, ?, ?)";
                // The identity returned by the insert is stored on saveObject, and the audit
                // record below is created with it.
                saveObject.IdOVM = DataConnection.GetIdentity(command);

                new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.Save.Insert", Syvafen.Core.Defaults.DefaultInt);

                // založení záznamu do auditního logu
                AuditLog log = new AuditLog(saveObject.IdOVM, Syvafen.Core.Data.enTrida.OVM, "Založení záznamu", "-", "-");
                log.Ulozit();
            }
            else
            {
                // This parameter is added after the six value parameters because the id
                // placeholder comes last in the UPDATE text.
                command.Parameters.Add("@ovmId", System.Data.OleDb.OleDbType.Integer).Value = saveObject.IdOVM;
                command.CommandText = "UPDATE idm_ovm SET kod=?, nazev=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? WHERE id_ovm=?";
                DataConnection.ExecuteNonQuery(command);

                new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.Save.Update", Syvafen.Core.Defaults.DefaultInt);
                // ulození logů
                foreach (AuditLog log in saveObject.GetPendingAuditChanges())
                {
                    log.Ulozit();
                }
                saveObject.GetPendingAuditChanges().Clear();

            }
        }

        private void CheckBeforeSave(Business.OVM saveObject)
        {
            // Loads every stored OVM with the same code, whatever its validity, so each one can be
            // tested for overlap below.
            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.CommandText = "select * from idm_ovm where kod = ?";
            command.Parameters.Add("@kodOvm", OleDbType.VarChar).Value = saveObject.KodOVM;
            DataTable table = DataConnection.GetData(command);

            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.CheckBeforeSave", table.Rows.Count);

            for (int i = 0; i < table.Rows.Count; i++)
            {
                DateTime? ovmPlatnostOdNullable = Syvafen.Core.Data.DAKonverze.ToDateTime(table.Rows[i]["platnost_od"]);
                DateTime? ovmPlatnostDoNullable = Syvafen.Core.Data.DAKonverze.ToDateTime(table.Rows[i]["platnost_do"]);


                // The row being updated is skipped, so an object is not compared with its own
                // stored version. For a new object, IdOVM is still DefaultInt.
                if (Convert.ToInt32(table.Rows[i]["id_ovm"]) == saveObject.IdOVM)
                {
                    //aktualizovaný záznam se nekontroluje
                    continue;
                }

                // The save stops with DataException when Spol.ZjistiProtnutiIntervalu returns true
                // for the stored bounds of another record with the same code and the new bounds.
                // Null bounds are passed on as null.
                if (Spol.ZjistiProtnutiIntervalu(ovmPlatnostOdNullable, ovmPlatnostDoNullable, saveObject.PlatnostOd, saveObject.PlatnostDo))
                {
                    throw new Syvafen.Core.Exceptions.DataException("Nelze uložit orgán veřejné moci, protože ten samý již během této časové platnosti existuje.");
                }
            }

        }
        /// <summary>
        /// Metoda pro smazání OVM.
        /// </summary>
        public void Delete(ref Business.OVM deleteObject)
        {
            // An object that was never saved has nothing to delete, so the method returns without
            // touching the database.
            if (deleteObject.IdOVM == Syvafen.Core.Defaults.DefaultInt)
            {
                return;
            }

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@idOvm", OleDbType.Integer).Value = deleteObject.IdOVM;
            command.CommandText = "DELETE FROM idm_ovm WHERE id_ovm=?";
            DataConnection.ExecuteNonQuery(command);

            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "Ovm.Delete", Syvafen.Core.Defaults.DefaultInt);
        }

        /// <summary>
        /// Metoda pro zneplatnění OVM.
        /// </summary>
        public void Disable(ref Business.OVM disableObject)
        {
            if (disableObject.IdOVM == Syvafen.Core.Defaults.DefaultInt)
            {
                return;
            }
            
            // If the server date is day D, PlatnostDo becomes D minus one day.
            disableObject.PlatnostDo = DataConnection.getServerDate().AddDays(-1);

            // The id is set, so Save takes the update path, and the permission check, overlap
            // check and pending audit entries all apply.
            Save(ref disableObject);
        }
    }
}
