/*
 * Agenda reads and writes rows of the idm_agenda table through the Portal DataConnector, using
 * OleDb commands with positional ? parameters. An instance is filled from a DataRow, by id or by
 * code. Its id field doubles as a saved/unsaved flag: it stays at Defaults.DefaultInt until a row
 * is loaded or inserted, and Ulozit and Smazat branch on it. Static list methods build one Agenda
 * per returned row. Every database failure is rethrown as a Syvafen DataException with the
 * original as inner exception.
 */
namespace Syvafen.IDM.Business
{
    using System.Collections.Generic;
    using System.Data;
    using System.Data.OleDb;

    using Syvafen.Core.Data;
    using Syvafen.Core.Exceptions;

    public class Agenda
    {
        /// <summary>
        /// Holds DefaultInt while the agenda has no database row. It is internal so that AgendaEx
        /// can set it from its own row loader.
        /// </summary>
        internal int _idAgenda = Syvafen.Core.Defaults.DefaultInt;
        /// <summary>
        /// Cache of the agenda's activities. DejCinnost fills it on first use and NaplnPodleKodu
        /// clears it when no row is found for the code.
        /// </summary>
        private List<Cinnost> _provazaneCinnosti;
        private bool _jeSoucasti;
        public int IdAgenda
        {
            get { return _idAgenda; }
        }
        public string Kod { get; set; }
        public string Nazev { get; set; }
        public string Popis { get; set; }
        public bool JeSoucastiOVM
        {
            get { return _jeSoucasti; }
            set { _jeSoucasti = value; }
        }
        public System.Nullable<System.DateTime> PlatnostOd { get; set; }
        public System.Nullable<System.DateTime> PlatnostDo { get; set; }

        /// <summary>
        /// Vrátí kód a název agendy
        /// </summary>
        public string KodNazev
        {
            // For Kod "A1" and Nazev "Test" this gives "A1 - Test". A null part formats as an
            // empty string, giving for example " - Test".
            get { return string.Format("{0} - {1}", this.Kod, this.Nazev); }
        }

        /// <summary>
        /// Loads by primary key. If zero rows come back, or more than one, nothing is filled and
        /// the id stays DefaultInt, so Existuje returns false.
        /// </summary>
        public Agenda(int id)
        {
            try
            {
                DataConnector dcAgenda = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                OleDbCommand cmdAgenda = dcAgenda.GetNewCommand();
                cmdAgenda.CommandType = CommandType.Text;
                cmdAgenda.Parameters.Add("@idAgenda", OleDbType.Integer).Value = id;
                cmdAgenda.CommandText = "SELECT * from idm_agenda WHERE id_agenda=?";
                DataTable table = dcAgenda.GetData(cmdAgenda);

                if (table.Rows.Count == 1)
                {
                    Naplnit(table.Rows[0]);
                }
            }
            catch (System.Exception e)
            {
                // Any failure while querying or filling is wrapped, so callers only see
                // DataException.
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru dat z tabulky Agend", e);
            }
        }

        /// <summary>
        /// Leaves the id at DefaultInt, so the first Ulozit call inserts a new row.
        /// </summary>
        public Agenda(){}

        /// <summary>
        /// Konstruktor naplní data z DataRow
        /// </summary>
        /// <param name="row">Řádek s daty, které se mají načíst.</param>
        public Agenda(DataRow row)
        {
            this.Naplnit(row);
        }

        // Naplnění z kolekce
        private void Naplnit(DataRow row)
        {
            // Maps the idm_agenda columns onto the properties. The static list methods and both
            // loading paths rely on these column names.
            _idAgenda = DAKonverze.ToInt32(row, "id_agenda").Value;
            this.Kod = DAKonverze.ToString(row, "kod_agenda");
            this.Nazev = DAKonverze.ToString(row, "nazev");
            this.Popis = DAKonverze.ToString(row, "popis");
            this.PlatnostOd = DAKonverze.ToDateTime(row, "platnost_od");
            this.PlatnostDo = DAKonverze.ToDateTime(row, "platnost_do");
        }

        /// <summary>
        /// Vrací true, pokud už agenda existuje.
        /// </summary>
        public bool Existuje()
        {
            // True only once the id has been set from a loaded row or from the identity returned
            // by an insert.
            if (_idAgenda == Syvafen.Core.Defaults.DefaultInt)
                return false;
            else
                return true;
        }

        /// <summary>
        /// Uložení agendy.
        /// </summary>
        public void Ulozit()
        {

            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                OleDbCommand command = dc.GetNewCommand();
                command.CommandType = System.Data.CommandType.Text;
                // OleDb binds ? placeholders by position, not by name. The five parameters added
                // here must keep the column order used by both the INSERT and the UPDATE text.
                command.Parameters.Add("@kod", OleDbType.VarChar).Value = this.Kod;
                command.Parameters.Add("@nazev", OleDbType.VarChar).Value = this.Nazev;
                command.Parameters.Add("@popis", OleDbType.VarChar).Value = this.Popis;
                // A missing date reaches the provider as a database null.
                command.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)this.PlatnostOd ?? System.DBNull.Value;
                command.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)this.PlatnostDo ?? System.DBNull.Value;

