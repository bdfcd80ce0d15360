/*
 * Maps one kzr_ros_provozovna row, a premises tied to a parent RosOsoba, to an object that loads,
 * inserts, updates and deletes it through the IDM DataConnector. Instances are made from a
 * DataRow, which the list class does, or for a person, in which case the first existing row for
 * that person is loaded. initialize puts the ids on Defaults.DefaultInt, and Ulozit uses that
 * sentinel to choose INSERT or UPDATE with the shared parameters from cmdProvozovna. IdRosOsoba
 * follows the attached parent, so the parent's current id is written on save.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core;
using Syvafen.KZR.Business;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    public class RosProvozovna
    {

        #region public properties

        public int IdRosProvozovna { get; set; }

        private int _idRosOsoba = Defaults.DefaultInt;
        public int IdRosOsoba
        {
            // With a parent attached, each read copies the parent's id into the field, so a parent
            // id assigned later is picked up. Without a parent, the stored value is returned.
            get
            {
                if (_rosOsoba != null)
                {
                    _idRosOsoba = _rosOsoba.IdRosOsoba;
                }

                return _idRosOsoba;
            }

            private set
            {
                _idRosOsoba = value;
            }
        }

        public int? AdresaKod { get; set; }

        public string AdresaText { get; set; }

        public decimal? Icp { get; set; }

        public DateTime? DatumZahajeniCinnosti { get; set; }

        public DateTime? DatumUkonceniCinnosti { get; set; }

        private RnAdresniMisto _adresa;

        public RnAdresniMisto Adresa
        {
            // Built lazily from AdresaKod and cached; a null code gives null. The setter keeps
            // AdresaKod in step with the assigned address, but editing AdresaKod directly leaves a
            // cached address as it is.
            get
            {
                if (_adresa == null)
                {
                    if (AdresaKod != null)
                    {
                        _adresa = new RnAdresniMisto(this);
                    }
                }

                return _adresa;
            }

            set
            {
                _adresa = value;

                if (value != null)
                {
                    AdresaKod = value.Kod;
                }
                else
                {
                    AdresaKod = null;
                }
            }
        }



        private RosOsoba _rosOsoba;

        public RosOsoba RosOsoba
        {
            // Creates the parent from this object only when none is attached and IdRosOsoba is not
            // the sentinel. The private setter is used by the public constructor.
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
        /// Copies one kzr_ros_provozovna row into the properties. The two ids use Convert.ToInt32,
        /// which throws on DBNull, while the nullable columns go through DAKonverze.
        /// </summary>
        private void Naplnit(DataRow row)
        {
            IdRosProvozovna = Convert.ToInt32(row["id_ros_provozovna"]);
            IdRosOsoba = Convert.ToInt32(row["id_ros_osoba"]);
            AdresaKod = DAKonverze.ToInt32(row["adresa_kod"]);
            AdresaText = DAKonverze.ToString(row["adresa_text"]);
            Icp = DAKonverze.ToDecimal(row["icp"]);
            DatumZahajeniCinnosti = DAKonverze.ToDateTime(row["datum_zahajeni_cinnosti"]);
            DatumUkonceniCinnosti = DAKonverze.ToDateTime(row["datum_ukonceni_cinnosti"]);

        }

        /// <summary>
        /// Reads by the premises id, fills from the first row found and leaves the properties
        /// unchanged when none matches. Failures are rethrown as a DataException with the id.
        /// </summary>
        private void Naplnit(int idRosProvozovna)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
                {
                    selectCommand.CommandText =
                    @"Select * From kzr_ros_provozovna Where id_ros_provozovna = ?";
                    selectCommand.Parameters.Add("@idRosProvozovna", OleDbType.Integer).Value = idRosProvozovna;

                    DataTable dt = dataConnector.GetData(selectCommand);
                    if (dt.Rows.Count > 0)
                    {
                        Naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_ros_provozovna pro id_ros_provozovna = " + idRosProvozovna.ToString(), ex);
            }
        }




        /// <summary>
        /// Looks up by the owning person instead of the premises id. If a person has several rows,
        /// only the first returned is loaded. Errors are not wrapped here.
        /// </summary>
        private void NaplnitDleIdRosOsoba(int idRosOsoba)
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

            using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
            {
                selectCommand.CommandText =
                @"Select * From kzr_ros_provozovna Where id_ros_osoba = ?";
                // Bound by position to the only ?, so it carries the person id whatever its name
                // says.
                selectCommand.Parameters.Add("@idRosProvozovna", OleDbType.Integer).Value = idRosOsoba;

                DataTable dt = dataConnector.GetData(selectCommand);
                if (dt.Rows.Count > 0)
                {
                    Naplnit(dt.Rows[0]);
                }
            }
        }

        #endregion

        #region public methods

        public void Smazat()
        {
            SmazatDleID(IdRosProvozovna);
        }

        /// <summary>
        /// Inserts while IdRosProvozovna is the sentinel, otherwise updates the row with that id.
        /// Failures in either branch are wrapped in a DataException.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

            using (OleDbCommand selectCommand = cmdProvozovna(dataConnector, this))
            {
                if (IdRosProvozovna == Defaults.DefaultInt)
                {
                    // INSERT
                    try
                    {
                        selectCommand.CommandText =
                        @"Insert Into kzr_ros_provozovna (id_ros_osoba, adresa_kod, adresa_text, icp,datum_zahajeni_cinnosti, datum_ukonceni_cinnosti) Values (?, ?, ?, ?, ?, ?)";

                        // The returned identity becomes the id, so a later save updates this row
                        // instead of inserting another.
                        IdRosProvozovna = dataConnector.GetIdentity(selectCommand);
                    }
                    catch (Exception ex)
                    {
                        throw new DataException("Chyba při vkládání dat do tabulky kzr_ros_provozovna", ex);
                    }
                }
                else
                {
                    // UPDATE
                    try
                    {
                        // Added after the six shared values so it fills the final ?, the one in
                        // the WHERE clause.
                        selectCommand.Parameters.Add("@idRosProvozovna", OleDbType.Integer).Value = IdRosProvozovna;
                        selectCommand.CommandText =
                        @"Update kzr_ros_provozovna Set id_ros_osoba = ?, adresa_kod = ?, adresa_text = ?, icp = ?, datum_zahajeni_cinnosti = ?, datum_ukonceni_cinnosti = ? Where id_ros_provozovna = ?";

                        dataConnector.ExecuteNonQuery(selectCommand);
                    }
                    catch (Exception ex)
                    {
                        throw new DataException("Chyba při aktualizaci dat v tabulce kzr_ros_provozovna", ex);
                    }
                }
            }
        }

        #endregion

        #region SQL

        /// <summary>
        /// Adds the six shared values in the order of the INSERT and UPDATE column lists, since
        /// OleDb binds each ? by position. Any null nullable value is sent as DBNull.Value.
        /// </summary>
        private OleDbCommand cmdProvozovna(DataConnector dataConnector, RosProvozovna provozovna)
        {
            OleDbCommand cmdProvozovna = dataConnector.GetNewCommand();

            cmdProvozovna.CommandType = System.Data.CommandType.Text;

            cmdProvozovna.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = provozovna.IdRosOsoba;
            cmdProvozovna.Parameters.Add("@AdresaKod", OleDbType.Integer).Value = (object)provozovna.AdresaKod ?? DBNull.Value;
            cmdProvozovna.Parameters.Add("@adresaText", OleDbType.VarChar, 1500).Value = (object)provozovna.AdresaText ?? DBNull.Value;
            cmdProvozovna.Parameters.Add("@icp", OleDbType.Numeric, 10).Value = (object)provozovna.Icp ?? DBNull.Value;
            cmdProvozovna.Parameters.Add("@datumZahajeniCinnosti", OleDbType.Date).Value = (object)provozovna.DatumZahajeniCinnosti ?? DBNull.Value;
            cmdProvozovna.Parameters.Add("@datumUkonceniCinnosti", OleDbType.Date).Value = (object)provozovna.DatumUkonceniCinnosti ?? DBNull.Value;
            return cmdProvozovna;
        }

        /// <summary>
        /// Deletes by id without a loaded object; a failure is rethrown as a DataException naming
        /// the id.
        /// </summary>
        public static void SmazatDleID(int idRosProvozovna)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

                using (OleDbCommand deleteCommand = dataConnector.GetNewCommand())
                {
                    deleteCommand.CommandText =
                    @"Delete From kzr_ros_provozovna Where id_ros_provozovna = ?";
                    deleteCommand.Parameters.Add("@idRosProvozovna", OleDbType.Integer).Value = idRosProvozovna;

                    dataConnector.ExecuteNonQuery(deleteCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_ros_provozovna pro IdRosProvozovna = " + idRosProvozovna.ToString(), ex);
            }
        }

        #endregion SQL

        /// <summary>
        /// Resets both ids to the sentinel that Ulozit and the RosOsoba getter test for.
        /// </summary>
        private void initialize()
        {
            IdRosProvozovna = Defaults.DefaultInt;
            IdRosOsoba = Defaults.DefaultInt;
        }

        internal RosProvozovna(DataRow row)
        {
            initialize();
            Naplnit(row);
        }

        /// <summary>
        /// Vytvoření provozovny ke konkrétní osobě. Pokud provozovna již existuje, budou data načtena
        /// </summary>
        /// <param name="osoba">Osoba, ke které se vytváří nová provozovna.</param>
        public RosProvozovna(RosOsoba osoba)
        {
            initialize();
            // When the person has no row, the ids stay on the sentinel and the first Ulozit
            // inserts. Attaching the parent afterwards makes IdRosOsoba follow it.
            NaplnitDleIdRosOsoba(osoba.IdRosOsoba);
            this.RosOsoba = osoba;
        }
    }
}
