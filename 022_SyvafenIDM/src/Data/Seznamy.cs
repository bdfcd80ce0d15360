/*
 * Loads lists of IDM records and maintains owner text rows in a second store, all through the
 * DataConnector instance chosen by an SQLConfig.enUloziste value. Most list methods follow one
 * pattern: get the connector, build a text OleDbCommand, optionally bind validity dates taken from
 * the database server's clock, fetch a DataTable with GetData, and turn each row's key column into
 * a business object through its int-id constructor. Any exception inside that pattern is wrapped
 * in a Syvafen DataException with a Czech message and the original as inner exception. The nested
 * MajitelText class is filled by DejSeznamTextuMajitele and writes itself back with delete, insert
 * and update methods that record their success in its oK flag.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Data;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Holds only static query methods. Each call fetches the connector and builds its own command,
    /// so no state is kept here between calls apart from whatever the DataConnector instance keeps.
    /// </summary>
    public static class Seznamy
    {
        /// <summary>
        /// Takes no input and returns the constant true without touching any data store.
        /// </summary>
        public static Boolean Testik()
        {
            return true;
        }

        /// <summary>
        /// Vrátí geneerickou kolekci s OVM
        /// </summary>
        /// <returns></returns>
        public static List<OVM> DejSeznamOVM(Boolean zobrazitNeplatneZaznamy)
        {
            try
            {
                // GetInstance with enUloziste.Idm selects the IDM store; the owner-text code
                // further down uses enUloziste.Rpp instead.
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<OVM> ovms = new List<OVM>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // True returns every row of idm_ovm whatever its validity window. False keeps only
                // rows whose platnost_od to platnost_do window contains the server's current date.
                if (zobrazitNeplatneZaznamy)
                {
                    command.CommandText = "SELECT id_ovm FROM idm_ovm";
                }
                else
                {
                    // getServerDate takes the date from the database server, not the local
                    // machine, so the filter matches the server's idea of today. The same value
                    // goes into both parameters, unlike the later methods that use a separate
                    // midnight bound.
                    DateTime datum = dataConnector.getServerDate();
                    // OleDb binds ? placeholders by position, not by name, so the order of these
                    // Add calls must match the order of the ? marks in CommandText; the names are
                    // labels only.
                    command.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
                    command.Parameters.Add("@platnostDo", OleDbType.Date).Value = datum;
                    command.CommandText = "SELECT id_ovm FROM idm_ovm WHERE platnost_od<=? AND platnost_do>=?";
                }

                // GetData runs the command and returns the result set as a DataTable; rows are
                // read below by column name, so the column named in SELECT must match the name
                // used in the loop.
                System.Data.DataTable table = dataConnector.GetData(command);

                // With no rows the loop is skipped and the empty list is returned, never null.
                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count;i++ )
                    {
                        // Each id is read as text and parsed; a value that does not parse as int
                        // throws, and the catch below turns that into a DataException.
                        ovms.Add(new OVM(int.Parse(table.Rows[i]["id_ovm"].ToString())));
                    }
                }
                return ovms;
            }
            catch (Exception e)
            {
                // The original exception is kept as the inner one, so callers see the same
                // exception type from every query method here while the cause stays available.
                throw new DataException("Chyba při načítání dat z tabulky orgánů veřejných mocí", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci s oprávněními
        /// </summary>
        /// <returns></returns>
        public static List<Opravneni> DejSeznamOpravneniPodleOvm(int idOvm)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Opravneni> opravneni = new List<Opravneni>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Unlike DejSeznamOVM this uses the full server date and time. The two bounds
                // differ: platnost_od is compared with the current moment and platnost_do with the
                // start of today.
                DateTime dnes = dataConnector.getServerDateTime();
                // Parameter order is idOvm, then platnostOd, then platnostDo, matching the three ?
                // marks of the query text.
                command.Parameters.Add("@idOvm", OleDbType.Integer).Value = idOvm;
                command.Parameters.Add("@platnostOd", OleDbType.Date).Value = dnes;
                OleDbParameter dtPlatnostDo = command.Parameters.Add("@platnostDo", OleDbType.Date);
                // Subtracting the hour, minute and second parts moves the time back to midnight of
                // the same day. Example: 14:35:20 minus 14 h is 00:35:20, minus 35 min is
                // 00:00:20, minus 20 s is 00:00:00; a millisecond part is not subtracted. A record
                // whose platnost_do is stored as today at midnight therefore still counts as valid
                // for the rest of the day.
                DateTime datum =dnes.AddHours(-dnes.Hour);
                datum = datum.AddMinutes(-dnes.Minute);
                dtPlatnostDo.Value = datum.AddSeconds(-dnes.Second); ;

                // Rights of other OVMs are excluded by id_ovm, and there is no parameter for
                // including rights outside their validity window.
                command.CommandText = "SELECT id_opravneni FROM idm_opravneni WHERE id_ovm=? AND platnost_od<=? AND platnost_do>=?"; 

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        opravneni.Add(new Opravneni(int.Parse(table.Rows[i]["id_opravneni"].ToString())));
                    }
                }
                return opravneni;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky oprávnění", e);
            }
        }


        /// <summary>
        /// Vrátí seznam zaměstnanců (metoda je zastaralá, metoda je nahrazena statickými metodami na třídě zaměstnanec).
        /// </summary>
        /// <returns></returns>
        [Obsolete("Nepoužívat - bude zrušeno, používat statickou metodu na třídě Zamestnanec (Zamestnanec.GetListOfAllEmployees(), Zamestnanec.GetListOfActiveEmployees())", false)]
        public static List<Zamestnanec> DejSeznamZamestnancu(Boolean zobrazitNeplatneZaznamy)
        {
            // metoda je nahrazena statickou metodou na třídě zaměstnanec (Zamestnanec.GetListOfAllEmployees(), Zamestnanec.GetListOfActiveEmployees())
            if (zobrazitNeplatneZaznamy == false)
            {
                // False maps to active employees only and true to all employees; the query work
                // happens entirely in Zamestnanec. Because the Obsolete attribute passes false,
                // callers get a compiler warning rather than an error.
                return Zamestnanec.GetListOfActiveEmployees();
            }
            return Zamestnanec.GetListOfAllEmployees();
        }
        /// <summary>
        /// Vrátí geneerickou kolekci s zaměstnanci
        /// </summary>
        /// <param name="idFunkce"></param>
        /// <param name="zobrazitNeplatneZaznamy"></param>
        /// <returns></returns>
        public static List<Zamestnanec> DejSeznamZamestnancuNaFunkci(int idFunkce, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Zamestnanec> zamestnanci = new List<Zamestnanec>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;

                // idFunkce is an int, so its text form is appended into the SQL itself and only
                // the validity dates go through ? parameters.
                if (zobrazitNeplatneZaznamy)
                {
                    // The comma join links each employee to its uvazek rows and those to the
                    // function, and there is no DISTINCT, so an employee with several uvazek rows
                    // on the same function comes back once per row.
                    command.CommandText = "SELECT z.id_zamestnanec FROM idm_zamestnanec z, idm_ors_funkce f, idm_ors_uvazek u " +
                                           " WHERE (u.id_funkce = f.id_funkce AND u.id_zamestnanec = z.id_zamestnanec AND f.id_funkce= " + idFunkce.ToString() + ")";
                }
                else
                {
                    // Same midnight calculation as in DejSeznamOpravneniPodleOvm: platnost_od is
                    // checked against now, platnost_do against today at 00:00:00.
                    DateTime datum = dataConnector.getServerDateTime();
                    command.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
                    OleDbParameter dtPlatnostDo = command.Parameters.Add("@platnostDo", OleDbType.Date);
                    DateTime dt = datum.AddHours(-datum.Hour);
                    dt = dt.AddMinutes(-datum.Minute);
                    dtPlatnostDo.Value = dt.AddSeconds(-datum.Second);
                    // Only z.platnost_od and z.platnost_do are tested; nothing in this query
                    // filters the u or f rows by date.
                    command.CommandText = "SELECT z.id_zamestnanec FROM idm_zamestnanec z, idm_ors_funkce f, idm_ors_uvazek u " +
                                           " WHERE (u.id_funkce = f.id_funkce AND u.id_zamestnanec = z.id_zamestnanec AND f.id_funkce= " + idFunkce.ToString() + ") " +
                                           "AND z.platnost_od<=? AND z.platnost_do>=?";
                }

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        // Each Zamestnanec is built from its id alone, in the order the database
                        // returned the rows.
                        zamestnanci.Add(new Zamestnanec(int.Parse(table.Rows[i]["id_zamestnanec"].ToString())));
                    }
                }
                return zamestnanci;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky zaměstnanců", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci s zaměstnanci
        /// </summary>
        /// <param name="idUvazek"></param>
        /// <param name="zobrazitNeplatneZaznamy"></param>
        /// <returns></returns>
        public static List<Zamestnanec> DejSeznamZamestnancuNaUvazku(int idUvazek, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Zamestnanec> zamestnanci = new List<Zamestnanec>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;

                // Same query as DejSeznamZamestnancuNaFunkci except that the join is narrowed by
                // u.id_uvazek instead of f.id_funkce.
                if (zobrazitNeplatneZaznamy)
                {
                    command.CommandText = "SELECT z.id_zamestnanec FROM idm_zamestnanec z, idm_ors_funkce f, idm_ors_uvazek u " +
                                           " WHERE (u.id_funkce = f.id_funkce AND u.id_zamestnanec = z.id_zamestnanec AND u.id_uvazek= " + idUvazek.ToString() + ")";
                }
                else
                {
                    // Date handling is identical to the function variant: now for platnost_od,
                    // today's midnight for platnost_do.
                    DateTime datum = dataConnector.getServerDateTime();
                    command.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
                    OleDbParameter dtPlatnostDo = command.Parameters.Add("@platnostDo", OleDbType.Date);
                    DateTime dt = datum.AddHours(-datum.Hour);
                    dt = dt.AddMinutes(-datum.Minute);
                    dtPlatnostDo.Value = dt.AddSeconds(-datum.Second);
                    command.CommandText = "SELECT z.id_zamestnanec FROM idm_zamestnanec z, idm_ors_funkce f, idm_ors_uvazek u " +
                                           " WHERE (u.id_funkce = f.id_funkce AND u.id_zamestnanec = z.id_zamestnanec AND u.id_uvazek= " + idUvazek.ToString() + ") " +
                                           "AND z.platnost_od<=? AND z.platnost_do>=?";
                }

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                    }
                }
                return zamestnanci;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky zaměstnanců", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci s áplikacemi
        /// </summary>
        /// <returns></returns>
        public static List<Aplikace> DejSeznamAplikaci(Boolean zobrazitNeplatneZaznamy)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Aplikace> aplikace = new List<Aplikace>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                 // True returns every application; false keeps those valid now, with platnost_do
                 // compared against today's midnight as computed below.
                 if (zobrazitNeplatneZaznamy)
                 {
                     command.CommandText = "SELECT id_aplikace FROM idm_aplikace";
                 }
                 else
                 {
                     DateTime datum = dataConnector.getServerDateTime();
                     command.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
                     OleDbParameter dtPlatnostDo = command.Parameters.Add("@platnostDo", OleDbType.Date);
                     DateTime dt = datum.AddHours(-datum.Hour);
                     dt = dt.AddMinutes(-datum.Minute);
                     dtPlatnostDo.Value = dt.AddSeconds(-datum.Second); 
                     command.CommandText = "SELECT id_aplikace FROM idm_aplikace WHERE platnost_od<=? AND platnost_do>=?";
                 }

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        // One Aplikace per row, built from id_aplikace.
                        aplikace.Add(new Aplikace(int.Parse(table.Rows[i]["id_aplikace"].ToString())));
                    }
                }
                return aplikace;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky aplikací", e);
            }
        }

        /// <summary>
        /// Returns the users marked je_admin = 1 whose own validity window and whose AIS's validity
        /// window both contain the server's current time, limited to AIS rows of the given OVM. The
        /// join runs through idm_ais, so a user is found only by way of its id_ais.
        /// </summary>
        public static List<Uzivatel> DejSeznamUzivateluOvm(int idOvm)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);

                List<Uzivatel> zamestnanci = new List<Uzivatel>();

                OleDbCommand command = dataConnector.GetNewCommand();
                // Here the full date and time goes unchanged into all four date parameters; no
                // midnight adjustment is made, and DBDate is the OleDb type used.
                DateTime datum = dataConnector.getServerDateTime();
                command.CommandType = CommandType.Text;
                command.CommandText = "SELECT id_uzivatel, idm_ais.id_ais FROM idm_uzivatel , idm_ais " +
                                        "WHERE idm_uzivatel.id_ais = idm_ais.id_ais " +
                                        "AND idm_ais.platnost_od <= ? " +
                                        "AND idm_ais.platnost_do >= ? " +
                                        "AND idm_uzivatel.platnost_od <= ? " +
                                        "AND idm_uzivatel.platnost_do >= ? " +
                                        "AND idm_uzivatel.je_admin = 1 " +
                                        "AND idm_ais.id_ovm = ?";
                // The five ? marks are filled strictly in this order: the two idm_ais bounds, the
                // two idm_uzivatel bounds, then idOvm, so reordering either the text or these
                // calls pairs the wrong values.
                command.Parameters.Add("@DATUM1", OleDbType.DBDate).Value = datum;
                command.Parameters.Add("@DATUM2", OleDbType.DBDate).Value = datum;
                command.Parameters.Add("@DATUM3", OleDbType.DBDate).Value = datum;
                command.Parameters.Add("@DATUM4", OleDbType.DBDate).Value = datum;
                // idOvm is passed as BigInt; the int value widens without loss.
                command.Parameters.Add("@IDOVM", OleDbType.BigInt).Value = idOvm;
                dataConnector.GetData(command);
                DataTable appTable = dataConnector.GetData(command);
                if (appTable.Rows.Count > 0)
                {
                    for (int i = 0; i < appTable.Rows.Count; i++)
                    {
                        // Only id_uzivatel is read; the id_ais column selected with it is not used
                        // to build the Uzivatel.
                        zamestnanci.Add(new Uzivatel(int.Parse(appTable.Rows[i]["id_uzivatel"].ToString())));
                    }
                }
                return zamestnanci;
            }
            catch (Exception e)
            {

                throw new DataException("Chyba při načítání dat z tabulky uživatelů (m. DejSeznamUzivateluOvm)", e);
            }

        }
        /// <summary>
        /// Returns one Uzivatel per row of idm_uzivatel with no validity or admin filter, in
        /// database order.
        /// </summary>
        public static List<Uzivatel> DejSeznamUzivatelu()
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);

                List<Uzivatel> zamestnanci = new List<Uzivatel>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                command.CommandText = "SELECT id_uzivatel FROM idm_uzivatel";
                DataTable appTable = dataConnector.GetData(command);
                if (appTable.Rows.Count > 0)
                {
                    for (int i = 0; i < appTable.Rows.Count; i++)
                    {
                        zamestnanci.Add(new Uzivatel(int.Parse(appTable.Rows[i]["id_uzivatel"].ToString())));
                    }
                }
                return zamestnanci;
            }
            catch (Exception e)
            {

                throw new DataException("Chyba při načítání dat z tabulky uživatelů", e);
            }

        }

        /// <summary>
        /// Vrátí geneerickou kolekci s interními rolemi
        /// </summary>
        /// <returns></returns>
        public static List<InterniRole> DejSeznamInternichRoli(Boolean zobrazitNeplatneZaznamy)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<InterniRole> interniRole = new List<InterniRole>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Same pattern as DejSeznamAplikaci: true returns all internal roles, false
                // filters with now and today's midnight.
                if (zobrazitNeplatneZaznamy)
                {
                    command.CommandText = "SELECT id_interni_role FROM idm_interni_role";
                }
                else
                {
                    DateTime datum = dataConnector.getServerDateTime();
                    command.Parameters.Add("@platnostOd", OleDbType.Date).Value = datum;
                    OleDbParameter dtPlatnostDo = command.Parameters.Add("@platnostDo", OleDbType.Date);
                    DateTime dt = datum.AddHours(-datum.Hour);
                    dt = dt.AddMinutes(-datum.Minute);
                    dtPlatnostDo.Value = dt.AddSeconds(-datum.Second); ;
                    command.CommandText = "SELECT id_interni_role FROM idm_interni_role WHERE platnost_od<=? AND platnost_do>=?";
                }

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        // One InterniRole per row, built from id_interni_role.
                        interniRole.Add(new InterniRole(int.Parse(table.Rows[i]["id_interni_role"].ToString())));
                    }
                }
                return interniRole;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky oprávnění", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci prvků audit logu
        /// </summary>
        /// <param name="trida"></param>
        /// <param name="idObjekt"></param>
        /// <returns></returns>
        public static List<AuditLog> DejAuditLog(enTrida trida, int idObjekt)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<AuditLog> logy = new List<AuditLog>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // The enum is cast to its integer value, so the stored trida numbers must match
                // the enTrida member values; renumbering the enum stops existing log rows from
                // being found.
                command.Parameters.Add("@trida", OleDbType.Integer).Value = (int)trida;
                command.Parameters.Add("@idObjekt", OleDbType.Integer).Value = idObjekt;
                // ORDER BY datum_cas_zmeny DESC puts the newest change first, and the list keeps
                // that order because rows are appended in sequence.
                command.CommandText = "SELECT id_audit_log FROM idm_audit_log WHERE trida=? AND id_objekt=? ORDER BY datum_cas_zmeny DESC";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        logy.Add(new AuditLog(int.Parse(table.Rows[i]["id_audit_log"].ToString())));
                    }
                }
                return logy;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky audit logu", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci certifikátů
        /// </summary>
        /// <returns></returns>
        public static List<Certifikat> DejSeznamCertifikatu()
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Certifikat> certifikaty = new List<Certifikat>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // No filter and no validity option: every certificate row is returned.
                command.CommandText = "SELECT id_certifikat FROM idm_certifikat";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        certifikaty.Add(new Certifikat(int.Parse(table.Rows[i]["id_certifikat"].ToString())));
                    }
                }
                return certifikaty;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky certifikátů", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci činností
        /// </summary>
        /// <returns></returns>
        public static List<Cinnost> DejSeznamCinnosti()
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Cinnost> cinnosti = new List<Cinnost>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Every activity row is returned with no filter.
                command.CommandText = "SELECT id_cinnost FROM idm_cinnost";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        cinnosti.Add(new Cinnost(int.Parse(table.Rows[i]["id_cinnost"].ToString())));
                    }
                }
                return cinnosti;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky certifikátů", e);
            }
        }

        /// <summary>
        /// Vrátí geneerickou kolekci agend
        /// </summary>
        /// <returns></returns>
        public static List<Agenda> DejSeznamAgend()
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<Agenda> agendy = new List<Agenda>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Every agenda row is returned with no filter.
                command.CommandText = "SELECT id_agenda FROM idm_agenda";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        agendy.Add(new Agenda(int.Parse(table.Rows[i]["id_agenda"].ToString())));
                    }
                }
                return agendy;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky certifikátů", e);
            }
        }


        /// <summary>
        /// Vrátí geneerickou kolekci zákonných logů
        /// </summary>
        /// <returns></returns>
        public static List<LogZakonny> DejSeznamLoguZakonnych()
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<LogZakonny> logy = new List<LogZakonny>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Every row of idm_log_zakonny is returned with no filter or ordering.
                command.CommandText = "SELECT id_log_zakonny FROM idm_log_zakonny";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        logy.Add(new LogZakonny(int.Parse(table.Rows[i]["id_log_zakonny"].ToString())));
                    }
                }
                return logy;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky zaměstnanců", e);
            }
        }


        /// <summary>
        /// castAgendy filters idm_klient_opravneni_funkce by agenda_idm. zamestnanecId plays no
        /// part in the query and is only handed to each KlientFunkceOpravneni constructor together
        /// with the row id.
        /// </summary>
        public static List<KlientFunkceOpravneni> DejSeznamFunkci(int castAgendy, int zamestnanecId)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);
                List<KlientFunkceOpravneni> cinnosti = new List<KlientFunkceOpravneni>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                command.Parameters.Add("@agendaIdm", OleDbType.Integer).Value = castAgendy;
                command.CommandText = "SELECT id_klient_opravneni_funkce FROM idm_klient_opravneni_funkce WHERE agenda_idm=?";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        cinnosti.Add(new KlientFunkceOpravneni(int.Parse(table.Rows[i]["id_klient_opravneni_funkce"].ToString()), zamestnanecId));
                    }
                }
                return cinnosti;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky klientských oprávnění", e);
            }
        }


        /// <summary>
        /// Reads from the Rpp store, not IDM, and builds each MajitelText from its columns rather
        /// than from an id, so the returned objects carry maj_jmeni_id, cr, rok, ico and poznamka
        /// exactly as loaded and can be passed straight to the write methods.
        /// </summary>
        public static List<MajitelText> DejSeznamTextuMajitele(string icoMaj)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Rpp);
                List<MajitelText> texty = new List<MajitelText>();

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // icoMaj goes in as a VarChar parameter, while the loaded ico is converted to
                // decimal below.
                command.Parameters.Add("@ico", OleDbType.VarChar).Value = icoMaj;
                command.CommandText = "SELECT maj_jmeni_id, cr, rok, ico, poznamka FROM majitel_zal_jmeni WHERE ico=?";

                System.Data.DataTable table = dataConnector.GetData(command);

                if (table.Rows.Count > 0)
                {
                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        // The ico column is copied too, so a later Smazat or Ulozit on the
                        // returned objects matches the owner's ico.
                        MajitelText text = new MajitelText();
                        // Convert.ToInt32 accepts whichever numeric type the provider returns for
                        // the column, so the code does not depend on it being exactly int.
                        text.majJmeniId = Convert.ToInt32(table.Rows[i]["maj_jmeni_id"]);
                        text.ico = Convert.ToDecimal(table.Rows[i]["ico"]);
                        text.poznamka = Convert.ToString(table.Rows[i]["poznamka"]);
                        text.cr = Convert.ToInt32(table.Rows[i]["cr"]);
                        text.rok = Convert.ToInt32(table.Rows[i]["rok"]);
                        texty.Add(text);
                    }
                }
                return texty;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky majitel_zal_jmeni", e);
            }
        }


        /// <summary>
        /// Holds one majitel_zal_jmeni row and saves itself: Smazat deletes it, UlozitNovy inserts
        /// it with freshly computed maj_jmeni_id and cr, Ulozit updates poznamka and rok. Each of
        /// the three sets oK to true at the start and to false if its command fails, just before it
        /// throws.
        /// </summary>
        public class MajitelText
        {
            /// <summary>
            /// Backs oK; it is false on a new object until one of the write methods runs.
            /// </summary>
            private Boolean _ok;
            /// <summary>
            /// _majJmeniId and _cr receive the keys computed by UlozitNovy; the public majJmeniId
            /// and cr properties are separate auto-properties and are not changed by it.
            /// </summary>
            private int _majJmeniId;
            private int _cr;


            public int majJmeniId { get; set; }
            public int cr { get; set; }
            public int rok { get; set; }
            public decimal ico { get; set; }
            public string poznamka { get; set; }

            /// <summary>
            /// Read-only: true after the last write method finished without an exception, false
            /// after one threw.
            /// </summary>
            public Boolean oK { get{ return _ok; } }

            /// <summary>
            /// Starts majJmeniId at -1, while cr, rok and ico start at 0 and poznamka at null, so
            /// poznamka must be set before UlozitNovy or Ulozit, whose Trim call would otherwise
            /// throw.
            /// </summary>
            public MajitelText()
            {
                this.majJmeniId = -1;
            }


            /// <summary>
            /// Returns the largest maj_jmeni_id in the whole table, or 0 when GetScalar returns
            /// null. UlozitNovy adds 1, so a maximum of 41 gives the new row id 42 and a null
            /// result gives 1.
            /// </summary>
            private int ZiskatMaximalniHodnotuMajJmeniId() 
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Rpp);
                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;

                String cmd = "SELECT MAX(maj_jmeni_id) FROM majitel_zal_jmeni";
           
                try
                {
                    command.CommandText = cmd;
                }
                catch (Exception e)
                {
                    throw new DataException("Chyba při získání hodnoty ID z tabulky majitel_zal_jmeni ", e);
                }
            
                if (dataConnector.GetScalar(command) != null)
                {
                    return dataConnector.GetScalar(command).Value;
                }
                else
                {
                    return 0;
                }
            }

            /// <summary>
            /// Works like ZiskatMaximalniHodnotuMajJmeniId but per owner: the maximum cr among rows
            /// with this object's ico. Example: rows for the ico with cr 1, 2 and 3 yield 3, so
            /// UlozitNovy uses 4; when GetScalar returns null the result is 0 and the new row gets
            /// 1.
            /// </summary>
            private int ZiskatMaximalniHodnotuCr() 
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Rpp);
                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // ico is read from this object, so it must be set before UlozitNovy calls this
                // method.
                command.Parameters.Add("@ico", OleDbType.Integer).Value = this.ico;

                // najde se p nejvyssi cislo radku zvoleneho ICO
                String cmd = "SELECT MAX(cr) FROM majitel_zal_jmeni WHERE ico=?";
           
                try
                {
                    command.CommandText = cmd;
                }
                catch (Exception e)
                {
                    throw new DataException("Chyba při získání hodnoty čísla řádku (cr) z tabulky majitel_zal_jmeni ", e);
                }
            
                if (dataConnector.GetScalar(command) != null)
                {
                    return dataConnector.GetScalar(command).Value;
                }
                else
                {
                    return 0;
                }
            }


            /// <summary>
            /// Deletes the row matching all three of maj_jmeni_id, cr and ico as held by this
            /// object. Nothing checks the affected row count, so a delete that matches no row still
            /// leaves oK true.
            /// </summary>
            public void Smazat()
            {
                // oK is set before the try so a successful delete leaves it true; the catch sets
                // it to false before throwing.
                this._ok = true;
                try
                {
                    DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Rpp);
                    OleDbCommand command = dataConnector.GetNewCommand();
                    command.CommandType = CommandType.Text;
                    // Values are added in the order of the ? marks: maj_jmeni_id, cr, ico.
                    command.Parameters.Add("@id", OleDbType.Integer).Value = this.majJmeniId;
                    command.Parameters.Add("@cr", OleDbType.Integer).Value = this.cr;
                    command.Parameters.Add("@ico", OleDbType.Integer).Value = this.ico;
                
                    command.CommandText = "DELETE FROM fenix.majitel_zal_jmeni WHERE maj_jmeni_id=? AND cr=? AND ico=?";
               
                    dataConnector.ExecuteNonQuery(command);
                }
                catch (Exception e)
                {
                    this._ok = false;
                    throw new DataException("Chyba při mazání dat tabulky majitel_zal_jmeni", e);
                }
             }

            /// <summary>
            /// Computes the next maj_jmeni_id over the whole table and the next cr for this ico,
            /// then inserts a row with them and the object's ico, rok and poznamka.
            /// </summary>
            public void UlozitNovy()
            {
                this._ok = true;
                // Each maximum is read with its own query before the insert command is built, and
                // the results go into the private fields used as the insert's key values.
                this._majJmeniId = ZiskatMaximalniHodnotuMajJmeniId() + 1;
                this._cr = ZiskatMaximalniHodnotuCr() + 1;

                try
                {
                    DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Rpp);
                    OleDbCommand command = dataConnector.GetNewCommand();
                    command.CommandType = CommandType.Text;
                    // Order matches the column list maj_jmeni_id, ico, rok, cr, poznamka and its
                    // five ? marks.
                    command.Parameters.Add("@id", OleDbType.Integer).Value = this._majJmeniId;
                    command.Parameters.Add("@ico", OleDbType.Decimal).Value = this.ico;
                    command.Parameters.Add("@rok", OleDbType.Integer).Value = this.rok;
                    command.Parameters.Add("@cr", OleDbType.Integer).Value = this._cr;
                    // Trim strips leading and trailing white space before storing; a null poznamka
                    // throws here, inside the try, so it ends as a DataException with oK false.
                    command.Parameters.Add("@poznamka", OleDbType.VarChar).Value = this.poznamka.Trim();
                    
                    command.CommandText = "INSERT INTO fenix.majitel_zal_jmeni (maj_jmeni_id, ico, rok, cr, poznamka) VALUES " +
                        " (?, ?, ?, ?, ?)";
                
                    dataConnector.ExecuteNonQuery(command);
                }
                catch (Exception e)
                {
                    this._ok = false;
                    throw new DataException("Chyba při vložení nového záznamu do tabulky majitel_zal_jmeni", e);
                }
             }

            /// <summary>
            /// Updates poznamka and rok of every row whose cr and ico match this object;
            /// maj_jmeni_id is not part of the WHERE clause.
            /// </summary>
            public void Ulozit() 
            {
                this._ok = true;
              
                try
                {
                    DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Rpp);
                    OleDbCommand command = dataConnector.GetNewCommand();
                    command.CommandType = CommandType.Text;
                    // The four values follow the ? order in the text: poznamka and rok for SET,
                    // then cr and ico for the WHERE clause.
                    command.Parameters.Add("@poznamka", OleDbType.VarChar).Value = this.poznamka.Trim();
                    command.Parameters.Add("@rok", OleDbType.Integer).Value = this.rok;
                    command.Parameters.Add("@cr", OleDbType.Integer).Value = this.cr;
                    command.Parameters.Add("@ico", OleDbType.Integer).Value = this.ico;
                    command.CommandText = "UPDATE fenix.majitel_zal_jmeni SET " +
                        " poznamka=?, rok=? WHERE cr=? AND ico=?";
                
                    dataConnector.ExecuteNonQuery(command);
                }
                catch (Exception e)
                {
                    this._ok = false;
                    throw new DataException("Chyba při ukládání dat do tabulky majitel_zal_jmeni", e);
                }
             }
        
        }



    }
}
