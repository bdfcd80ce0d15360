/*
 * Builds, checks and inserts one record of a personal-data access into idm_log_zakonny, and can
 * also load an existing record. The record is filled from an authorization token (role, purpose,
 * register) and a login token (employee, name, birth date, AIS code). VytvoritNovyLogZakonny is
 * the entry point for new entries. It runs the private constructor, which fills the fields, reads
 * the server time and resolves the AIS id. ulozit then checks the required fields and inserts only
 * when all of them are filled, reporting the outcome through out parameters. The other two
 * constructors load a stored row through naplnit.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Data;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    public class LogZakonny
    {
        public int IdLogZakonny { get; private set; }
        public int IdLogProvozni { get; private set; }
        public int IdZamestnanec{ get; private set; }
        public string RolePristupu { get; private set; }
        public string VycetUdaju { get; private set; }
        public DateTime DatumCasPristupu { get; private set; }
        public string DuvodUcelPristupu { get; private set; }
        public string Jmeno { get; private set; }
        public string Prijmeni { get; private set; }
        public string Registr { get; private set; }
        public DateTime DatumNarozeni { get; set; }
        public int IdAis { get; set; }
        /// <summary>
        /// The field initializer runs before any constructor body, so the connector is already
        /// available in the token constructor and in the constructor that takes an id.
        /// </summary>
        private DataConnector _dataConnector = DataConnector.GetInstance();

        #region Construktory

        /// <summary>
        /// A null row throws nothing and leaves every property at its CLR default (0, null,
        /// DateTime.MinValue), not at the Core.Defaults markers.
        /// </summary>
        public LogZakonny(DataRow dataRow)
        {
            if (dataRow != null)
            {
                naplnit(dataRow);
            }
        }

        /// <summary>
        /// Preconditions: prihlasovaciToken.IdZamestnanec must have a value, because .Value is
        /// read. vycetUdaju and autorizacniToken.DuvodUcelPristupu must be non-null, because
        /// TrimItem reads their Length. Inicializace marks the object as not yet stored, so ulozit
        /// will insert it.
        /// </summary>
        private LogZakonny(AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken, string vycetUdaju)
        {
            Inicializace();
            IdLogProvozni = Core.Defaults.DefaultInt;
            IdZamestnanec = prihlasovaciToken.IdZamestnanec.Value;

            // The role text joins the activity code and the agenda role name, e.g. "A1" and "Role"
            // give "A1 - Role". It is cut to 500 characters, the size of the @rolePristupu
            // parameter.
            var rolePristupu = autorizacniToken.KodCinnosti + " - " + autorizacniToken.NazevAgendovaRole;
            RolePristupu = TrimItem(rolePristupu, 500);

            VycetUdaju = TrimItem(vycetUdaju, 500);
            // The access time comes from the database server clock, not from the local machine.
            DatumCasPristupu = _dataConnector.getServerDateTime();
            // The limit of 255 matches the size declared for @duvodUcelpristupu in cmdLogZakonny.
            DuvodUcelPristupu = TrimItem(autorizacniToken.DuvodUcelPristupu, 255);
            // The name fields are copied without trimming, while cmdLogZakonny declares them as
            // VarChar 50.
            Jmeno = prihlasovaciToken.JmenoZamestnance;
            Prijmeni = prihlasovaciToken.PrijmeniZamestnance;
            Registr = autorizacniToken.Registr.ToString();
            DatumNarozeni = prihlasovaciToken.DatumNarozeniZamestnance;

            var aisData = new Data.AisData();
            // The AIS code from the login token is turned into its numeric id through a new
            // AisData instance for each entry.
            IdAis = aisData.GetIdAisByCode(prihlasovaciToken.KodAis);            
        }

      
        /// <summary>
        /// Exactly one matching row is required; zero or several rows raise a DataException that
        /// carries the count. That exception and any other failure are rethrown wrapped in an outer
        /// DataException, with the cause kept as the inner exception.
        /// </summary>
        public LogZakonny(int idLogZakonny)
        {
            try
            {
                var cmd = _dataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idLogZakonny", OleDbType.Integer).Value = idLogZakonny;
                cmd.CommandText = @"SELECT * from idm_log_zakonny WHERE id_log_zakonny = ?";

                var data = _dataConnector.GetData(cmd);

                if (data.Rows.Count == 1)
                {
                    naplnit(data.Rows[0]);
                }
                else
                {
                    throw new DataException("Nebyl nalezen jednoznačný provozní log pro id_log_zakonny = " + idLogZakonny.ToString() + " Počet nalezených záznamů = " + data.Rows.Count.ToString());
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky idm_log_provozni", ex);
            }
        }

        #endregion

        /// <summary>
        /// DefaultInt in IdLogZakonny means "not yet inserted"; ulozit inserts only while the id
        /// holds this value.
        /// </summary>
        private void Inicializace()
        {
            IdLogZakonny = Core.Defaults.DefaultInt;
        }

        /// <summary>
        /// Returns the first size characters of longer strings, e.g. 600 characters with size 500
        /// give the first 500; shorter strings come back unchanged. field must not be null.
        /// </summary>
        private string TrimItem(string field, int size)
        {            
            string return_value;
            
            if (field.Length > size)
            {
                return_value = field.Substring(0, size);
            }
            else
            {                
                return_value = field;
            }

            return return_value;
        }

        /// <summary>
        /// The out parameters must be assigned before use, so they are set first and then
        /// overwritten by ulozit. A failed check comes back as false plus a description; database
        /// errors surface as DataException instead.
        /// </summary>
        public static void VytvoritNovyLogZakonny(out bool stavLogZakonny, out string popisStavLogZakonny, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken, string vycetUdaju)
        {
            stavLogZakonny = true;
            popisStavLogZakonny = string.Empty;
            var logzakonny = new LogZakonny(autorizacniToken, prihlasovaciToken, vycetUdaju);
            logzakonny.ulozit(out stavLogZakonny, out popisStavLogZakonny);
        }

        private void ulozit(out bool stavLogZakonny, out string popisStavLogZakonny)
        {
            // Validation runs before the try, so a failed check writes nothing and the caller
            // receives the description.
            stavLogZakonny = isValidAll(out popisStavLogZakonny);

            try
            {
                if (stavLogZakonny)
                {
                    ulozit();
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Došlo k chybě při ukládání dat do tabulky zákonného logu", ex);
            }
        }

        /// <summary>
        /// Gathers the names of empty required fields into a comma-separated list, e.g. empty
        /// RolePristupu and Registr give "rolePristupu, registr" after the fixed prefix, and the
        /// method returns false. String fields are tested through Length, so they must be non-null.
        /// </summary>
        private bool isValidAll(out string popisStavLogZakonny)
        {
            popisStavLogZakonny = string.Empty;

            var stavLogZakonny = true;

            if (DatumNarozeni == Core.Defaults.DefaultDatetime)
            {
                popisStavLogZakonny = "DatumNarozeni";
            }
            if (DatumCasPristupu == Core.Defaults.DefaultDatetime)
            {
                popisStavLogZakonny = "datumCasPristupu";
            }

            if (IdZamestnanec == Core.Defaults.DefaultInt)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "idZamestnanec";
            }

            if (RolePristupu.Length == 0)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "rolePristupu";
            }

            if (VycetUdaju.Length == 0)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "vycetUdaju";
            }

            if (DuvodUcelPristupu.Length == 0)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "duvodUcelPristupu";
            }            

            if (Prijmeni.Length == 0)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "prijmeni";
            }

            if (Jmeno.Length == 0)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "jmeno";
            }

            if (Registr.Length == 0)
            {
                if (popisStavLogZakonny.Length > 0) popisStavLogZakonny += ", ";
                popisStavLogZakonny += "registr";
            }

            // Any collected name turns the result into the prefixed message and false; an empty
            // list leaves true and an empty description.
            if (popisStavLogZakonny.Length > 0)
            {
                popisStavLogZakonny = "Došlo k systémové chybě při vytváření zákonného logu, není naplněna položka(y): " + popisStavLogZakonny;
                stavLogZakonny = false;
            }

            return stavLogZakonny;
        }


        /// <summary>
        /// There is no update branch: once GetIdentity has stored the new id, a further call does
        /// nothing.
        /// </summary>
        private void ulozit()
        {
            if (IdLogZakonny == Core.Defaults.DefaultInt)
            {
                using(var cmd = cmdLogZakonny(_dataConnector))
                {
                    // The eleven ? placeholders are positional OLE DB parameters, bound in the
                    // order cmdLogZakonny adds them, so the column list must follow that order.
                    cmd.CommandText = $"Insert Into idm_log_zakonny (id_log_provozni, id_zamestnanec, role_pristupu, vycet_udaju, datum_cas_pristupu, duvod_ucel_pristupu, jmeno, prijmeni, registr, datum_narozeni, id_ais) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                    IdLogZakonny = _dataConnector.GetIdentity(cmd);
                }                
            }            
        }          

        /// <summary>
        /// Returns a command with the parameters bound but no CommandText; the caller sets the SQL
        /// and disposes the command.
        /// </summary>
        private OleDbCommand cmdLogZakonny(DataConnector dataConnector)
        {            
            var cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idLogProvozni", OleDbType.Integer).Value = IdLogProvozni;
            cmd.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
            cmd.Parameters.Add("@rolePristupu", OleDbType.VarChar, 500).Value = RolePristupu;
            cmd.Parameters.Add("@vycetUdaju", OleDbType.VarChar, 500).Value = VycetUdaju;
            cmd.Parameters.Add("@datumCasPristupu", OleDbType.Date).Value = DatumCasPristupu;
            cmd.Parameters.Add("@duvodUcelpristupu", OleDbType.VarChar, 255).Value = DuvodUcelPristupu;
            cmd.Parameters.Add("@jmeno", OleDbType.VarChar, 50).Value = Jmeno;
            cmd.Parameters.Add("@prijmeni", OleDbType.VarChar, 50).Value = Prijmeni;
            cmd.Parameters.Add("@registr", OleDbType.VarChar, 5).Value = Registr;            
            cmd.Parameters.Add("@datumNarozeni", OleDbType.Date).Value = DatumNarozeni;
            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAis;

            return cmd;
        }

        /// <summary>
        /// Column names map one-to-one to properties. Numeric and date columns are read through
        /// .Value of the row helpers, and text columns are taken as the helpers return them.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdLogZakonny = row.ToInt32("id_log_zakonny").Value;
            IdLogProvozni = row.ToInt32("id_log_provozni").Value;
            IdZamestnanec = row.ToInt32("id_zamestnanec").Value;
            RolePristupu = row.ToString("role_pristupu");
            VycetUdaju = row.ToString("vycet_udaju");
            DatumCasPristupu = row.ToDateTime("datum_cas_pristupu").Value;
            DuvodUcelPristupu = row.ToString("duvod_ucel_pristupu");
            Jmeno = row.ToString("jmeno");
            Prijmeni = row.ToString("prijmeni");
            Registr = row.ToString("registr");
            DatumNarozeni = row.ToDateTime("datum_narozeni").Value;
            IdAis = row.ToInt32("id_ais").Value;
        }
    }
}
