/*
 * Holds one certificate row of table kzr_rob_certifikat for a RobOsoba and moves it to and from
 * the KZR store through DataConnector. An instance is either built from a DataRow, which fills
 * every column, or created empty for an owner, in which case IdRobCertifikat stays at
 * Defaults.DefaultInt. Ulozit uses that marker to choose between an INSERT, which keeps the value
 * returned by GetIdentity as the new key, and an UPDATE keyed by the id. Every command uses
 * positional ? placeholders, so the order in which parameters are added must match the column
 * order in the SQL text. Database errors are rethrown as the core DataException with the original
 * as inner exception.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Informace o certifikátu osoby z RŽP
    /// </summary>
    public class RobCertifikat
    {

        #region Properties...

        /// <summary>
        /// Row key; it holds Defaults.DefaultInt until the row is loaded or inserted, and only code
        /// inside this class sets it.
        /// </summary>
        public int IdRobCertifikat { get; private set; }

        /// <summary>
        /// Read from the owning Osoba on every call rather than stored, so it follows the owner's
        /// id once the owner has been saved; with no owner it returns Defaults.DefaultInt.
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


        /// <summary>
        /// Owner set once by a constructor; its id is what cmdCertifikat writes into id_rob_osoba.
        /// </summary>
        public RobOsoba Osoba { get; private set; }

        private long serioveCisloField;

        public long SerioveCislo
        {
            get
            {
                return this.serioveCisloField;
            }
            set
            {
                this.serioveCisloField = value;
            }
        }

        private string vydavatelField;

        public string Vydavatel
        {
            get
            {
                return this.vydavatelField;
            }
            set
            {
                this.vydavatelField = value;
            }
        }

        private System.DateTime platnostDoField;

        public System.DateTime PlatnostDo
        {
            get
            {
                return this.platnostDoField;
            }
            set
            {
                this.platnostDoField = value;
            }
        }

        private System.DateTime odvolanoOdField;

        public System.DateTime OdvolanoOd
        {
            get
            {
                return this.odvolanoOdField;
            }
            set
            {
                this.odvolanoOdField = value;
            }
        }

        #endregion

        #region Metods...



        #endregion

        #region Private methods...

        /// <summary>
        /// Copies one result row into the properties. seriove_cislo, platnost_do and odvolano_od go
        /// through System.Convert, which does not accept DBNull, so those columns must hold values;
        /// vydavatel goes through DAKonverze instead.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdRobCertifikat = Convert.ToInt32(row["id_rob_certifikat"]);

            SerioveCislo = Convert.ToInt64(row["seriove_cislo"]);
            Vydavatel = DAKonverze.ToString(row["vydavatel"]);
            PlatnostDo = Convert.ToDateTime(row["platnost_do"]);
            OdvolanoOd = Convert.ToDateTime(row["odvolano_od"]);
        }
        /// <summary>
        /// Loads by key and fills from the first matching row; when no row matches the object is
        /// left as it was, with no error. Any failure, including a conversion inside the row
        /// overload, is wrapped in DataException naming the id.
        /// </summary>
        private void naplnit(int idRobCertifikat)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rob_certifikat Where id_rob_certifikat = ?";
                    cmd.Parameters.Add("@idRobCertifikat", OleDbType.Integer).Value = idRobCertifikat;
                    DataTable dt = dc.GetData(cmd);
                    if (dt.Rows.Count > 0)
                    {
                        this.naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_rob_certifikat pro id_rob_certifikat = " +
                    idRobCertifikat.ToString(), e);
            }
        }

        /// <summary>
        /// Removes every certificate row of the given person with one DELETE; a person with no rows
        /// is not an error.
        /// </summary>
        internal static void SmazatVseProOsoba(RobOsoba osoba)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rob_certifikat Where id_rob_osoba = ?";
                    cmd.Parameters.Add("@idRobosoba", OleDbType.Integer).Value = osoba.IdRobOsoba;
                    dc.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException(string.Format("Smazání dat z tabulky kzr_rob_certifikat pro IdRobOsoba = {0} se nezdařilo", osoba.IdRobOsoba), e);
            }
        }

        ///<summary>
        /// Smaže certifikát
        ///</summary>
        public void Smazat()
        {
            // Deletes by the current IdRobCertifikat; the object keeps its values and its id
            // afterwards.
            this.smazatDleID(IdRobCertifikat);
        }

        /// <summary>
        /// Saves the object. The command first receives the five shared parameters from
        /// cmdCertifikat, and the key check then picks insert or update.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            using (var cmd = this.cmdCertifikat(dc, this))
            {
                if (IdRobCertifikat == Defaults.DefaultInt)
                {
                    try
                    {
                        cmd.CommandText = "Insert Into kzr_rob_certifikat (id_rob_osoba, seriove_cislo, vydavatel, platnost_do, odvolano_od) Values (?, ?, ?, ?, ?)";
                        // The five parameters fill the five ? in column order; the returned
                        // identity becomes the key, so a second Ulozit call updates the row
                        // instead of inserting it again.
                        IdRobCertifikat = dc.GetIdentity(cmd);
                    }
                    catch (Exception e) { throw new DataException("Chyba při vkládání dat do tabulky kzr_rob_certifikat", e); }
                }
                else
                {
                    try
                    {
                        // Added after the five shared parameters so it binds to the sixth ?, the
                        // one in the Where clause; for key 7 the Set values come from ?1 to ?5 and
                        // the update hits id_rob_certifikat = 7.
                        cmd.Parameters.Add("@idRobCertifikat", OleDbType.Integer).Value = IdRobCertifikat;
                        cmd.CommandText = "Update kzr_rob_certifikat Set id_rob_osoba = ?, seriove_cislo = ?, vydavatel = ?, platnost_do = ?, odvolano_od = ? Where id_rob_certifikat = ?";
                        dc.ExecuteNonQuery(cmd);
                    }
                    catch (Exception e) { throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rob_certifikat", e); }
                }
            }
        }

        /// <summary>
        /// Builds a text command with parameters in the order id_rob_osoba, seriove_cislo,
        /// vydavatel, platnost_do, odvolano_od. OleDb binds them by position, so the SQL set later
        /// by Ulozit must list its columns in this same order.
        /// </summary>
        private OleDbCommand cmdCertifikat(DataConnector dataConnector, RobCertifikat certifikat)
        {
            var cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idRobOsoba", OleDbType.Integer).Value = certifikat.IdRobOsoba;
            cmd.Parameters.Add("@serioveCislo", OleDbType.BigInt).Value = certifikat.SerioveCislo;
            cmd.Parameters.Add("@vydavatel", OleDbType.VarChar, 255).Value = certifikat.Vydavatel;
            cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = certifikat.PlatnostDo;
            cmd.Parameters.Add("@odvolanoOd", OleDbType.Date).Value = certifikat.OdvolanoOd;
            return cmd;
        }

        /// <summary>
        /// Smaže certifikát dle ID
        /// </summary>
        /// <param name="idRobCertifikat">ID</param>
        private void smazatDleID(int idRobCertifikat)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                using (var cmd = dc.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rob_certifikat Where id_rob_certifikat = ?";
                    cmd.Parameters.Add("@idRobCertifikat", OleDbType.Integer).Value = idRobCertifikat;
                    dc.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rob_certifikat pro IdRobCertifikat = " + idRobCertifikat.ToString(), e);
            }
        }

        #endregion

        #region ..structor
        
        /// <summary>
        /// Sets the unsaved marker that Ulozit checks; both constructors call this before anything
        /// else.
        /// </summary>
        private void initialize()
        {
            IdRobCertifikat = Defaults.DefaultInt;
        }

        /// <summary>
        /// Used by RobCertifikatSeznam for rows already read; naplnit then overwrites the marker
        /// with the stored key.
        /// </summary>
        internal RobCertifikat(RobOsoba osoba, DataRow row)
        {
            this.initialize();
            this.Osoba = osoba;
            this.naplnit(row);
        }

        /// <summary>
        /// Creates an unsaved certificate for the owner; the first Ulozit inserts it.
        /// </summary>
        public RobCertifikat(RobOsoba osoba)
        {
            this.initialize();
            this.Osoba = osoba;
        }

        #endregion
    }

}
