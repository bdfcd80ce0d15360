/*
 * Represents one post office row of kzr_rn_adresni_posta, keyed by postal code. The constructors
 * that take an address place or a nullable code query the row by psc and copy its code and name;
 * the parameterless one leaves everything empty. Ulozit inserts a row, and the static methods
 * delete one postal code or the whole table, each wrapping failures in DataException.
 */
using System;
using System.Data.OleDb;
using System.Data;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    //*******************************************************************************
    //Třída: Adresní pošta (tabulka kzr_rn_adresni_posta)
    //
    //Poznámka:
    //V této verzi třída neobsahuje Get metody !!!
    //            
    //*******************************************************************************

    public sealed class RnAdresniPosta
    {
        public decimal PSC { get; set; }
        public string Nazev { get; set; }

        private void Naplnit(RnAdresniMisto rnAdresniMisto)
        {
            // An address place without AdrpPSC maps to Defaults.DefaultInt; RnAdresniMisto itself
            // builds this object only when AdrpPSC is set.
            Naplnit((rnAdresniMisto.AdrpPSC != null) ? (int)rnAdresniMisto.AdrpPSC : Defaults.DefaultInt);
        }

        private void Naplnit(int psc)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                using (OleDbCommand cmd = dataConnector.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rn_adresni_posta Where psc = ?";
                    cmd.Parameters.Add("@psc", OleDbType.Integer).Value = psc;
                    DataTable posta = dataConnector.GetData(cmd);
                    if (posta.Rows.Count > 0)
                    {
                        // Both values come from the first matching row.
                        this.PSC = Convert.ToDecimal(posta.Rows[0]["psc"]);
                        this.Nazev = Convert.ToString(posta.Rows[0]["nazev"]);
                    }
                    else
                    {
                        // With no matching row only PSC is set and Nazev stays null, so the caller
                        // still gets the code it asked for.
                        PSC = psc;
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky kzr_rn_adresni_posta", ex);
            }
        }

        /*****************************
         *    Metody                 *
         *****************************/

        public void Smazat()
        {
            SmazatDlePSC(this.PSC);
        }

        /// <summary>
        /// Always issues an Insert; unlike RnAdresniMisto.Ulozit, no count query chooses an update.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance();
            try
            {
                using (OleDbCommand cmd = cmdAdesniPosta(dataConnector))
                {
                    cmd.CommandText = "Insert Into kzr_rn_adresni_posta (nazev, psc) Values (?, ?)";
                    dataConnector.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_adresni_posta", ex);
            }
        }

        /// <summary>
        /// Parameters are added as nazev then psc to match the positional placeholders of the
        /// Insert. PSC, a decimal, is bound as Integer.
        /// </summary>
        private OleDbCommand cmdAdesniPosta(DataConnector DataConnector)
        {
            OleDbCommand cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = this.Nazev;
            cmd.Parameters.Add("@psc", OleDbType.Integer).Value = this.PSC;
            return cmd;
        }

        /// <summary>
        /// Removes every row of the table in one statement.
        /// </summary>
        public static void SmazatVse()
        {
            DataConnector dataConnector = DataConnector.GetInstance();
            try
            {
                using (OleDbCommand OleDbCommand = dataConnector.GetNewCommand())
                {
                    OleDbCommand.CommandText = "Delete From kzr_rn_adresni_posta";
                    dataConnector.ExecuteNonQuery(OleDbCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_adresni_posta", ex);
            }
        }

        public static void SmazatDlePSC(decimal PSC)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                using (OleDbCommand OleDbCommand = dataConnector.GetNewCommand())
                {
                    OleDbCommand.CommandText = "Delete From kzr_rn_adresni_posta where psc = ?";
                    // The decimal code is bound as Integer, the same way as in the Insert.
                    OleDbCommand.Parameters.Add("@psc", OleDbType.Integer).Value = PSC;
                    dataConnector.ExecuteNonQuery(OleDbCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_adresni_posta pro psč = " + PSC.ToString(), ex);
            }
        }

        /*****************************
         *    Konstruktory           *
         *****************************/

        public RnAdresniPosta(RnAdresniMisto RnAdresniMisto)
        {
            Naplnit(RnAdresniMisto);
        }

        public RnAdresniPosta(int? psc)
        {
            // Converts the nullable code through DAKonverze and takes .Value before loading by
            // psc.
            Naplnit(DAKonverze.ToInt32(psc).Value);
        }

        public RnAdresniPosta() { }

    }
}
