/*
 * Maps one row of kzr_ros_osoba_agendy to an object tied to a parent RosOsoba, and reads, inserts,
 * updates and deletes that row through the IDM DataConnector. An instance is built either from a
 * DataRow already read, which the list class does, or new for a given RosOsoba. Both constructors
 * first call initialize, which sets the ids to Defaults.DefaultInt. Ulozit reads that sentinel to
 * choose INSERT or UPDATE, and cmdOsobaAgendy supplies the positional parameters both statements
 * share. The parent id is taken through IdRosOsoba at save time, so it is the attached parent's
 * current id.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    public class RosOsobaAgendy
    {
        #region public properties

        public int IdRosOsobaAgendy { get; set; }

        private int _idRosOsoba;
        /// <summary>
        /// Once a parent RosOsoba is attached, each read copies the parent's IdRosOsoba into the
        /// field. An id the parent gets after this object was built, for example when the parent is
        /// first saved, is therefore the one that gets written. Without a parent, the stored value
        /// is returned.
        /// </summary>
        public int IdRosOsoba
        {
            get
            {
                if (_rosOsoba != null)
                {
                    _idRosOsoba = _rosOsoba.IdRosOsoba;
                }

                return _idRosOsoba;
            }

            set
            {
                _idRosOsoba = value;
            }

        }

        public string KodAgendyZr { get; set; }

        public string KodOVM { get; set; }

        public string ObchodniNazev { get; set; }

        public int? AdresaSidlaKod { get; set; }

        public string AdresaSidlaText { get; set; }

        public DateTime? DatumVznikuOpravneni { get; set; }

        public DateTime? DatumZanikuOpravneni { get; set; }

        private RnAdresniMisto _adresaSidla;
        /// <summary>
        /// Builds the address lazily from AdresaSidlaKod and caches it; a null code gives null.
        /// Setting the address also sets or clears AdresaSidlaKod. Changing AdresaSidlaKod directly
        /// does not replace an address that is already cached.
        /// </summary>
        public RnAdresniMisto AdresaSidla
        {
            get
            {
                if (_adresaSidla == null)
                {
                    if (AdresaSidlaKod != null)
                    {
                        _adresaSidla = new RnAdresniMisto(this);
                    }
                }

                return _adresaSidla;
            }

            set
            {
                _adresaSidla = value;

                if (value != null)
                {
                    AdresaSidlaKod = value.Kod;
                }
                else
                {
                    AdresaSidlaKod = null;
                }
            }
        }



        private RosOsoba _rosOsoba;
        /// <summary>
        /// Creates the parent lazily from this object, but only when none is attached and
        /// IdRosOsoba is not the Defaults.DefaultInt sentinel. The private setter is used by the
        /// constructor that takes a RosOsoba.
        /// </summary>
        public RosOsoba RosOsoba
        {
            get
            {
                if ((_rosOsoba == null) &
                    (IdRosOsoba != Defaults.DefaultInt))
                {
                    _rosOsoba = new RosOsoba(this);
                }

                return _rosOsoba;
            }

            private set
            {
                _rosOsoba = value;
            }
        }

        #endregion

        #region private methods

        /// <summary>
        /// Copies one kzr_ros_osoba_agendy row into the properties. The two id columns go through
        /// Convert.ToInt32, which throws on DBNull; the other columns go through DAKonverze.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdRosOsobaAgendy = Convert.ToInt32(row["id_ros_osoba_agendy"]);
            IdRosOsoba = Convert.ToInt32(row["id_ros_osoba"]);
            KodAgendyZr = DAKonverze.ToString(row["kod_agendy_zr"]);
            KodOVM = DAKonverze.ToString(row["kod_ovm"]);
            ObchodniNazev = DAKonverze.ToString(row["obchodni_nazev"]);
            DatumVznikuOpravneni = DAKonverze.ToDateTime(row["datum_vzniku_opravneni"]);
            DatumZanikuOpravneni = DAKonverze.ToDateTime(row["datum_zaniku_opravneni"]);
            AdresaSidlaText = DAKonverze.ToString(row["adresa_sidla_text"]);
            AdresaSidlaKod = DAKonverze.ToInt32(row["adresa_sidla_kod"]);
        }

        /// <summary>
        /// Reads the row with the given id and fills this object from the first row returned. When
        /// no row matches, the properties keep their current values. Any failure inside is rethrown
        /// as a DataException that carries the id and the original exception.
        /// </summary>
        private void naplnit(int idRosOsobaAgendy)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
                {
                    // OleDb binds each ? by position, so the one parameter added below supplies
                    // the id.
                    selectCommand.CommandText =
                    @"Select * From kzr_ros_osoba_agendy Where id_ros_osoba_agendy = ?";
                    selectCommand.Parameters.Add("@idRosOsobaAgendy", OleDbType.Integer).Value = idRosOsobaAgendy;

                    DataTable dt = dataConnector.GetData(selectCommand);
                    if (dt.Rows.Count > 0)
                    {
                        naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_ros_osoba_agendy pro idRosOsobaAgendy = " + idRosOsobaAgendy.ToString(), ex);
            }
        }

        #endregion


        #region public methods

        public void Smazat()
        {
            SmazatDleID(IdRosOsobaAgendy);
        }

        /// <summary>
        /// Saves this object: while IdRosOsobaAgendy still holds the sentinel it inserts, otherwise
        /// it updates the row with that id. Both branches share the command from cmdOsobaAgendy and
        /// wrap any failure in a DataException.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

            using (OleDbCommand selectCommand = cmdOsobaAgendy(dataConnector, this))
            {
                if (IdRosOsobaAgendy == Defaults.DefaultInt)
                {
                    // INSERT
                    try
                    {
                        selectCommand.CommandText =
                        @"Insert Into kzr_ros_osoba_agendy (id_ros_osoba, kod_agendy_zr, kod_ovm, obchodni_nazev, datum_vzniku_opravneni, datum_zaniku_opravneni, adresa_sidla_text, adresa_sidla_kod) Values (?, ?, ?, ?, ?, ?, ?, ?)";

                        // The value from GetIdentity becomes this object's id, so a second Ulozit
                        // call takes the UPDATE branch instead of inserting again.
                        IdRosOsobaAgendy = dataConnector.GetIdentity(selectCommand);
                    }
                    catch (Exception ex)
                    {
                        throw new DataException("Chyba při vkládání dat do tabulky kzr_ros_osoba_agendy", ex);
                    }
                }
                else
                {
                    // UPDATE
                    try
                    {
                        // Appended after the eight shared parameters because it must fill the last
                        // ?, the one in the WHERE clause.
                        selectCommand.Parameters.Add("@idRosOsobaAgendy", OleDbType.Integer).Value = IdRosOsobaAgendy;
                        selectCommand.CommandText =
                        @"Update kzr_ros_osoba_agendy Set id_ros_osoba = ?, kod_agendy_zr = ?, kod_ovm = ?, obchodni_nazev = ?, datum_vzniku_opravneni = ?, datum_zaniku_opravneni = ?, adresa_sidla_text = ?, adresa_sidla_kod = ? Where id_ros_osoba_agendy = ?";

                        dataConnector.ExecuteNonQuery(selectCommand);
                    }
                    catch (Exception ex)
                    {
                        throw new DataException("Chyba při aktualizaci dat v tabulce kzr_ros_osoba_agendy", ex);
                    }
                }
            }

        }

        #endregion

        #region SQL

        /// <summary>
        /// Adds the eight shared values in the same order as the column lists of the INSERT and
        /// UPDATE statements, since OleDb matches them to ? by position. Reordering a line here
        /// without changing the SQL would put values into the wrong columns. Nullable dates, text
        /// and code become DBNull.Value when null.
        /// </summary>
        private OleDbCommand cmdOsobaAgendy(DataConnector dataConnector, RosOsobaAgendy osoba)
        {
            OleDbCommand cmdOsobaAgendy = dataConnector.GetNewCommand();

            cmdOsobaAgendy.CommandType = System.Data.CommandType.Text;

            cmdOsobaAgendy.Parameters.Add("@IdRosOsoba", OleDbType.Integer).Value = osoba.IdRosOsoba;
            cmdOsobaAgendy.Parameters.Add("@kodAgendyZr", OleDbType.VarChar, 15).Value = osoba.KodAgendyZr;
            cmdOsobaAgendy.Parameters.Add("@kodOVM", OleDbType.VarChar, 36).Value = osoba.KodOVM;
            cmdOsobaAgendy.Parameters.Add("@obchodniNazev", OleDbType.VarChar, 2000).Value = osoba.ObchodniNazev;
            cmdOsobaAgendy.Parameters.Add("@datumVznikuOpravneni", OleDbType.Date).Value = (object)osoba.DatumVznikuOpravneni ?? DBNull.Value;
            cmdOsobaAgendy.Parameters.Add("@datumZanikuOpravneni", OleDbType.Date).Value = (object)osoba.DatumZanikuOpravneni ?? DBNull.Value;
            cmdOsobaAgendy.Parameters.Add("@adresaSidlaText", OleDbType.VarChar, 1500).Value = (object)osoba.AdresaSidlaText ?? DBNull.Value;
            cmdOsobaAgendy.Parameters.Add("@adresaSidlaKod", OleDbType.Integer).Value = (object)osoba.AdresaSidlaKod ?? DBNull.Value;

            return cmdOsobaAgendy;
        }

        /// <summary>
        /// Deletes by id without needing a loaded object; a failure is rethrown as a DataException
        /// naming that id.
        /// </summary>
        public static void SmazatDleID(int idRosOsobaAgendy)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

                using (OleDbCommand deleteCommand = dataConnector.GetNewCommand())
                {
                    deleteCommand.CommandText =
                    @"Delete From kzr_ros_osoba_agendy Where id_ros_osoba_agendy = ?";
                    deleteCommand.Parameters.Add("@idRosOsobaAgendy", OleDbType.Integer).Value = idRosOsobaAgendy;

                    dataConnector.ExecuteNonQuery(deleteCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_ros_osoba_agendy pro IdRosOsobaAgendy = " + idRosOsobaAgendy.ToString(), ex);
            }
        }

        #endregion SQL


        /// <summary>
        /// Puts both ids on the sentinel that Ulozit reads as "not yet saved" and the RosOsoba
        /// getter reads as "no parent".
        /// </summary>
        private void initialize()
        {
            IdRosOsobaAgendy = Defaults.DefaultInt;
            IdRosOsoba = Defaults.DefaultInt;
        }

        internal RosOsobaAgendy(DataRow row)
        {
            initialize();
            naplnit(row);
        }

        /// <summary>
        /// Vytvoření agendy konkrétní osoby.
        /// </summary>
        /// <param name="osoba">Osoba, ke které se vytváří nová Agenda.</param>
        public RosOsobaAgendy(RosOsoba osoba)
        {
            initialize();
            // Attaching the parent after initialize makes IdRosOsoba report the parent's id, so
            // the new agenda is saved under that person.
            this.RosOsoba = osoba;
        }


    }
}