                // A DefaultInt id means the agenda has no row yet, so it is inserted. Any other
                // value updates the existing row.
                if (_idAgenda == Syvafen.Core.Defaults.DefaultInt)
                {
                    // nový záznam
                    command.CommandText = "INSERT INTO idm_agenda (kod_agenda, nazev, popis, platnost_od, platnost_do) Values (?, ?, ?, ?, ?)";
                    // Stores the value GetIdentity returns as the new id. Later Ulozit calls then
                    // take the UPDATE path instead of inserting again.
                    _idAgenda = dc.GetIdentity(command);
                }
                else
                {
                    // Added after the five shared parameters because the WHERE id_agenda=?
                    // placeholder comes last in the UPDATE.
                    command.Parameters.Add("@agendaId", OleDbType.Integer).Value = _idAgenda;
                    command.CommandText = "UPDATE idm_agenda SET kod_agenda=?, nazev=?, popis=?, platnost_od=?, platnost_do=? WHERE id_agenda=?";
                    dc.ExecuteNonQuery(command);
                }

            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při ukládání dat do tabulky agend", e);
            }
        }

        /// <summary>
        /// Smaže agendu z DB.
        /// </summary>
        public void Smazat()
        {
            // An agenda that was never saved has nothing to delete, so the call does nothing and
            // sends no command.
            if (_idAgenda != Syvafen.Core.Defaults.DefaultInt)
            {

                try
                {
                    DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                    OleDbCommand command = dc.GetNewCommand();
                    command.CommandType = System.Data.CommandType.Text;
                    command.Parameters.Add("@agendaId", OleDbType.Integer).Value = _idAgenda;
                    command.CommandText = "DELETE FROM idm_agenda WHERE id_agenda=?";
                    dc.ExecuteNonQuery(command);
                }
                catch (System.Exception e)
                {
                    throw new Syvafen.Core.Exceptions.DataException("Chyba při mazání dat tabulky agend", e);
                }
            }
        }

        /// <summary>
        /// Před použitím je nutné nastavit IdAgenda.
        /// </summary>
        public Cinnost DejCinnost(string KodCinnosti)
        {
            // Loads the activity list from the database only on the first call and reuses it
            // afterwards.
            if (_provazaneCinnosti == null)
                _provazaneCinnosti = this.DejCinnosti();

            Cinnost cinnost = null;
            // Returns the first cached activity whose Kod matches exactly, comparing
            // case-sensitively.
            foreach (Cinnost c in _provazaneCinnosti)
            {
                if (c.Kod == KodCinnosti)
                {
                    cinnost = c;
                    break;
                }
            }
            // With no match, returns a new unsaved Cinnost bound to this agenda's id and the
            // requested code. It is not added to the cache, so a repeated call creates another new
            // instance.
            if (cinnost == null)
            {
                cinnost = new Cinnost();
                cinnost.IdAgenda = this.IdAgenda;
                cinnost.Kod = KodCinnosti;
            }
            return cinnost;
        }

        /// <summary>
        /// Queries idm_cinnost by the current IdAgenda and returns a fresh list each time. If no
        /// rows match, the list is empty.
        /// </summary>
        public List<Cinnost> DejCinnosti()
        {
            List<Cinnost> cinnosti = new List<Cinnost>();

            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                OleDbCommand command = dc.GetNewCommand();
                command.CommandType = System.Data.CommandType.Text;
                command.Parameters.Add("@idAgenda", OleDbType.Integer).Value = this.IdAgenda;
                command.CommandText = "SELECT * from idm_cinnost WHERE id_agenda=?";
                System.Data.DataTable table = dc.GetData(command);
                if (table.Rows.Count > 0)
                {

                    for (int i = 0; i < table.Rows.Count; i++)
                    {
                        // Reads only id_cinnost from each row and builds the activity through the
                        // Cinnost(int) constructor.
                        cinnosti.Add(new Cinnost(System.Convert.ToInt32(table.Rows[i]["id_cinnost"])));
                    }
                }
            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru dat z tabulky činností", e);
            }

            return cinnosti;
        }

        /// <summary>
        /// Načte kompletní seznam agend.
        /// </summary>
        public static List<Agenda> DejSeznamAgend()
        {
            // Returns every agenda with no filter. An empty table gives an empty list.
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                List<Agenda> agendy = new List<Agenda>();
                OleDbCommand command = dc.GetNewCommand();
                command.CommandType = CommandType.Text;
                command.CommandText = "SELECT * FROM idm_agenda";
                DataTable table = dc.GetData(command);
                foreach (DataRow row in table.Rows)
                {
                    agendy.Add(new Agenda(row));
                }
                return agendy;
            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání dat z tabulky id_agenda.", e);
            }
        }
        /// <summary>
        /// Načte seznam agend pro konkrétní AIS.
        /// </summary>
        public static List<Agenda> DejSeznamAgend(int idAis)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                List<Agenda> agendy = new List<Agenda>();
                OleDbCommand command = dc.GetNewCommand();

                command.CommandType = CommandType.Text;
                command.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                // An agenda linked through several permissions or applications of the same AIS
                // would appear once per join row. DISTINCT collapses these into one Agenda each.
                command.CommandText = "Select distinct ag.* From idm_agenda ag " +
                                                "Join idm_opravneni opr On ag.id_agenda = opr.id_agenda " +
                                                "Join idm_aplikace app On opr.id_aplikace = app.id_aplikace " +
                                                "Where id_ais = ?";
                DataTable table = dc.GetData(command);
                foreach (DataRow row in table.Rows)
                {
                    agendy.Add(new Agenda(row));
                }
                return agendy;
            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání dat z tabulky imd_agenda.", e);
            }
        }

        /// <summary>
        /// Načte seznam povolených agend pro konkrétní AIS
        /// </summary>
        public static List<Agenda> DejSeznamPovolenychAgendProAis(int idAis)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                // The validity cut-off uses the database server's clock rather than the local one,
                // so all three date checks share the same instant.
                System.DateTime now = dc.getServerDateTime();
                List<Agenda> agendy = new List<Agenda>();
                OleDbCommand command = dc.GetNewCommand();

                command.CommandType = CommandType.Text;
                command.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                // The three date placeholders each need their own positional parameter holding the
                // same value. Their names do not matter to OleDb, only their order after idAis.
                command.Parameters.Add("@nowAgenda", OleDbType.Date).Value = now;
                command.Parameters.Add("@nowAgenda1", OleDbType.Date).Value = now;
                command.Parameters.Add("@nowOpr", OleDbType.Date).Value = now;
                // Only agenda validity accepts a null end date. The comparisons on apl.platnost_do
                // and opr.platnost_do are false for null under SQL rules, so those rows are left
                // out.
                command.CommandText = "select distinct ag.* from idm_agenda ag join idm_opravneni opr on ag.id_agenda = opr.id_agenda join idm_aplikace apl on opr.id_aplikace = apl.id_aplikace where opr.je_povolen_pristup = 1 and apl.id_ais = ? and (ag.platnost_do is null Or ag.platnost_do > ?) and apl.platnost_do > ? and opr.platnost_do > ?";
                DataTable table = dc.GetData(command);
                foreach (DataRow row in table.Rows)
                {
                    agendy.Add(new Agenda(row));
                }
                return agendy;
            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání dat z tabulky idm_agenda.", e);
            }
        }

        /// <summary>
        /// Pro znovu naplnění z DB podle kódu
        /// </summary>
        public void NaplnPodleKodu(string kodAgenda)
        {
            try
            {
                DataConnector dcAgenda = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                OleDbCommand cmdAgenda = dcAgenda.GetNewCommand();
                cmdAgenda.CommandType = CommandType.Text;
                cmdAgenda.Parameters.Add("@kodAgenda", OleDbType.VarChar).Value = kodAgenda;
                cmdAgenda.CommandText = "SELECT * from idm_agenda WHERE kod_agenda=?";
                DataTable table = dcAgenda.GetData(cmdAgenda);

                // Fills the object only when the code matches exactly one row.
                if (table.Rows.Count == 1)
                {
                    Naplnit(table.Rows[0]);
                }
                else
                {
                    // With zero or several matches, the object becomes an unsaved agenda with the
                    // requested code. Its id and activity cache are reset, while Nazev, Popis and
                    // the dates keep their previous values.
                    Kod = kodAgenda;                    
                    _idAgenda = Syvafen.Core.Defaults.DefaultInt;
                    _provazaneCinnosti = null;
                }
            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru dat z tabulky Agend", e);
            }
        }

        public override string ToString()
        {
            return this.KodNazev;
        }
        public override bool Equals(object obj)
        {
            // The argument's runtime type must be exactly Agenda, so an AgendaEx argument never
            // compares equal.
            if (obj == null || obj.GetType() != typeof(Agenda))
            {
                return false;
            }
            // Equality rests on Kod alone, so two rows with different ids but the same code
            // compare equal.
            return this.Kod == ((Agenda)obj).Kod;
        }

        public override int GetHashCode()
        {
            // Hashes Kod to stay consistent with Equals. A null Kod gives 0.
            return this.Kod == null ? 0 : this.Kod.GetHashCode();
        }

    }
}
