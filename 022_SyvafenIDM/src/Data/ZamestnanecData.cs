/*
 * Reads and writes rows of idm_zamestnanec, the IdM employee table, returning raw DataRows, lists
 * of Zamestnanec objects, or DataTables prepared for grid binding. Every query is a text
 * OleDbCommand from DataConnection whose '?' placeholders are bound by position. The inherited
 * CreateDbValidityParameters is called after the other parameters, where the validity placeholders
 * fall in the SQL. Writes require function right 202 on the active session, and Save runs
 * CheckBeforeSave to refuse a duplicate employee with an overlapping validity interval. Inserts
 * and deletes add an audit record, and updates store the object's pending audit changes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web.Services.Description;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data
{
    /// <summary>
    ///  Třída obsahující metody pro práci se zamestnanci v rámci IdM 
    ///  1. FindById - Vyhledá zamestnance podle id_zamestnance
    ///  2. FindByUserCrendtials - Vyhledá zamestnance podle username a password
    ///  3. FindByDomainLogin - Vyhledá zamestnance podle domeny a adLoginu
    ///  4. FindListEmployeesByAisId - Vyhledá zamestnance podle id_ais
    ///  5. FindListActiveEmployees - Vyhledá všechny zamestnance kteří mají platnost
    ///  6. FindListAllEmployees - Vyhledá všechny zamestnance
    ///  7. GetEmployeeAccessToOvm - Zjistí, zda má zaměstnanec platný přístup k OVM
    ///  8. Save - Uloží zamestnance
    ///  9. Delete - Smaže zamestnance
    /// 10. Disable - Zneplatní zamestnance
    /// </summary>
    public class ZamestnanecData : BaseDataObject
    {

        /// <summary>
        /// Vrací prvek zaměstnance k podanému Id
        /// </summary>
        /// <param name="id">Id hledaného zaměstnance</param>
        public DataRow FindById(int id)
        {
            // Non-positive ids are rejected before any query runs.
            if (id <= 0)
            {
                throw new ArgumentNullException("id");
            }

            #region Query data
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = id;
            objCommand.CommandText = "SELECT * from idm_zamestnanec WHERE id_zamestnanec=?";
            DataTable result = DataConnection.GetData(objCommand);
            TraceLog obj = new TraceLog();
            #endregion

            // Null is returned unless exactly one row matches the id.
            if (result.Rows.Count != 1)
            {
                return null;
            }
            return result.Rows[0];
        }


        /// <summary>
        /// Vyhledá zaměstnance dle jména a hesla aktulního uživatele
        /// </summary>
        /// <param name="username">login uzivatele</param>
        /// <param name="password">heslo uzivatele</param>
        public DataRow FindByUserCrendtials(String username, String password)
        {
            // Only empty strings are rejected here; whether the credentials match is decided by
            // equality in the SQL below.
            if (username == string.Empty)
            {
                throw new ArgumentNullException("username");
            }
            else if (password == string.Empty)
            {
                throw new ArgumentNullException("password");
            }

            Crypto cryp = new Crypto();
            TraceLog obj = new TraceLog();

            #region Query data
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            // This first trace entry is written before the query runs, with a row count of 0, so a
            // lookup that fails in GetData still leaves a record that it started.
            obj.TraceSqlQuery(objCommand, "Zamestnanec.FindByUserCrendtials - pred GetData", 0, enTraceLineType.Default);
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@login", OleDbType.VarChar).Value = username;
            // The password is encrypted with Crypto.Crypt before binding, so the password column
            // is compared with the encrypted form rather than the text the caller passed.
            objCommand.Parameters.Add("@heslo", OleDbType.VarChar).Value = cryp.Crypt(password);
            // The validity parameters are added after login and password, matching the order of
            // platnost_od and platnost_do in the WHERE clause, so only currently valid employees
            // match.
            CreateDbValidityParameters(ref objCommand);
            objCommand.CommandText = "SELECT * from idm_zamestnanec WHERE login=? AND password=? AND platnost_od<=? AND platnost_do>=?";
            DataTable result = DataConnection.GetData(objCommand);
            #endregion

            obj.TraceSqlQuery(objCommand, "Zamestnanec.FindByUserCrendtials", Convert.ToInt32(result.Rows.Count), enTraceLineType.Default);
            // Zero or several matching rows are treated alike and give null.
            if (result.Rows.Count != 1)
            {
                return null;
            }

            return result.Rows[0];
        }


        /// <summary>
        /// Vyhledá zaměstnance dle domény a ad_loginu
        /// </summary>
        /// <param name="domain">Doména</param>
        /// <param name="login">Login</param>
        public DataRow FindByDomainLogin(String domain, String login)
        {
            #region Check pars
            if (domain == string.Empty)
            {
                throw new ArgumentNullException("domain");
            }
            else if (login == string.Empty)
            {
                throw new ArgumentNullException("login");
            }

            #endregion

            #region Query data
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            // ad_login comes before domena in the WHERE clause, so the login is added first even
            // though the method takes the domain first.
            objCommand.Parameters.Add("@adLogin", OleDbType.VarChar).Value = login;
            objCommand.Parameters.Add("@domena", OleDbType.VarChar).Value = domain;
            CreateDbValidityParameters(ref objCommand);
            objCommand.CommandText = "SELECT * from idm_zamestnanec WHERE ad_login=? AND domena=? AND platnost_od<=? AND platnost_do>=?";
            DataTable result = DataConnection.GetData(objCommand);
            TraceLog obj = new TraceLog();
            #endregion

            // A duplicate domain and login pair among valid rows gives null, as does no match.
            if (result.Rows.Count != 1)
            {
                return null;
            }

            return result.Rows[0];
        }

          /// <summary>
        /// Vrací list platných zaměstnanců k AIS přístupu
        /// </summary>
        /// <returns>List zaměsnanců</returns>
        public List<Zamestnanec> FindListEmployeesByAisId(int aisId)
        {
            List<Zamestnanec> zamestnanecList = new List<Zamestnanec>();
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@idAis", OleDbType.Integer).Value = aisId;
            // Only the validity of the idm_uzivatel rows is tested; the employee's own platnost_od
            // and platnost_do are not part of this filter.
            CreateDbValidityParameters(ref objCommand);
            // The join is not deduplicated, so an employee with two valid idm_uzivatel rows for
            // the AIS appears twice in the list. Rows are ordered by surname.
            objCommand.CommandText = "SELECT zam.* " +
                                     "FROM idm_zamestnanec zam " +
                                     "JOIN idm_uzivatel uziv ON zam.id_zamestnanec = uziv.id_zamestnanec " +
                                     "WHERE id_ais = ? AND uziv.platnost_od <= ? AND uziv.platnost_do >= ? " +
                                     "ORDER BY zam.prijmeni"; 
            DataTable result = DataConnection.GetData(objCommand);
            if (result.Rows.Count > 0)
            {
                for (int i = 0; i < result.Rows.Count; i++)
                {
                    zamestnanecList.Add(new Zamestnanec(result.Rows[i]));
                }
            }
            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.FindListEmployeesByAisId", result.Rows.Count);
            return zamestnanecList;
        }

        /// <summary>
        /// Vrací list platných zaměstnanců
        /// </summary>
        /// <returns>List zaměsnanců</returns>
        public List<Zamestnanec> FindListActiveEmployees()
        {
            List<Zamestnanec> zamestnanecList = new List<Zamestnanec>();
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            CreateDbValidityParameters(ref objCommand);
            // The list is empty rather than null when no employee is valid.
            objCommand.CommandText = "SELECT * FROM idm_zamestnanec WHERE platnost_od<=? AND platnost_do>=?";
            DataTable result = DataConnection.GetData(objCommand);
            if (result.Rows.Count > 0)
            {
                for (int i = 0; i < result.Rows.Count; i++)
                {
                    zamestnanecList.Add(new Zamestnanec(result.Rows[i]));
                }
            }
            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.FindListActiveEmployees", result.Rows.Count);
            return zamestnanecList;
        }

        /// <summary>
        /// Vrací všechny zamestnance
        /// </summary>
        /// <returns>List zaměstnanců</returns>
        public List<Zamestnanec> FindListAllEmployees()
        {
            List<Zamestnanec> zamestnanecList = new List<Zamestnanec>();
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            // There is no filter, so expired and not-yet-valid employees are included.
            objCommand.CommandText = "SELECT * FROM idm_zamestnanec";
            DataTable result = DataConnection.GetData(objCommand);
            if (result.Rows.Count > 0)
            {
                for (int i = 0; i < result.Rows.Count; i++)
                {
                    zamestnanecList.Add(new Zamestnanec(result.Rows[i]));
                }
            }
            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.FindListAllEmployees", result.Rows.Count);
            return zamestnanecList;
        }

        /// <summary>
        /// Present if employee has access to Ovm
        /// </summary>
        /// <param name="employeeId">ID Zamestnance</param>
        /// <param name="ovmId">Id ovm</param>
        /// <returns>True, pokud má zaměstnanec platný přístup k OVM</returns>
        public bool GetEmployeeAccessToOvm(Int32 employeeId, Int32 ovmId)
        {
            // Both ids must be positive; the two checks throw with the same parameter name.
            if (employeeId <= 0)
            {
                throw new ArgumentNullException("id");
            }

            if (ovmId <= 0)
            {
                throw new ArgumentNullException("id");
            }

            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            // Order matters: id_ovm first, then the employee id, then the six date placeholders,
            // filled by whatever CreateDbValidityParameters(ref objCommand, 3) appends.
            objCommand.Parameters.Add("@idOvm", OleDbType.Integer).Value = ovmId;
            objCommand.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = employeeId;
            CreateDbValidityParameters(ref objCommand, 3);
            // Access needs three records valid at once: the employee, a user row linking the
            // employee to an AIS, and that AIS, which must belong to the OVM. If any one of the
            // three is outside its validity interval, that path gives no row.
            objCommand.CommandText = "select * from "
                                   + "idm_zamestnanec JOIN idm_uzivatel "
                                   + "ON idm_uzivatel.id_zamestnanec = idm_zamestnanec.id_zamestnanec JOIN idm_ais "
                                   + "ON idm_ais.id_ais = idm_uzivatel.id_ais "
                                   + "WHERE idm_ais.id_ovm=? AND "
                                   + "idm_zamestnanec.id_zamestnanec = ? AND "
                                   + "idm_zamestnanec.platnost_od<=? AND "
                                   + "idm_zamestnanec.platnost_do>=? AND "
                                   + "idm_uzivatel.platnost_od<=? AND "
                                   + "idm_uzivatel.platnost_do>=? AND "
                                   + "idm_ais.platnost_od<=? AND "
                                   + "idm_ais.platnost_do>=?";
            DataTable result = DataConnection.GetData(objCommand);
            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.GetEmployeeAccessToOvm", Convert.ToInt32(result.Rows.Count));
            // Any positive row count means access, so several qualifying AIS links still give
            // true.
            return result.Rows.Count>0;

        }

        /// <summary>
        /// Returned Object for grid data binding
        /// </summary>
        /// <returns>Tabulka platných zaměstnanců</returns>
        public DataTable FindActiveEmployees()
        {

            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            CreateDbValidityParameters(ref objCommand);
            // The computed column joins domain and AD login with a backslash; the C# escape puts a
            // single backslash into the SQL literal, so domain D and login L give D\L.
            objCommand.CommandText = "SELECT *, (domena + '\\' + ad_login) active_directory_user FROM idm_zamestnanec " +
                    "WHERE platnost_od<=? AND platnost_do>=?";

            DataTable result = DataConnection.GetData(objCommand);
            // je_platny is added after the fetch rather than selected, and it is set to true on
            // every row, so this table and the FindInactiveEmployees table carry the same flag
            // column with opposite values.
            result.Columns.Add("je_platny", typeof(Boolean));

            // DefaultView has no filter here, so this loop visits every row, and writing through
            // row.Row changes the underlying table.
            foreach (DataRowView row in result.DefaultView)
            {
                row.Row["je_platny"] = true;
            }

            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.FindActiveEmployees", Convert.ToInt32(result.Rows.Count));
            return result;
        }


        /// <summary>
        /// Returned Object for grid data binding
        /// </summary>
        /// <returns>Tabulka neplatných zaměstnanců</returns>
        public DataTable FindInactiveEmployees()
        {
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            CreateDbValidityParameters(ref objCommand);
            // This condition negates the active filter using the same two parameters: a row is
            // returned if it is not yet valid (platnost_od after the reference value) or already
            // expired (platnost_do before it).
            objCommand.CommandText = "SELECT *, (domena + '\\' + ad_login) FROM idm_zamestnanec " +
                                    "WHERE platnost_od>? OR platnost_do<?";
            
            DataTable result = DataConnection.GetData(objCommand);
            // The flag is set to false on every row, mirroring FindActiveEmployees.
            result.Columns.Add("je_platny", typeof(Boolean));

            foreach (DataRowView row in result.DefaultView)
            {
                row.Row["je_platny"] = false;
            }

            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.FindInactiveEmployees", Convert.ToInt32(result.Rows.Count));
            return result;
        }

        /// <summary>
        /// Uloží zaměstnance
        /// </summary>
        /// <param name="saveObject">Zaměstnanec k uložení</param>
        public void Save(ref Zamestnanec saveObject)
        {
            #region params check
            // A null object is rejected before the permission check and before any database
            // access.
            if (saveObject == null)
            {
                throw new ArgumentNullException("saveObject");
            }
            if (!Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202))   // 202 = "Ukládat záznamy tabulky idm_zamestnanec"
            {
                throw new DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_zamestnanec.");
            }
            // Validation and the duplicate check run before the command is built, so an object
            // they reject writes nothing.
            CheckBeforeSave(saveObject);
            #endregion

            #region command params
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@jmeno", OleDbType.VarChar).Value =saveObject.Jmeno;
            objCommand.Parameters.Add("@prijmeni", OleDbType.VarChar).Value = saveObject.Prijmeni;
            objCommand.Parameters.Add("@osobniCislo", OleDbType.VarChar).Value = saveObject.OsobniCislo;
            objCommand.Parameters.Add("@datumNarozeni", OleDbType.Date).Value = saveObject.DatumNarozeni;
            objCommand.Parameters.Add("@domena", OleDbType.VarChar).Value = saveObject.ADUzivatel.Domena;
            objCommand.Parameters.Add("@adLogin", OleDbType.VarChar).Value = saveObject.ADUzivatel.Login;
            objCommand.Parameters.Add("@jeExterni", OleDbType.Boolean).Value = saveObject.JeExterni;
            objCommand.Parameters.Add("@nastup", OleDbType.Date).Value = saveObject.Nastup;
            objCommand.Parameters.Add("@vystup", OleDbType.Date).Value = saveObject.Vystup;
            objCommand.Parameters.Add("@lokalita", OleDbType.VarChar).Value = saveObject.Lokalita;
            objCommand.Parameters.Add("@email", OleDbType.VarChar).Value = saveObject.Mail;
            objCommand.Parameters.Add("@telefon", OleDbType.VarChar).Value = saveObject.Telefon;
            // Empty nullable values are boxed and replaced by DBNull.Value, so an unset validity
            // date or reason is stored as SQL NULL.
            objCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)saveObject.PlatnostOd ?? DBNull.Value;
            objCommand.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)saveObject.DuvodOd ?? DBNull.Value;
            objCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)saveObject.PlatnostDo ?? DBNull.Value;
            objCommand.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)saveObject.DuvodDo ?? DBNull.Value;
            #endregion

            #region insert
            // Defaults.DefaultInt marks an object that has never been saved and selects INSERT;
            // any other id selects an UPDATE of that id.
            if (saveObject.IdZamestnanec == Defaults.DefaultInt)
            {
                // Login and password are added last because they are the last two columns of the
                // INSERT; the update branch does not change them.
                objCommand.Parameters.Add("@login", OleDbType.VarChar).Value = saveObject.Login;
                objCommand.Parameters.Add("@password", OleDbType.VarChar).Value = saveObject.HesloCrypted;
                objCommand.CommandText = "INSERT INTO idm_zamestnanec (jmeno, prijmeni, osobni_cislo, datum_narozeni, domena, ad_login, je_externi, nastup, vystup, lokalita, email, telefon, platnost_od,duvod_od,platnost_do,duvod_do, login, password) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                // GetIdentity runs the insert and returns the new key. That key is written back
                // into saveObject, so the audit record below uses it, and a later Save on the same
                // object takes the update branch.
                saveObject.IdZamestnanec = this.DataConnection.GetIdentity(objCommand);
                new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.Save.Insert", Defaults.DefaultInt);
                new AuditLog(saveObject.IdZamestnanec, enTrida.Zamestnanec, "Založení záznamu", "-", "-").Ulozit();
            }

            #endregion

            #region update
            else
            {
                // The id is added last to match the WHERE placeholder, which follows the sixteen
                // SET placeholders.
                objCommand.Parameters.Add("@zamestnanecId", OleDbType.Integer).Value = saveObject.IdZamestnanec;
                objCommand.CommandText = "UPDATE idm_zamestnanec " +
                                      "SET jmeno=?, prijmeni=?, osobni_cislo=?, datum_narozeni=?, domena=?, ad_login=?, je_externi=?, nastup=?, vystup=?, lokalita=?, email=?, telefon=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? " +
                                      "WHERE id_zamestnanec=?";
                DataConnection.ExecuteNonQuery(objCommand);
                new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.Save.Update", Defaults.DefaultInt);

                // The update stores the audit entries collected on the object and then clears the
                // collection returned by GetPendingAuditChanges.
                foreach (AuditLog audit in saveObject.GetPendingAuditChanges())
                {
                    audit.Ulozit();
                }
                saveObject.GetPendingAuditChanges().Clear();

            }
            #endregion

        }

        /// <summary>
        /// Metoda pro kontroly před ukládáním záznamu uzivatele
        /// </summary>
        private void CheckBeforeSave(Zamestnanec saveObject)
        {
            #region params check
            // At least one login is required: either the application login or the AD login may be
            // empty, but not both.
            if (String.IsNullOrEmpty(saveObject.Login) && String.IsNullOrEmpty(saveObject.ADUzivatel.Login))
            {
                throw new DataException("Chybně vyplněný formulář, položka login je povinná!!!");
            } 
            // Name, surname and birth date are required; a missing birth date is detected through
            // HasValue.
            if (string.IsNullOrEmpty(saveObject.Jmeno) || string.IsNullOrEmpty(saveObject.Prijmeni) || !saveObject.DatumNarozeni.HasValue)
            {
                throw new DataException("Chybně vyplněný formulář, položka jméno, příjmení a datum narození je povinná!!!");
            }
            #endregion

            #region sessions
            int count = 0;
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;

            // The WHERE clause is built from whichever identifiers are present, joined with OR.
            // Each parameter is added next to its text, so placeholders and parameters stay in the
            // same order. For example, a personal number and a login with an uninitialised AD user
            // give "osobni_cislo = ? OR login = ?" with two parameters.
            objCommand.CommandText = "select * from idm_zamestnanec where ";
            if (!String.IsNullOrEmpty(saveObject.OsobniCislo))
            {
                objCommand.Parameters.Add("@osobniCislo", OleDbType.VarChar).Value = saveObject.OsobniCislo;
                objCommand.CommandText += "osobni_cislo = ? ";
                count++;
            }
            if (!String.IsNullOrEmpty(saveObject.Login))
            {
                if (count > 0) objCommand.CommandText += "OR ";
                objCommand.Parameters.Add("@login", OleDbType.VarChar).Value = saveObject.Login;
                objCommand.CommandText += "login = ? ";
                count++;
            }
            // The AD user is compared as a domain and login pair, and only when ADUzivatel reports
            // itself initialised.
            if (saveObject.ADUzivatel.Inicializovan)
            {
                if (count > 0) objCommand.CommandText += "OR ";
                objCommand.Parameters.Add("@domena", OleDbType.VarChar).Value = saveObject.ADUzivatel.Domena;
                objCommand.Parameters.Add("@ad_login", OleDbType.VarChar).Value = saveObject.ADUzivatel.Login;
                objCommand.CommandText += "(domena = ? AND ad_login = ?) ";
            }

            #endregion

            #region získání seznamu intervalů pro Login, OsobníČíslo a AD uživatele
            DataTable dtZaznamy = DataConnection.GetData(objCommand);
            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.CheckBeforeSave", dtZaznamy.Rows.Count);

            // Each record found, other than the one being saved (same id), is checked. If
            // Spol.ZjistiProtnutiIntervalu returns true for its validity interval and the object's
            // interval, the save is refused, so a record being updated does not conflict with its
            // own stored row.
            for (int i = 0; i < dtZaznamy.Rows.Count; i++)
            {
                DateTime? platnostOd = DAKonverze.ToDateTime(dtZaznamy.Rows[i]["platnost_od"]);
                DateTime? platnostDo = DAKonverze.ToDateTime(dtZaznamy.Rows[i]["platnost_do"]);

                if (Convert.ToInt32(dtZaznamy.Rows[i]["id_zamestnanec"]) != saveObject.IdZamestnanec &&
                    Spol.ZjistiProtnutiIntervalu(platnostOd, platnostDo, saveObject.PlatnostOd, saveObject.PlatnostDo))
                {
                    throw new DataException("Nelze uložit zaměstnance, protože ten samý již během této časové platnosti existuje.");
                }
            }
            #endregion
        }

        /// <summary>
        /// Smaže záznam zaměstnance
        /// </summary>
        /// <param name="deleteObject">Zaměstnanec k smazání</param>
        public void Delete(ref Zamestnanec deleteObject)
        {
            // An object that was never saved has nothing to delete, and the method returns
            // silently before the permission check.
            if (deleteObject.IdZamestnanec == Defaults.DefaultInt)
            {
                return;
            }
            if (!Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202))   // 202 = "Ukládat záznamy tabulky idm_zamestnanec"
            {
                throw new DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_zamestnanec.");
            }
            #region query
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@zamestnanecId", OleDbType.Integer).Value = deleteObject.IdZamestnanec;
            // The delete is physical and leaves only an audit record; Disable is the alternative that
            // keeps history.
            objCommand.CommandText = "DELETE FROM idm_zamestnanec WHERE id_zamestnanec=?";
            // The audit record is written after the delete and keeps the employee id after the row
            // is gone.
            DataConnection.ExecuteNonQuery(objCommand);
            new TraceLog().TraceSqlQuery(objCommand, "Zamestnanec.Delete", Defaults.DefaultInt);
            new AuditLog(deleteObject.IdZamestnanec, enTrida.Zamestnanec, "Smazání záznamu", "-", "-").Ulozit();
            #endregion
        }

        /// <summary>
        /// Metoda pro zneplatnění zaměstnance
        /// </summary>
        /// <param name="disableObject">Objekt zamestnance ke zneplatnění</param>
        public void Disable(ref Zamestnanec disableObject)
        {
            // An object that was never saved has no row to disable, so the method returns without
            // saving.
            if (disableObject.IdZamestnanec == Defaults.DefaultInt)
            {
                return;
            }
            // Validity ends on the day before the server date; for example, a server date of day
            // 10 gives platnost_do of day 9. Comparisons of platnost_do with the current day or
            // time then no longer match.
            disableObject.PlatnostDo = DataConnection.getServerDate().AddDays(-1); // včera
            // Save performs this as an update, so the permission check and CheckBeforeSave apply,
            // and a record missing a name or birth date cannot be disabled until those are filled
            // in.
            Save(ref disableObject);
        }
    }
}
