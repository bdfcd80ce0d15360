/*
 * Holds one document row of table kzr_rob_doklad for a RobOsoba and reads, inserts, updates and
 * deletes it in the KZR store through DataConnector. Instances come either from a DataRow or empty
 * for an owner, with IdRobDoklad at Defaults.DefaultInt until Ulozit inserts the row and keeps the
 * identity returned by GetIdentity. Parameters bind by position to ? placeholders, so the order in
 * cmdDoklad and the column lists in Ulozit must agree. Database errors are rethrown as the core
 * DataException with the original inner exception.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Xml.Serialization;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Informace o dokladu osoby z RŽP
    /// </summary>
    public class RobDoklad
    {

        #region Properties...

        /// <summary>
        /// Row key; while it equals Defaults.DefaultInt the document counts as unsaved and Ulozit
        /// inserts it.
        /// </summary>
        public int IdRobDoklad { get; private set; }

        /// <summary>
        /// Read from Osoba on every call; Defaults.DefaultInt when there is no owner.
        /// </summary>
        public int IdRobOsoba
        {
            get
            {
                if (Osoba != null)
                {
                    return Osoba.IdRobOsoba;
                }
                return Defaults.DefaultInt;
            }
        }


        public RobOsoba Osoba { get; private set; }

        public string CisloDokladu { get; set; }

        public string DruhDokladu { get; set; }

        /// <summary>
        /// Nullable; cmdDoklad stores a null value as DBNull.
        /// </summary>
        public Nullable<System.DateTime> PlatnostDo { get; set; }

        #endregion

        #region Metods...

        /// <summary>
        /// Fills the properties from a result row; platnost_do goes through DAKonverze into the
        /// nullable PlatnostDo, while id_rob_doklad must be convertible to int.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdRobDoklad = Convert.ToInt32(row["id_rob_doklad"]);

            DruhDokladu = DAKonverze.ToString(row["druh_dokladu"]);
            CisloDokladu = DAKonverze.ToString(row["cislo_dokladu"]);
            PlatnostDo = DAKonverze.ToDateTime(row["platnost_do"]);
        }

        /// <summary>
        /// Looks up by key and fills from the first matching row; no match leaves the object
        /// unchanged, and failures become DataException naming the id.
        /// </summary>
        private void naplnit(int idRobDoklad)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rob_doklad Where id_rob_doklad = ?";
                    cmd.Parameters.Add("@idRobDoklad", OleDbType.Integer).Value = idRobDoklad;
                    DataTable dt = dc.GetData(cmd);
                    if (dt.Rows.Count > 0)
                    {
                        this.naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_rob_doklad pro id_rob_doklad = " +
                    idRobDoklad.ToString(), e);
            }
        }

        /// <summary>
        /// Deletes all document rows of the person at once; a person with none is not an error.
        /// </summary>
        internal static void SmazatVseProOsoba(RobOsoba osoba)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rob_doklad Where id_rob_osoba = ?";
                    cmd.Parameters.Add("@idRobosoba", OleDbType.Integer).Value = osoba.IdRobOsoba;
                    dc.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException(string.Format("Smazání dat z tabulky kzr_rob_doklad pro IdRobOsoba = {0} se nezdařilo", osoba.IdRobOsoba), e);
            }
        }

        ///<summary>
        /// Smaže doklad
        ///</summary>
        public void Smazat()
        {
            this.smazatDleID(IdRobDoklad);
        }

        public void Ulozit()
        {
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            using (var cmd = this.cmdDoklad(dc, this))
            {
                // The unsaved marker decides between INSERT and UPDATE.
                if (IdRobDoklad == Defaults.DefaultInt)
                {
                    try
                    {
                        cmd.CommandText = "Insert Into kzr_rob_doklad (id_rob_osoba, druh_dokladu, cislo_dokladu, platnost_do) Values (?, ?, ?, ?)";
                        // The four parameters from cmdDoklad fill the four ? in order; the
                        // returned identity is kept, so later calls update.
                        IdRobDoklad = dc.GetIdentity(cmd);
                    }
                    catch (Exception e) { throw new DataException("Chyba při vkládání dat do tabulky kzr_rob_doklad", e); }
                }
                else
                {
                    try
                    {
                        // Appended as the fifth parameter so it binds to the ? in the Where clause
                        // after the four Set values.
                        cmd.Parameters.Add("@idRobDoklad", OleDbType.Integer).Value = IdRobDoklad;
                        cmd.CommandText = "Update kzr_rob_doklad Set id_rob_osoba = ?, druh_dokladu = ?, cislo_dokladu = ?, platnost_do = ? Where id_rob_doklad = ?";
                        dc.ExecuteNonQuery(cmd);
                    }
                    catch (Exception e) { throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rob_doklad", e); }
                }
            }
        }

        /// <summary>
        /// Adds parameters in the order id_rob_osoba, druh_dokladu, cislo_dokladu, platnost_do;
        /// only this order matters for binding, not the parameter names.
        /// </summary>
        private OleDbCommand cmdDoklad(DataConnector dataConnector, RobDoklad doklad)
        {
            var cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idRobDoklad", OleDbType.Integer).Value = doklad.IdRobOsoba;
            cmd.Parameters.Add("@druhDokladu", OleDbType.VarChar, 2).Value = doklad.DruhDokladu;
            cmd.Parameters.Add("@cisloDokladu", OleDbType.VarChar, 20).Value = doklad.CisloDokladu;
            // The cast to object lets ?? swap a null PlatnostDo for DBNull.Value, which the
            // provider writes as SQL NULL.
            cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)doklad.PlatnostDo ?? DBNull.Value;
            return cmd;
        }

        /// <summary>
        /// Smaže doklad dle ID
        /// </summary>
        /// <param name="idRobDoklad">ID</param>
        private void smazatDleID(int idRobDoklad)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rob_doklad Where id_rob_doklad = ?";
                    cmd.Parameters.Add("@idRobDoklad", OleDbType.Integer).Value = idRobDoklad;
                    dc.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rob_doklad pro IdRobDoklad = " + idRobDoklad.ToString(), e);
            }
        }
        #endregion

        #region ..structor

        /// <summary>
        /// Sets the unsaved marker before any load.
        /// </summary>
        private void initialize()
        {
            IdRobDoklad = Defaults.DefaultInt;
        }

        /// <summary>
        /// Used by RobDokladSeznam; naplnit replaces the marker with the stored key.
        /// </summary>
        internal RobDoklad(RobOsoba osoba, DataRow row)
        {
            this.initialize();
            this.Osoba = osoba;
            this.naplnit(row);
        }

        /// <summary>
        /// Creates an unsaved document for the owner; the first Ulozit inserts it.
        /// </summary>
        public RobDoklad(RobOsoba osoba)
        {
            this.initialize();
            this.Osoba = osoba;
        }

        #endregion

    }

}
