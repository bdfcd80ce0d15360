/*
 * Saves, deletes and lists change notifications in idm_notifikace. Each notification holds an AIS
 * id, a register, a data-element type, a change type, an identifier string and an agenda code. An
 * instance made by the public constructor carries DefaultInt as its id, so Ulozit inserts it and
 * stores the generated id; after that, Ulozit updates the same row and Smazat deletes it.
 * cmdNotifikace binds the six data parameters shared by insert and update, sending enum values as
 * smallint. The static DejSeznamAgenda and DejSeznam query by AIS and register; DejSeznam rebuilds
 * instances through the private row constructor and keeps one per identifier.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.ORSEntity.Interface;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Třída pro práci s tabulkou idm_notifikace
    /// </summary>
    public sealed class Notifikace
    {
        /// <summary>
        /// IdNotifikace holds DefaultInt until Ulozit inserts the row; instances read by DejSeznam
        /// take the stored id.
        /// </summary>
        public int IdNotifikace { get; private set; }
        /// <summary>
        /// id Agendového informačního systému
        /// </summary>
        public int IdAis { get; set; }
        /// <summary>
        /// Registr u kterého došlo ke změne.
        /// </summary>
        public enRegistr Registr { get; set; }
        /// <summary>
        /// Datový prvek(nebo identifikátor e008) ke kterému došlo ke změně
        /// </summary>
        public enTypDatovehoPrvku TypDatovehoPrvku { get; set; }
        /// <summary>
        /// Typ ke změně
        /// 1) Založení nového údaje
        /// 2) Aktualizace údaje
        /// 3) Zneplatnění údaje
        /// </summary>
        public enTypZmeny TypZmeny { get; set; }
        /// <summary>
        /// Type prvku (RPP/AIFOSPR/...) a identifikátor 
        /// Pokud chci sdělit zneplatnění RPP:30/1234;e007=123
        /// </summary>
        public string Identifikator { get; set; }
        /// <summary>
        /// Kód agendy, pro kterou je daná notifikace určena
        /// </summary>
        public string KodAgenda { get; set; }

        #region Konstruktory
        /// <summary>
        /// Konstruktor nastaví IdNotifikace na defaultní hodnotu.
        /// </summary>
        public Notifikace()
        {
            // This marker makes the first Ulozit call take the insert branch.
            IdNotifikace = Core.Defaults.DefaultInt;
        }
        /// <summary>
        /// Konstruktor slouží pro vytvoření instance podle datového řádku, nastaví všechny atributy.
        /// </summary>
        /// <param name="row">Datový řádek, ze kterého budou čerpány hodnoty pro atributy.</param>
        private Notifikace(DataRow row)
        {
            // DejSeznam uses this constructor to turn each selected row into an instance.
            Naplnit(row);
        }
        #endregion

        #region Private metody

        private OleDbCommand cmdNotifikace(DataConnector DataConnector)
        {
            var cmd = DataConnector.GetNewCommand();
            cmd.CommandType = System.Data.CommandType.Text;
            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAis;
            // Enums are cast to short to match the SmallInt columns, and Naplnit casts them back.
            // A stored number with no named enum member still converts without error.
            cmd.Parameters.Add("@registr", OleDbType.SmallInt).Value = (short)Registr;
            cmd.Parameters.Add("@typDatovehoPrvku", OleDbType.SmallInt).Value = (short)TypDatovehoPrvku;
            cmd.Parameters.Add("@typZmeny", OleDbType.SmallInt).Value = (short)TypZmeny;            
            cmd.Parameters.Add("@identifikator", OleDbType.VarChar,100).Value = Identifikator;
            cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 6).Value = KodAgenda;
            return cmd;
        }

        /// <summary>
        /// Metoda, která provede naplnění datovými hodnotami
        /// </summary>
        /// <param name="row">Datový řádek, ze kterého budou čerpány hodnoty pro atributy.</param>
        private void Naplnit(DataRow row)
        {
            IdNotifikace = row.ToInt32("id_notifikace").Value;
            IdAis = row.ToInt32("id_ais").Value;
            Registr = (enRegistr)row.ToShort("registr").Value;
            TypDatovehoPrvku = (enTypDatovehoPrvku)row.ToShort("typ_datoveho_prvku").Value;
            TypZmeny = (enTypZmeny)row.ToShort("typ_zmeny").Value;
            Identifikator = row.ToString("identifikator");
            KodAgenda = row.ToString("kod_agenda");
            
        }
        #endregion

        #region Public metody
        /// <summary>
        /// Metoda pro odstranění záznamu z tabulky idm_notifikace.
        /// </summary>
        public void Smazat()
        {
            // Any failure, including a connection error, is rethrown as DataException with the
            // original exception kept as the inner one.
            try
            {
                var dataConnector = DataConnector.GetInstance();
                using (OleDbCommand cmd = dataConnector.GetNewCommand())
                {
                    cmd.CommandText = "Delete From idm_notifikace Where id_notifikace = ?";

                    cmd.Parameters.Add("@idNotifikace", OleDbType.Integer).Value = IdNotifikace;
                    dataConnector.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Odstranění záznamu z tabulky idm_notifikace se nezdařilo.", ex);
            }
        }
        /// <summary>
        /// Metoda pro uložení dat do tabulky idm_notifikace.
        /// </summary>
        public void Ulozit()
        {
            var dataConnector = DataConnector.GetInstance();
            // A DefaultInt id means the row has not been inserted yet, so the object takes the
            // insert branch; otherwise it updates the row with that id.
            if (IdNotifikace == Core.Defaults.DefaultInt)
            {
                try
                {
                    using (OleDbCommand cmd = cmdNotifikace(dataConnector))
                    {
                        cmd.CommandText = "Insert Into idm_notifikace (id_ais, registr, typ_datoveho_prvku, typ_zmeny, identifikator, kod_agenda) Values (?, ?, ?, ?, ?, ?)";
                        // GetIdentity runs the insert and returns the generated key, which makes
                        // later Ulozit calls take the update branch.
                        IdNotifikace = dataConnector.GetIdentity(cmd);
                    }
                }
                catch(Exception ex)
                {
                    // ex.ToString() includes inner exceptions, so a mention of ui_idm_notifikace
                    // anywhere in the chain is ignored. Ulozit then returns normally with
                    // IdNotifikace still DefaultInt, so calling it again tries the insert again.
                    if(!ex.ToString().Contains("ui_idm_notifikace"))
                        throw new DataException("Vložení dat do tabulky idm_notifikace se nezdařilo.", ex);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand cmd = cmdNotifikace(dataConnector))
                    {
                        cmd.CommandText = "Update idm_notifikace Set id_ais = ?, registr = ?, typ_datoveho_prvku = ?, typ_zmeny = ?, identifikator = ?, kod_agenda = ? Where id_notifikace = ?";

                        // Added after the six shared parameters, so it binds to the last ?, the
                        // id_notifikace condition.
                        cmd.Parameters.Add("@idNotifikace", OleDbType.Integer).Value = IdNotifikace;
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Aktualizace dat v tabulce idm_notifikace se nezdařila.", ex);
                }
            }
        }

        /// <summary>
        /// Returns each kod_agenda once, through Group By, for the given AIS and register; no
        /// matching rows give an empty list.
        /// </summary>
        public static List<string> DejSeznamAgenda(int idAis, enRegistr registr)
        {
            List<string> listAgend = new List<string>();
            try
            {
                DataConnector dc = DataConnector.GetInstance();
                
                DataTable dt;
                using (OleDbCommand cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Select kod_agenda From idm_notifikace Where id_ais = ? And registr = ? Group By kod_agenda";
                    cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                    cmd.Parameters.Add("@registr", OleDbType.SmallInt).Value = (short)registr;
                    dt = dc.GetData(cmd);
                }

                foreach (DataRow row in dt.Rows)
                {
                    listAgend.Add(row.ToString("kod_agenda"));
                }
            }
            catch (Exception ex)
            {
                throw new DataException(String.Format("Načtení záznamů z tabulky idm_notifikace pro registr = {0} a idAis = {1} se nezdařilo.", registr.ToString(), idAis.ToString()), ex);
            }
            return listAgend;
        }

        /// <summary>
        /// Metoda pro získání dat z tabulky idm_notifikace.
        /// </summary>
        /// <returns>List vrací uložené notifikace pro daný ais a registr (případně agendu), každý identifikátor jen jednou.</returns>
        public static List<Notifikace> DejSeznam(int idAis, enRegistr registr, string kodAgenda = "")
        {
            // Keying by Identifikator is what keeps one notification per identifier.
            Dictionary<string,Notifikace> listNotifikaci = new Dictionary<string, Notifikace>();
            try
            {
                DataConnector dc = DataConnector.GetInstance();

                DataTable dt;
                using (OleDbCommand cmd = dc.GetNewCommand())
                {
                    cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                    cmd.Parameters.Add("@registr", OleDbType.SmallInt).Value = (short)registr;
                    // An empty or whitespace-only kodAgenda drops the agenda filter. The
                    // parameters are bound by position, so idAis, registr and kodAgenda must be
                    // added in the order of their placeholders.
                    if (!String.IsNullOrWhiteSpace(kodAgenda))
                    {
                        cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 6).Value = kodAgenda;
                        cmd.CommandText = "Select DISTINCT * From idm_notifikace Where id_ais = ? And registr = ? and kod_agenda = ? Order By kod_agenda";
                    }
                    else
                    {
                        cmd.CommandText = "Select DISTINCT * From idm_notifikace Where id_ais = ? And registr = ? Order By kod_agenda";
                    }
                    
                    dt = dc.GetData(cmd);
                }

                foreach (DataRow row in dt.Rows)
                {
                    Notifikace notifikace = new Notifikace(row);
                    try
                    {
                        // A duplicate key throws ArgumentException, which is swallowed, so the
                        // first row read for an identifier wins; with Order By kod_agenda, that
                        // row has the lowest agenda code. A null Identifikator raises
                        // ArgumentNullException, a subclass of ArgumentException, so such rows are
                        // dropped as well.
                        listNotifikaci.Add(notifikace.Identifikator, notifikace);
                    }
                    catch (System.ArgumentException)
                    {
                    }
                    
                }
            }
            catch (Exception ex)
            {
                throw new DataException(String.Format("Načtení záznamů z tabulky idm_notifikace pro registr = {0} a idAis = {1} se nezdařilo.", registr.ToString(), idAis.ToString()), ex);
            }
            // Copies the kept notifications out of the dictionary into the list that is returned.
            List<Notifikace> list = new List<Notifikace>();
            foreach(KeyValuePair<string, Notifikace> notifikace in listNotifikaci)
            {
                list.Add(notifikace.Value);
            }
            return list;
        }
        #endregion
    }
}
