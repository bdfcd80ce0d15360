using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Linq;
using System.Data;
using System.Data.OleDb;
using Syvafen.IDM.Business;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Data access for idm_aplikace rows; every command goes through the lazily created connector
    /// of the base class.
    /// </summary>
    public class AplikaceData : BaseDataObject
    {
        #region Public Method

        /// <summary>
        /// Metoda vrátí všechny aktivní aplikace informačních systémů. Aktivní aplikace je ta, která je ještě platná
        /// a žádný z jeho nadřazených prvků, tedy Orgánu veřejné správy ani informačního systému nemají prošlou platnost,
        /// že ji také mají ukončenu.
        /// </summary>
        /// <param name="idAis">Pokud je zadán parametr, vrátí všechny aktivní aplikce daného informačního systému. Informační systém</param>
        public DataTable FindActiveApps(int idAis = 0)
        {
            //Připravím si Sql dotaz s parametry pro možnost jednoduchého přidávání filtrů.
            OleDbCommand cmd = DataConnection.GetNewCommand();
            // The placeholders are positional, so parameters must be added in the same order as
            // the question marks in the text.
            cmd.CommandType = CommandType.Text;

            //Do parametrů si synchronizuji platnostDo a platnostOd aplikací, informačních systémů a orgánu veřejné správy
            CreateDbValidityParameters(ref cmd, 3);
            //A poskládám si dotaz
            cmd.CommandText = "SELECT idm_aplikace.* FROM idm_aplikace"
                + " JOIN idm_ais ON idm_ais.id_ais=idm_aplikace.id_ais"
                + " JOIN idm_ovm ON idm_ovm.id_ovm=idm_ais.id_ovm"
                + " WHERE idm_aplikace.platnost_od<=? AND idm_aplikace.platnost_do>=?"
                + " AND idm_ais.platnost_od<=? AND idm_ais.platnost_do>=?"
                + " AND idm_ovm.platnost_od<=? AND idm_ovm.platnost_do>=? ";

            // Zero, the default, means no filter; a negative id also skips the filter. The
            // parameter name does not matter to OLE DB, only its position after the six validity
            // parameters.
            if (idAis > 0)
            {
                cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = idAis;
                cmd.CommandText += " AND idm_aplikace.id_ais=?";
            }

            // The query asks for three validity pairs, which matches the count of three passed to
            // CreateDbValidityParameters; adding or removing a joined table means changing both.
            DataTable dtAppList = DataConnection.GetData(cmd);
            new TraceLog();
            return dtAppList;
        }

        /// <summary>
        /// Uloží data o aplikaci do úložiště.
        /// </summary>
        /// <param name="saveObject">Instance aplikace s platnými daty.</param>
        /// <exception cref="ArgumentNullException">Výjimka je generována tehdy, když není předáno platné (inicializované) Business objektu.</exception>
        /// <exception cref="DataException">Výjimka je generována tehdy, když není pro tento záznam nastvena platnost, 
        /// nebo se platnost Aplikace nepřekrývá s platností nadřazeného informačního systému.</exception>
        public void Save(ref Aplikace saveObject)
        {
            // A null object is rejected before the permission check, so the caller sees the
            // argument error first.
            if (saveObject == null)
                throw new ArgumentNullException("saveObject");

            // Saving requires permission for function code 202; this check runs for both insert
            // and update, and through Disable as well.
            if (!Instance.ActiveSession.JeOpravnenProFunkci(202))
                throw new DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_ovm.");

            //Stáhnu si seznam aplikací ve stejném informačním systému, který mám s trním stejným kódem
            CheckBeforeSave(saveObject);

            // The overlap check runs before any command is built, so a conflicting application
            // leaves the table untouched.
            OleDbCommand cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            //Nejdříve připravím parametry aplikace
            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = saveObject.IdAis;
            // The eight parameters below follow the column order of both the INSERT and the
            // UPDATE, so their order must stay fixed.
            cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = saveObject.NazevAplikace;
            cmd.Parameters.Add("@kodAplikace", OleDbType.VarChar, 16).Value = saveObject.KodAplikace;
            cmd.Parameters.Add("@charakteristika", OleDbType.VarChar).Value = saveObject.Charakteristika;
            cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)saveObject.PlatnostOd ?? DBNull.Value;
            cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)saveObject.DuvodOd ?? DBNull.Value;
            cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)saveObject.PlatnostDo ?? DBNull.Value;
            cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)saveObject.DuvodDo ?? DBNull.Value;

            // An id equal to Defaults.DefaultInt marks an application that has not been stored yet
            // and leads to an insert.
            if (saveObject.IdAplikace == Defaults.DefaultInt)
            {
                //Uložím do DB
                cmd.CommandText = "INSERT INTO idm_aplikace (id_ais, nazev, kod_aplikace, charakteristika, platnost_od,duvod_od,platnost_do,duvod_do)"
                 + " Values (?, ?, ?, ?, ?, ?, ?, ?)";

                // The new identity is written back into the object, which is why it is passed by
                // ref; the audit entry below depends on it.
                saveObject.IdAplikace = DataConnection.GetIdentity(cmd);

                new TraceLog().TraceSqlQuery(cmd, "Aplikace.Save.Insert", Defaults.DefaultInt, enTraceLineType.Data);

                //Teď zaznamenám do historie o vkladu dané aplikace
                AuditLog auditLog = new AuditLog(saveObject.IdAplikace, enTrida.Aplikace, "Založení záznamu", "-", "-");
                auditLog.Ulozit();
            }
            else
            {
                //Do databáze uložím aktulaizované informace
                cmd.Parameters.Add("@aplikaceId", OleDbType.Integer).Value = saveObject.IdAplikace;

                // The id parameter is added last because it fills the WHERE placeholder that comes
                // after the SET list.
                cmd.CommandText = "UPDATE idm_aplikace SET id_ais=?, nazev=?, kod_aplikace=?, charakteristika=?, platnost_od=?,duvod_od=?,platnost_do=?,duvod_do=? WHERE id_aplikace=?";
                DataConnection.ExecuteNonQuery(cmd);

                new TraceLog().TraceSqlQuery(cmd, "Aplikace.Save.Update", Defaults.DefaultInt, enTraceLineType.Data);

                //Na závěr zaznamenám všechny změny v datech
                var changes = saveObject.GetPendingAuditChanges();
                // On update only the pending changes collected by the business object are logged;
                // an insert logs a single creation entry instead.
                foreach (AuditLog auditLog in changes)
                {
                    auditLog.Ulozit();
                }
                changes.Clear();
            }
        }

        /// <summary>
        /// Před uložením aktuálního uloení aplikace ověří, zda k tomu není nějaký důvod.
        /// </summary>
        /// <exception cref="DataException">Výjimka je generována tehdy, když není pro tento záznam nastvena platnost, 
        /// nebo se platnost Aplikace nepřekrývá s platností nadřazeného informačního systému,
        /// nebo se už aplikace ve stejném informačním systému se stejným černým apod.</exception>
        private void CheckBeforeSave(Aplikace saveObject)
        {
            // Looks for other applications with the same code in the same information system whose
            // validity interval overlaps the new one.
            OleDbCommand cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.CommandText = "select * from idm_aplikace where kod_aplikace = ? AND id_ais=?";

            cmd.Parameters.Add("@kodAplikace", OleDbType.VarChar).Value = saveObject.KodAplikace;
            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = saveObject.IdAis;

            DataTable dtExistingCols = DataConnection.GetData(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Aplikace.CheckBeforeSave", dtExistingCols.Rows.Count, enTraceLineType.Data);
            //Projdu všechny nelezené záznamy a všechny se snažim najít v rámci toho informačního systému sebe sama
            for (int i = 0; i < dtExistingCols.Rows.Count; i++)
            {
                // Null database values become null dates, which are passed on to the overlap test
                // as they are.
                DateTime? platnostOd = dtExistingCols.Rows[i]["platnost_od"].ToDateTime();
                DateTime? platnostDo = dtExistingCols.Rows[i]["platnost_do"].ToDateTime();

                // The row being saved matches itself on code and system, so it is skipped; for a
                // new record the default id never equals a stored id.
                if (Convert.ToInt32(dtExistingCols.Rows[i]["id_aplikace"]) != saveObject.IdAplikace)
                {
                    // Throws at the first overlapping interval, so at most one conflict is
                    // reported.
                    if (Spol.ZjistiProtnutiIntervalu(platnostOd, platnostDo, saveObject.PlatnostOd, saveObject.PlatnostDo))
                    {
                        throw new DataException("Nelze uložit aplikaci informačního systému, protože ta samá již během této časové platnosti existuje.");
                    }
                }
            }
        }

        /// <summary>
        /// Metoda zruší danou aplikaci. POzor ale, protože pokud se na ní už vážou role přístupu do aplikace, natvrdo se ve sql vrací chybová hláška.
        /// </summary>
        public void Delete(ref Aplikace deleteObject)
        {
            // An application that was never stored has nothing to delete, so the call does
            // nothing.
            if (deleteObject.IdAplikace == Defaults.DefaultInt)
                return;

            if (!Instance.ActiveSession.JeOpravnenProFunkci(202))
                throw new DataException("Nemáte dostatečná oprávnění k mazání z tabulky idm_aplikace.");

            OleDbCommand cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idAplikace", OleDbType.Integer).Value = deleteObject.IdAplikace;
            cmd.CommandText = "DELETE FROM idm_aplikace WHERE id_aplikace=?";
            DataConnection.ExecuteNonQuery(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Aplikace.Delete", Defaults.DefaultInt, enTraceLineType.Data);
        }

        /// <summary>
        /// Provede fyzickou zneplatnění platnosti uložené aplikace. 
        /// </summary>
        public void Disable(ref Aplikace disableObject)
        {
            // An application that was never stored cannot be closed, so the call does nothing.
            if (disableObject.IdAplikace == Defaults.DefaultInt)
                return;

            // Validity ends the day before the server date, so the application is no longer active
            // today; the full save path, including the permission and overlap checks, then runs.
            disableObject.PlatnostDo = DataConnection.getServerDate().AddDays(-1);
            Save(ref disableObject);
        }
        #endregion
    }
}
