/*
 * Maps the kzr_ros_podnikatel row of a parent RosOsoba to an object that loads, saves and deletes
 * it through the IDM DataConnector. The internal constructors either look the row up by the
 * parent's id or take a DataRow, after initialize has put the ids on Defaults.DefaultInt. Ulozit
 * checks IsEmpty first. A non-empty object is inserted or updated depending on whether
 * IdRosPodnikatel still holds the sentinel. An empty one deletes any row it had saved and returns
 * to the sentinel. The linked person and address are built lazily from JmenoAifo and AdresaKod.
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
    public class RosPodnikatel
    {
        #region public properties

        public int IdRosPodnikatel { get; set; }

        private int _idRosOsoba;
        /// <summary>
        /// Natahovany / ukladany pouze na uroven RosOsoba. Nebude mozne pro RosOsoba pouzit jako filtr.
        /// </summary>
        public int IdRosOsoba
        {
            // Each read takes the attached parent's id when there is one, so an id the parent
            // receives later is what gets saved. The private setter means only loading and
            // initialize set the field.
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


        public Guid? JmenoAifo { get; set; }
        public string AdresaText { get; set; }
        public int? AdresaKod { get; set; }

        public string JmenoText { get; set; }

        private RobOsoba _robOsoba;
        public RobOsoba RobOsoba
        {
            // Builds the RobOsoba lazily from this object only when JmenoAifo is set, and caches
            // it. Assigning a RobOsoba copies its Aifo into JmenoAifo, and null clears it.
            // Changing JmenoAifo directly does not replace a cached RobOsoba.
            get
            {
                if (_robOsoba == null)
                {
                    if (JmenoAifo != null)
                    {
                        _robOsoba = new RobOsoba(this);
                    }
                }

                return _robOsoba;
            }

            set
            {
                _robOsoba = value;

                if (value != null)
                {
                    JmenoAifo = value.Aifo;
                }
                else
                {
                    JmenoAifo = null;
                }
            }
        }

        private RnAdresniMisto _adresa;
        public RnAdresniMisto AdresaSidla
        {
            // Built lazily from AdresaKod and cached. The setter keeps AdresaKod equal to the
            // address's Kod, or null when the address is null.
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
            get
            {
                // Unlike the other classes here, && skips the IdRosOsoba read when a parent is
                // already cached.
                if ((_rosOsoba == null) && (IdRosOsoba != Defaults.DefaultInt))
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


        // Urci zda ma byt objekt RosPodnikatel ulozen do databaze
        public bool IsEmpty
        {
            // True only when JmenoAifo, JmenoText, AdresaKod and AdresaText are all empty, with
            // whitespace-only text counted as empty; the ids are not looked at. Example: JmenoText
            // of two spaces with the other three null gives true, so Ulozit takes the delete path
            // instead of saving.
            get
            {
                bool result = false;
                //(okrem RosOsoba - cize napr. jen nazov, okres a ico) - nemusi byt v db
                if ((JmenoAifo == null) && (string.IsNullOrWhiteSpace(JmenoText)) && (AdresaKod == null) && (string.IsNullOrWhiteSpace(AdresaText)))
                {
                    result = true;
                }
                return result;
            }
        }

        #endregion


        #region private methods

        /// <summary>
        /// Fills the properties from one kzr_ros_podnikatel row. The two ids are unwrapped with
        /// .Value and rely on the row carrying both.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdRosPodnikatel = DAKonverze.ToInt32(row, "id_ros_podnikatel").Value;
            IdRosOsoba = DAKonverze.ToInt32(row, "id_ros_osoba").Value;
            JmenoAifo = DAKonverze.ToGUID(row, "jmeno_aifo");
            JmenoText = DAKonverze.ToString(row["jmeno_text"]);
            AdresaText = DAKonverze.ToString(row["adresa_text"]);
            AdresaKod = DAKonverze.ToInt32(row["adresa_kod"]);

        }

        /// <summary>
        /// Skips the query when the id is the sentinel, so an unsaved parent leaves the object
        /// empty. Otherwise it fills from the first matching row and wraps any failure in a
        /// DataException with the id.
        /// </summary>
        private void naplnit(int idRosOsoba)
        {
            try
            {
                if (idRosOsoba != Defaults.DefaultInt)
                {
                    DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                    using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
                    {
                        selectCommand.CommandText =
                        @"Select * From kzr_ros_podnikatel Where id_ros_osoba = ?";
                        selectCommand.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

                        DataTable dt = dataConnector.GetData(selectCommand);
                        if (dt.Rows.Count > 0)
                        {
                            naplnit(dt.Rows[0]);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_ros_podnikatel pro id_ros_osoba = " + idRosOsoba.ToString(), ex);
            }
        }
        #endregion

        #region public methods

        public void Smazat()
        {
            SmazatDleID(IdRosPodnikatel);
        }

        /// <summary>
        /// A non-empty object is written by INSERT or UPDATE, chosen by whether IdRosPodnikatel is
        /// still the sentinel.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

            if (!IsEmpty)
            {
                using (OleDbCommand selectCommand = cmdPodnikatel(dataConnector))
                {
                    if (IdRosPodnikatel == Defaults.DefaultInt)
                    {
                        // INSERT
                        try
                        {
                            selectCommand.CommandText =
                            @"Insert Into kzr_ros_podnikatel (id_ros_osoba, jmeno_aifo, jmeno_text, adresa_text, adresa_kod) Values (?, ?, ?, ?, ?)";

                            // Storing the returned identity makes the next save an UPDATE of this
                            // row.
                            IdRosPodnikatel = dataConnector.GetIdentity(selectCommand);
                        }
                        catch (Exception ex)
                        {
                            throw new DataException("Chyba při vkládání dat do tabulky kzr_ros_Podnikatel", ex);
                        }
                    }
                    else
                    {
                        // UPDATE
                        try
                        {

                            // Appended last so it fills the ? in the WHERE clause, after the five
                            // shared values.
                            selectCommand.Parameters.Add("@idRosPodnikatel", OleDbType.Integer).Value = IdRosPodnikatel;

                            selectCommand.CommandText =
                            @"Update kzr_ros_podnikatel Set id_ros_osoba = ?, jmeno_aifo = ?, jmeno_text = ?, adresa_text = ?, adresa_kod = ? Where id_ros_podnikatel = ?";

                            dataConnector.ExecuteNonQuery(selectCommand);
                        }
                        catch (Exception ex)
                        {
                            throw new DataException("Chyba při aktualizaci dat v tabulce kzr_ros_podnikatel", ex);
                        }
                    }
                }
            }
            else
            {
                // An object that was saved and has since been emptied gets its row deleted and its
                // id reset to the sentinel, so saving it with data again inserts a new row. An
                // empty object that was never saved does nothing.
                if (IdRosPodnikatel != Defaults.DefaultInt)
                {
                    OleDbCommand deleteCommand = dataConnector.GetNewCommand();
                    deleteCommand.CommandText = @"Delete From kzr_ros_podnikatel Where id_ros_podnikatel = ?";
                    deleteCommand.Parameters.Add("@idRosPodnikatel", OleDbType.Integer).Value = IdRosPodnikatel;
                    deleteCommand.ExecuteNonQuery();
                    IdRosPodnikatel = Defaults.DefaultInt;
                }
            }

        }

        #endregion

        #region SQL

        /// <summary>
        /// Adds the five shared values in the order of the INSERT and UPDATE column lists, because
        /// OleDb fills each ? by position. Null values become DBNull.Value.
        /// </summary>
        private OleDbCommand cmdPodnikatel(DataConnector dataConnector)
        {
            OleDbCommand cmdPodnikatel = dataConnector.GetNewCommand();

            cmdPodnikatel.CommandType = System.Data.CommandType.Text;

            cmdPodnikatel.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = IdRosOsoba;
            cmdPodnikatel.Parameters.Add("@jmenoAifo", OleDbType.Guid).Value = (object)JmenoAifo ?? DBNull.Value;
            cmdPodnikatel.Parameters.Add("@jmenoText", OleDbType.VarChar, 2000).Value = (object)JmenoText ?? DBNull.Value;
            cmdPodnikatel.Parameters.Add("@adresaText", OleDbType.VarChar, 1500).Value = (object)AdresaText ?? DBNull.Value;
            cmdPodnikatel.Parameters.Add("@adresaKod", OleDbType.Integer).Value = (object)AdresaKod ?? DBNull.Value;

            return cmdPodnikatel;
        }


        /// <summary>
        /// Deletes by id without a loaded object; a failure becomes a DataException naming the id.
        /// </summary>
        public static void SmazatDleID(int idRosPodnikatel)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

                using (OleDbCommand deleteCommand = dataConnector.GetNewCommand())
                {
                    deleteCommand.CommandText =
                    @"Delete From kzr_ros_podnikatel Where id_ros_podnikatel = ?";
                    deleteCommand.Parameters.Add("@idRosPodnikatel", OleDbType.Integer).Value = idRosPodnikatel;

                    dataConnector.ExecuteNonQuery(deleteCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_ros_podnikatel pro IdRosPodnikatel = " + idRosPodnikatel.ToString(), ex);
            }
        }

        #endregion

        /// <summary>
        /// Sets the sentinel ids that Ulozit, naplnit(int) and the RosOsoba getter test for.
        /// </summary>
        private void initialize()
        {
            IdRosPodnikatel = Defaults.DefaultInt;
            IdRosOsoba = Defaults.DefaultInt;
        }
        /// <summary>
        /// Loads by the parent's id before attaching the parent, and then attaches it so IdRosOsoba
        /// follows the parent from then on. If no row exists, the ids stay on the sentinel and the
        /// first Ulozit with data inserts.
        /// </summary>
        internal RosPodnikatel(RosOsoba rosOsoba)
        {
            initialize();
            naplnit(rosOsoba.IdRosOsoba);
            this.RosOsoba = rosOsoba;
        }

        /// <summary>
        /// Used by RosPodnikatelSeznam, which fills the object from a row already read.
        /// </summary>
        internal RosPodnikatel(DataRow row)
        {
            initialize();
            naplnit(row);
        }
    }
}
