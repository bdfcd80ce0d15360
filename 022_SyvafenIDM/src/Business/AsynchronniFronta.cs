/*
 * Maps one row of the idm_asynchronni_fronta table to an object and back. A fresh instance carries
 * the DefaultInt id, which Ulozit reads as not yet stored: it inserts the row and takes the new
 * identity, so later calls update that same row. Both save paths share the parameter list built by
 * cmdAsynchronniFronta, and DejSeznamAssynchronniFronta builds instances from query rows through
 * Naplnit. Each database failure is rethrown as the core DataException with the original exception
 * as its inner exception.
 */
namespace Syvafen.IDM.Business
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.OleDb;
    using Syvafen.Core.Data;
    using static Syvafen.Core.Defaults;
    using Syvafen.Core.Exceptions;
    using DataException = Syvafen.Core.Exceptions.DataException;

    /// <summary>
    /// Asynchronní fronta
    /// </summary>
    public sealed class AsynchronniFronta
    {
        /// <summary>
        /// Asynchronní fronta id
        /// </summary>
        public int IdAsynchronniFronta { get; private set; }

        /// <summary>
        /// id AIS
        /// </summary>
        public int IdAis { get; set; }

        /// <summary>
        /// Služba, pro kterou byla záznam vytvořen.
        /// </summary>
        public string Sluzba { get; set; }

        /// <summary>
        /// id transakce
        /// </summary>
        public decimal idTransakce { get; set; }

        /// <summary>
        /// Čas vytvoření záznamu
        /// </summary>
        public DateTime CasVytvoreni { get; set; }

        /// <summary>
        /// Čas expirace záznamu
        /// </summary>
        public DateTime CasExpirace { get; set; }

        /// <summary>
        /// Uid žádosti ISZR
        /// </summary>
        public Guid UidZadostISZR { get; set; }

        /// <summary>
        /// Builds a command carrying the six record values in the same order as the columns in the
        /// insert and update statements; OleDb binds '?' placeholders by position, not by parameter
        /// name, so this order must match the SQL text the caller sets afterwards.
        /// </summary>
        private OleDbCommand cmdAsynchronniFronta(DataConnector DataConnector)
        {
            var cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = this.IdAis;
            cmd.Parameters.Add("@sluzba", OleDbType.VarChar, 50).Value = this.Sluzba;
            cmd.Parameters.Add("@idTransakce", OleDbType.Decimal, 18).Value = this.idTransakce;
            cmd.Parameters.Add("@casVytvoreni", OleDbType.Date).Value = this.CasVytvoreni;
            cmd.Parameters.Add("@casExpirace", OleDbType.Date).Value = this.CasExpirace;
            cmd.Parameters.Add("@uidZadostISZR", OleDbType.Guid).Value = this.UidZadostISZR;

            return cmd;
        }

        /// <summary>
        /// Copies a query row into the properties, including the database id, which only this path
        /// and the insert can set.
        /// </summary>
        private void Naplnit(DataRow row)
        {
            this.IdAsynchronniFronta = DAKonverze.ToInt32(row, "id_asynchronni_fronta").Value;
            this.IdAis = DAKonverze.ToInt32(row, "id_ais").Value;
            this.Sluzba = DAKonverze.ToString(row, "sluzba");
            this.idTransakce = DAKonverze.ToDecimal(row, "id_transakce").Value;
            this.CasVytvoreni = DAKonverze.ToDateTime(row, "cas_vytvoreni").Value;
            this.CasExpirace = DAKonverze.ToDateTime(row, "cas_expirace").Value;
            this.UidZadostISZR = DAKonverze.ToGUID(row, "uid_zadost_iszr").Value;
        }

        /// <summary>
        /// Vymazání záznamu z asynchronní fronty
        /// </summary>
        public void Smazat()
        {
            try
            {
                // Gets the IDM store connector on each call; the object keeps no connection of its
                // own.
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                using (OleDbCommand cmd = DataConnector.GetNewCommand())
                {
                    cmd.CommandText = "Delete From idm_asynchronni_fronta Where id_asynchronni_fronta = ?";
                    // Deletes by the current id; the in-memory object keeps its values and its id
                    // afterwards.
                    cmd.Parameters.Add("@idAsynchronniFronta", OleDbType.Integer).Value = this.IdAsynchronniFronta;

                    DataConnector.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Odstranění záznamu z tabulky idm_asynchronni_fronta se nezdařilo.", e);
            }
        }

        /// <summary>
        /// Uložení záznamu do asynchronní fronty
        /// </summary>
        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

            // DefaultInt marks an unsaved record; the public constructor sets it.
            if (this.IdAsynchronniFronta == Syvafen.Core.Defaults.DefaultInt)
            {
                // vkládáme
                try
                {
                    using (OleDbCommand cmd = DataConnector.GetNewCommand())
                    {
                        cmd.CommandText = "";
                    }

                    using (OleDbCommand cmd = cmdAsynchronniFronta(DataConnector))
                    {
                        cmd.CommandText = "Insert Into idm_asynchronni_fronta (id_ais, sluzba, id_transakce, cas_vytvoreni, cas_expirace, uid_zadost_iszr) Values (?, ?, ?, ?, ?, ?)";

                        // GetIdentity runs the insert and returns the generated key; storing it
                        // here turns the next Ulozit into an update.
                        this.IdAsynchronniFronta = DataConnector.GetIdentity(cmd);
                    }
                }
                catch (Exception e)
                {
                    throw new DataException("Vložení dat do tabulky idm_asynchronni_fronta se nezdařilo.", e);
                }
            }
            else
            {
                // aktualizace
                try
                {
                    using (OleDbCommand cmd = cmdAsynchronniFronta(DataConnector))
                    {
                        cmd.CommandText = "Update idm_asynchronni_fronta Set id_ais = ?, sluzba = ?, id_transakce = ?, cas_vytvoreni = ?, cas_expirace = ?, uid_zadost_iszr =?  Where id_asynchronni_fronta = ?";
                        // Added after the six shared parameters so it binds to the final
                        // placeholder in the WHERE clause.
                        cmd.Parameters.Add("@idAsynchronniFronta", OleDbType.Integer).Value = this.IdAsynchronniFronta;

                        DataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception e)
                {
                    throw new DataException("Aktualizace dat v tabulce idm_asynchronni_fronta se nezdařila.", e);
                }
            }
        }

        /// <summary>
        /// Vrací kolekci AsynchronniFronta odpovídajících zadaným parametrům.
        /// </summary>
        /// <param name="idAis">id AIS</param>
        /// <param name="sluzba">Služba</param>
        /// <returns>Seznam AsynchronniFronta</returns>
        public static List<AsynchronniFronta> DejSeznamAssynchronniFronta(int idAis, string sluzba)
        {
            // Returned empty when no row matches.
            List<AsynchronniFronta> data = new List<AsynchronniFronta>();

            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                using (System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand())
                {
                    cmd.CommandText = "Select * From idm_asynchronni_fronta Where sluzba = ? And id_ais = ?";

                    // Added in the order sluzba, then idAis, to match the placeholders in the
                    // query text.
                    cmd.Parameters.Add("@sluzba", OleDbType.VarChar, 50).Value = sluzba;
                    cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;

                    foreach (DataRow row in DataConnector.GetData(cmd).Rows)
                    {
                        // Uses the private row constructor, so each returned item holds its stored
                        // id and can be updated or deleted.
                        data.Add(new AsynchronniFronta(row));
                    }
                }
            }
            catch (Exception e)
            {
                throw new DataException("Odstranění záznamu z tabulky idm_asynchronni_fronta se nezdařilo.", e);
            }

            return data;
        }

        /// <summary>
        /// Čerstvá, ještě neuložená AsynchronniFronta.
        /// </summary>
        public AsynchronniFronta()
        {
            // Marks the instance as not yet stored so the first Ulozit inserts it.
            this.IdAsynchronniFronta = DefaultInt;
        }

        /// <summary>
        /// Přepočet DataRow na objekt třídy
        /// </summary>
        /// <param name="row">výsledek select dotazu do db</param>
        private AsynchronniFronta(DataRow row)
        {
            this.Naplnit(row);
        }
    }
}
