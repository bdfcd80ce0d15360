/*
 * Reads and writes one row of the idm_cinnost table: an activity with a code, name, description,
 * optional validity dates and the id of its agenda. A record is loaded by id in the constructor or
 * by code through NaplnPodleKodu, and both fill the object only when exactly one row matches. The
 * DefaultInt id marks an unsaved record: Ulozit inserts it and keeps the new identity, after which
 * it updates, and Smazat does nothing for it. Database failures are rethrown as the core
 * DataException wrapping the original.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using static Syvafen.Core.Defaults;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Třída pro přímou práci s tabulkou idm_cinnost
    /// </summary>
    public class Cinnost
    {
        /// <summary>
        /// DefaultInt until loaded or inserted; it is the only marker that Existuje, Ulozit and
        /// Smazat check.
        /// </summary>
        internal int _idCinnost = Syvafen.Core.Defaults.DefaultInt;
        private Agenda _agenda;
        // Properties
        /// <summary>
        /// Id činnosti
        /// </summary>
        public int IdCinnost
        {
            get
            {
                return this._idCinnost;
            }
        }
        
        /// <summary>
        /// Agenda
        /// </summary>
        public Agenda Agenda
        {
            get
            {
                // Loaded lazily from IdAgenda on first read.
                if (this._agenda == null)
                {
                    this._agenda = new Agenda(IdAgenda);                    
                }

                // Reloaded whenever IdAgenda has changed since the last read, so the property
                // follows the current id.
                if (_agenda._idAgenda != IdAgenda)
                {
                    this._agenda = new Agenda(IdAgenda);
                }

                return this._agenda;
            }
        }
        
        /// <summary>
        /// Id Agenda
        /// </summary>
        public int IdAgenda { get; set; }

        /// <summary>
        /// Kód
        /// </summary>
        public String Kod { get; set; }

        /// <summary>
        /// Název
        /// </summary>
        public String Nazev { get; set; }

        /// <summary>
        /// Popis
        /// </summary>
        public String Popis { get; set; }
        
        /// <summary>
        /// Platnost od
        /// </summary>
        public Nullable<DateTime> PlatnostOd { get; set; }

        /// <summary>
        /// Platnost do
        /// </summary>
        public Nullable<DateTime> PlatnostDo { get; set; }
        // Constructors

        /// <summary>
        /// Vytvoří novou instanci třídy
        /// </summary>
        /// <param name="id">Id záznamu v tabulce</param>
        public Cinnost(int id)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // The parameter name plays no role; OleDb binds the single '?' by position.
                cmd.Parameters.Add("@idOVM", OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_cinnost WHERE id_cinnost=?";
                DataTable dt = DataConnector.GetData(cmd);
                // With no matching row the instance keeps the DefaultInt id and null values, so
                // Existuje returns false.
                if (dt.Rows.Count == 1)
                {
                    this._idCinnost = id;
                    
                    this.Kod = DAKonverze.ToString(dt.Rows[0]["kod"]);
                    this.Nazev = DAKonverze.ToString(dt.Rows[0]["nazev"]);
                    this.Popis = DAKonverze.ToString(dt.Rows[0]["popis"]);                    
                    this.PlatnostOd = DAKonverze.ToDateTime(dt.Rows[0]["platnost_od"]);
                    this.PlatnostDo = DAKonverze.ToDateTime(dt.Rows[0]["platnost_do"]);
                    // Sets IdAgenda without touching the cached Agenda; the Agenda property
                    // notices the new id on its next read.
                    this.IdAgenda = Convert.ToInt32(dt.Rows[0]["id_agenda"]);
                }
            }
            catch (Exception e)
            {
                // The constructor throws on a database failure, so a partly filled object never
                // reaches the caller.
                throw new DataException("Chyba při výběru dat z tabulky činností", e);
            }
        }
        /// <summary>
        /// Vytvoří novou instanci třídy, prázdné pole
        /// </summary>
        public Cinnost()
        {

        }
        // Methods
        /// <summary>
        /// Metoda zjistuje existenci uložené činnosti
        /// </summary>
        /// <returns>True, pokud je činnost uložena v databázi a False pokud nebylo nalezeno Id</returns>
        public Boolean Existuje()
        {
            // Reports only whether an id is held; it does not query the database.
            if (this._idCinnost == DefaultInt)
            {
                return false;
            }
            else 
            {            
                return true;
            }
        }

        /// <summary>
        /// Metoda pro uložení nové nebo aktualizaci již existující činnosti
        /// </summary>
        public void Ulozit()
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // Parameters are added in the column order of both statements; the update appends
                // the id last for its WHERE clause.
                cmd.Parameters.Add("@kod", OleDbType.VarChar, 15).Value = this.Kod;
                cmd.Parameters.Add("@nazev", OleDbType.VarChar, 250).Value = this.Nazev;
                cmd.Parameters.Add("@popis", OleDbType.VarChar, 400).Value = this.Popis;
                // An absent validity date is written as DBNull, so a null property stores an empty
                // column.
                cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)this.PlatnostOd ?? DBNull.Value;
                cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)this.PlatnostDo ?? DBNull.Value;
                cmd.Parameters.Add("@idAgenda", OleDbType.Integer).Value = this.IdAgenda;
                if (this._idCinnost == DefaultInt)
                {
                    cmd.CommandText = "INSERT INTO idm_cinnost (kod, nazev, popis, platnost_od, platnost_do, id_agenda) Values (?, ?, ?, ?, ?, ?)";
                    // Storing the generated identity makes the next Ulozit an update of the same
                    // row.
                    this._idCinnost = DataConnector.GetIdentity(cmd);
                }
                else
                {
                    cmd.Parameters.Add("@cinnostId", OleDbType.Integer).Value = this._idCinnost;
                    cmd.CommandText = "UPDATE idm_cinnost SET kod=?, nazev=?, popis=?, platnost_od=?, platnost_do=?, id_agenda=? WHERE id_cinnost=?";
                    DataConnector.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při ukládání dat do tabulky činností", e);
            }
        }

        /// <summary>
        /// Metoda pro smazání této činnosti z databáze
        /// </summary>
        public void Smazat()
        {
            // Deleting an unsaved activity does nothing; after a delete the id stays set in
            // memory.
            if (this._idCinnost != DefaultInt)
            {   // maze se pouze existujici cinnost             
                try
                {                   

                    DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                    System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.Add("@cinnostId", OleDbType.Integer).Value = this._idCinnost;
                    cmd.CommandText = "DELETE FROM idm_cinnost WHERE id_cinnost=?";
                    DataConnector.ExecuteNonQuery(cmd);
                }
                catch (Exception e)
                {
                    throw new DataException("Chyba při mazání dat tabulky činností", e);
                }
            }
        }

        /// <summary>
        /// Metoda pro naplneni objektu z tabulky podle kodu
        /// </summary>
        /// <param name="kodCinnost">Kód činnosti</param>
        public void NaplnPodleKodu(String kodCinnost)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@kodCinnost", OleDbType.VarChar).Value = kodCinnost;
                cmd.CommandText = "SELECT * from idm_cinnost WHERE kod=?";
                DataTable dt = DataConnector.GetData(cmd);
                // A code matching zero or several rows leaves the object as it was, without an
                // error, so Existuje reflects this lookup only on an object that had not been
                // loaded before.
                if (dt.Rows.Count == 1)
                {   
                    // Unlike the id constructor, this path takes the id from the row itself.
                    this._idCinnost = Convert.ToInt32(dt.Rows[0]["id_cinnost"]);
                    this.IdAgenda = Convert.ToInt32(dt.Rows[0]["id_agenda"]);
                    this.Kod = DAKonverze.ToString(dt.Rows[0]["kod"]);
                    this.Nazev = DAKonverze.ToString(dt.Rows[0]["nazev"]);
                    this.Popis = DAKonverze.ToString(dt.Rows[0]["popis"]);
                    this.PlatnostOd = DAKonverze.ToDateTime(dt.Rows[0]["platnost_od"]);
                    this.PlatnostDo = DAKonverze.ToDateTime(dt.Rows[0]["platnost_do"]);                    
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při výběru dat z tabulky Činností", e);
            }
        }

        /// <summary>
        /// Metoda pro navrácení textové reprezentace objektu
        /// </summary>
        /// <returns>Nazev</returns>
        public override String ToString()
        {
            // Null for an instance whose name was never set or loaded.
            return this.Nazev;
        }
    }
}
