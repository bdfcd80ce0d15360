/*
 * Represents one row of kzr_rob_historicke_aifo, which ties a NeplatneAifo value to an ais, an
 * agenda code, an aifo and a change date, and persists it in the KZR store through DataConnector.
 * Objects are loaded by neplatne_aifo alone, by neplatne_aifo with ais and kod_agenda, from a
 * DataRow, or created empty; when a lookup finds no row every property stays at its default, so
 * IdHistorickeAifo is 0. Ulozit treats 0 or Defaults.DefaultInt as unsaved, computes the next key
 * as MAX+1 and, when needed, finds or creates a kzr_rob_osoba row before inserting. Parameters
 * bind by position to ? placeholders, so their order matters.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Linq;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    public class RobHistorickeAifo
    {
        #region Properties... 

        /// <summary>
        /// Key; it is 0 by default because this class has no initializer, and Ulozit treats 0 the
        /// same as Defaults.DefaultInt, as unsaved.
        /// </summary>
        public int IdHistorickeAifo { get; set; }

        /// <summary>
        /// Plain settable id, not derived from a RobOsoba object; Ulozit fills it when it is 0 or
        /// Defaults.DefaultInt.
        /// </summary>
        public int IdRobOsoba { get; set; }

        public Guid NeplatneAifo { get; set; }

        public int Ais { get; set; }

        public string KodAgenda { get; set; }

        public Guid Aifo { get; set; }

        public DateTime DatumZmeny { get; set; }

        #endregion

        #region private Methods...

        /// <summary>
        /// Copies a result row into the properties. neplatne_aifo is read as text and parsed by the
        /// Guid constructor, so a null or badly formed value throws; id_rob_osoba and ais fall back
        /// to 0, aifo to Guid.Empty and datum_zmeny to DateTime.MinValue when DAKonverze returns
        /// null, while kod_agenda is taken as DAKonverze returns it.
        /// </summary>
        private void Naplnit(DataRow row)
        {
            IdHistorickeAifo = Convert.ToInt32(row["id_rob_historicke_aifo"]);
            IdRobOsoba = DAKonverze.ToInt32(row, "id_rob_osoba") ?? 0;
            NeplatneAifo = new Guid(Convert.ToString(row["neplatne_aifo"]));
            Ais = DAKonverze.ToInt32(row, "ais") ?? 0;
            KodAgenda = DAKonverze.ToString(row, "kod_agenda");
            Aifo = DAKonverze.ToGUID(row, "aifo") ?? Guid.Empty;
            DatumZmeny = DAKonverze.ToDateTime(row, "datum_zmeny") ?? DateTime.MinValue;
        }

        /// <summary>
        /// Fills from the first row with this neplatne_aifo; the query has no ORDER BY, so when
        /// several rows share it the one used is whichever comes first. No match leaves every
        /// property at its default.
        /// </summary>
        private void Naplnit(Guid neplatneAifo)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rob_historicke_aifo Where neplatne_aifo = ?";
                    cmd.Parameters.Add("@neplatneAifo", OleDbType.Guid).Value = neplatneAifo;
                    DataTable dt = dc.GetData(cmd);
                    if (dt.Rows.Count > 0)
                    {
                        this.Naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_rob_historicke_aifo pro neplatne_aifo = " +
                    neplatneAifo.ToString(), e);
            }
        }

        /// <summary>
        /// Narrower lookup that also requires equal ais and kod_agenda; it has the same first-row
        /// and no-match behaviour as the one-key overload, and its error message names only the
        /// neplatne_aifo.
        /// </summary>
        private void Naplnit(Guid neplatneAifo, int ais, string kodAgenda)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rob_historicke_aifo Where neplatne_aifo = ? AND ais = ? AND kod_agenda = ?";
                    cmd.Parameters.Add("@neplatneAifo", OleDbType.Guid).Value = neplatneAifo;
                    cmd.Parameters.Add("@ais", OleDbType.Integer).Value = ais;
                    cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = kodAgenda;
                    DataTable dt = dc.GetData(cmd);
                    if (dt.Rows.Count > 0)
                    {
                        this.Naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_rob_historicke_aifo pro neplatne_aifo = " +
                    neplatneAifo.ToString(), e);
            }
        }

        #endregion

        #region Public Methods...

        /// <summary>
        /// Deletes the row with the current key through the static SmazatDleID.
        /// </summary>
        public void Smazat()
        {
            SmazatDleID(IdHistorickeAifo);
        }

        /// <summary>
        /// Next key for an insert, computed as MAX(id) + 1: a largest key of 41 gives 42. When
        /// GetScalar yields no value, as for an empty table, the result is 1.
        /// </summary>
        private static int ZiskatMaximalniIdHistorickeAifo()
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = @"SELECT MAX(id_rob_historicke_aifo) FROM kzr_rob_historicke_aifo";
                    cmd.CommandType = CommandType.Text;
                    int? maxId = dc.GetScalar(cmd);
                    return (maxId.HasValue ? maxId.Value + 1 : 1);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při získání maximální hodnoty id_rob_historicke_aifo z tabulky kzr_rob_historicke_aifo", e);
            }
        }

        /// <summary>
        /// Returns the id_rob_osoba of the first kzr_rob_osoba row whose aifo equals the given
        /// NeplatneAifo. If there is none, it inserts a minimal row carrying that aifo, the ais,
        /// the agenda, the marker text ERR:NeplatneAIFO in typ_nazev_ds and the current time, then
        /// returns the id from GetIdentity. Both steps share one try, so a failure in either is
        /// reported as a DataException about creating the row.
        /// </summary>
        private static int ZiskatNeboVytvorRobOsobaId(Guid neplatneAifo, int ais, string kodAgenda)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                
                // Krok 1 - zkusit najít existující záznam v RobOsoba podle AIFO
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "SELECT id_rob_osoba FROM kzr_rob_osoba WHERE aifo = ?";
                    cmd.Parameters.Add("@aifo", OleDbType.Guid).Value = neplatneAifo;
                    DataTable dt = dc.GetData(cmd);
                    
                    if (dt.Rows.Count > 0)
                    {
                        // Našli jsme existující záznam, vrátíme jeho ID
                        return Convert.ToInt32(dt.Rows[0]["id_rob_osoba"]);
                    }
                }
                
                // Krok 2 - pokud neexistuje, vytvoříme nový "dummy" záznam s daty z historic_aifo
                using (var cmd = dc.GetNewCommand())
                {
                    // Vytvoření minimálního záznamu v RobOsoba s informacemi z historic_aifo
                    cmd.CommandText = @"INSERT INTO kzr_rob_osoba 
                                          (aifo, ais, agenda, typ_nazev_ds, datum_posledni_zmeny) 
                                          VALUES (?, ?, ?, ?, ?)";
                    
                    cmd.Parameters.Add("@aifo", OleDbType.Guid).Value = neplatneAifo;
                    cmd.Parameters.Add("@ais", OleDbType.Integer).Value = ais;
                    cmd.Parameters.Add("@agenda", OleDbType.VarChar, 15).Value = kodAgenda;
                    cmd.Parameters.Add("@typ_nazev_ds", OleDbType.VarChar, 50).Value = "ERR:NeplatneAIFO";
                    // DateTime.Now is the local time of the machine that runs the save.
                    cmd.Parameters.Add("@datum_posledni_zmeny", OleDbType.Date).Value = DateTime.Now;
                    
                    return dc.GetIdentity(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException($"Chyba při vytváření dummy záznamu v kzr_rob_osoba pro AIFO {neplatneAifo}", e);
            }
        }

        /// <summary>
        /// Saves the object. cmdHistorickeAifo first adds six parameters; the insert branch then
        /// resolves any missing ids and puts the key in front, while the update branch appends the
        /// key at the end for the Where clause.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            using (var cmd = this.cmdHistorickeAifo(dc, this))
            {
                if (IdHistorickeAifo == Defaults.DefaultInt || IdHistorickeAifo == 0)
                {
                    try
                    {
                        // Pokud je ID nula nebo nevalidní, nejprve zjistit maximální ID v tabulce
                        if (IdHistorickeAifo == Defaults.DefaultInt || IdHistorickeAifo == 0)
                        {
                            // The key is assigned before the INSERT runs; if the INSERT then
                            // fails, the object keeps this key and a later Ulozit takes the update
                            // branch.
                            IdHistorickeAifo = ZiskatMaximalniIdHistorickeAifo();
                        }
                        
                        // Pokud je IdRobOsoba nula nebo nevalidní, vytvoříme/najdeme záznam v RobOsoba
                        if (IdRobOsoba == 0 || IdRobOsoba == Defaults.DefaultInt)
                        {
                            // The parameter built by cmdHistorickeAifo still holds 0 at this
                            // point, so its value is replaced with the resolved id.
                            IdRobOsoba = ZiskatNeboVytvorRobOsobaId(NeplatneAifo, Ais, KodAgenda);
                            // Aktualizujeme parametr v commandu pro insert
                            if (cmd.Parameters.Contains("@idRobOsoba"))
                            {
                                cmd.Parameters["@idRobOsoba"].Value = IdRobOsoba;
                            }
                            else
                            {
                                cmd.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = IdRobOsoba;
                            }
                        }
                        
                        // Columns are listed in the order the parameters end up: the key, then
                        // id_rob_osoba, neplatne_aifo, ais, kod_agenda, aifo, datum_zmeny.
                        cmd.CommandText = @"INSERT INTO kzr_rob_historicke_aifo 
                                              (id_rob_historicke_aifo, id_rob_osoba, neplatne_aifo, ais, kod_agenda, aifo, datum_zmeny) 
                                              VALUES (?, ?, ?, ?, ?, ?, ?)";
                        // Pozor, V MS Access databázi se provádí insert pomocí parametrů v definovaném pořadí
                        // přidáme parametr pro ID na první pozici, protože v tabulce nemáme AutoNumber
                        cmd.Parameters.Insert(0, new OleDbParameter("@idHistorickeAifo", OleDbType.Integer) { Value = IdHistorickeAifo });
                        dc.ExecuteNonQuery(cmd);
                    }
                    catch (Exception e) { throw new DataException("Chyba při vkládání dat do tabulky kzr_rob_historicke_aifo", e); }
                }
                else
                {
                    try
                    {
                        // Appended as the seventh parameter, after the six Set values, so it binds
                        // to the ? in the Where clause.
                        cmd.Parameters.Add("@idHistorickeAifo", OleDbType.Integer).Value = IdHistorickeAifo;
                        cmd.CommandText = @"UPDATE kzr_rob_historicke_aifo SET 
                                              id_rob_osoba = ?, neplatne_aifo = ?, ais = ?, kod_agenda = ?, aifo = ?, datum_zmeny = ? 
                                              WHERE id_rob_historicke_aifo = ?";
                        dc.ExecuteNonQuery(cmd);
                    }
                    catch (Exception e) { throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rob_historicke_aifo", e); }
                }
            }
        }

        /// <summary>
        /// Adds six parameters in the order id_rob_osoba, neplatne_aifo, ais, kod_agenda, aifo,
        /// datum_zmeny; both SQL texts in Ulozit rely on this order.
        /// </summary>
        private OleDbCommand cmdHistorickeAifo(DataConnector dataConnector, RobHistorickeAifo robHistorickeAifo)
        {
            var cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            
            // NOT NULL constraint - použijeme 0 místo null, pokud je IdRobOsoba nevalidní
            int idRobOsoba = robHistorickeAifo.IdRobOsoba == Defaults.DefaultInt ? 0 : robHistorickeAifo.IdRobOsoba;
            cmd.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = idRobOsoba;
            cmd.Parameters.Add("@neplatneAifo", OleDbType.Guid).Value = robHistorickeAifo.NeplatneAifo;
            cmd.Parameters.Add("@ais", OleDbType.Integer).Value = robHistorickeAifo.Ais;
            cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = robHistorickeAifo.KodAgenda;
            cmd.Parameters.Add("@aifo", OleDbType.Guid).Value = robHistorickeAifo.Aifo;
            cmd.Parameters.Add("@datumZmeny", OleDbType.Date).Value = robHistorickeAifo.DatumZmeny;
            return cmd;
        }

        /// <summary>
        /// Public and static, so a row can be removed by key without loading it first; a key that
        /// matches no row is not an error.
        /// </summary>
        public static void SmazatDleID(int idHistorickeAifo)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rob_historicke_aifo Where id_rob_historicke_aifo = ?";
                    cmd.Parameters.Add("@idHistorickeAifo", OleDbType.Integer).Value = idHistorickeAifo;
                    dc.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rob_historicke_aifo pro idHistorickeAifo = " +
                    idHistorickeAifo.ToString(), e);
            }
        }

        #endregion

        #region ..structor

        /// <summary>
        /// Loads by neplatne_aifo alone; with no match the object stays empty, and Ulozit saves it
        /// as a new row.
        /// </summary>
        public RobHistorickeAifo(Guid neplatneAifo)
        {
            this.Naplnit(neplatneAifo);
        }

        /// <summary>
        /// Loads by neplatne_aifo, ais and kod_agenda together; no match leaves an empty object.
        /// </summary>
        public RobHistorickeAifo(Guid neplatneAifo, int ais, string kodAgenda)
        {
            this.Naplnit(neplatneAifo, ais, kodAgenda);
        }

        /// <summary>
        /// Used by RobHistorickeAifoSeznam for rows already read.
        /// </summary>
        public RobHistorickeAifo(DataRow row)
        {
            this.Naplnit(row);
        }

        /// <summary>
        /// Every property stays at its default and the key is 0, so Ulozit inserts.
        /// </summary>
        public RobHistorickeAifo()
        {
            // Výchozí konstruktor
        }

        #endregion

    }
}
