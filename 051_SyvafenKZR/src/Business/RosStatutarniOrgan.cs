/*
 * Maps one row of the kzr_ros_statutarni_organ table in the REGISTRY store to an object and back.
 * An instance is built in one of three ways: loaded by id, filled from a DataRow
 * (RosStatutarniOrganSeznam does this), or created new for a RosOsoba. Each constructor first
 * calls initialize, so both ids start at DefaultInt. Ulozit inserts while IdRosStatutarniOrgan is
 * still DefaultInt and keeps the generated identity; otherwise it updates. The RobOsoba and
 * RosOsoba properties create their objects lazily from this record, and assigning them keeps
 * StatutarniOrganAifo and IdRosOsoba in step.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using static Syvafen.Core.Defaults;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Reprezentuje záznam statutárního orgánu z registru osob ROS.
    /// </summary>
    public class RosStatutarniOrgan
    {
        /// <summary>
        /// Cached person objects; each stays null until its property is first read or set.
        /// </summary>
        private RobOsoba _robOsoba = null;
        private RosOsoba _rosOsoba = null;
        /// <summary>
        /// Backing id used while no RosOsoba is loaded.
        /// </summary>
        private int _idRosOsoba;

        /// <summary>
        /// Identifikátor statutárního orgánu.
        /// </summary>
        public int IdRosStatutarniOrgan { get; set; }
        /// <summary>
        /// Identifikátor osoby.
        /// </summary>
        public int IdRosOsoba
        {
            get
            {
                // Once a RosOsoba is loaded, its id overrides the stored value, so the field is
                // refreshed from it on every read. The field, not the property, is read, so no
                // RosOsoba gets created here.
                if (_rosOsoba != null) _idRosOsoba = _rosOsoba.IdRosOsoba;
                return _idRosOsoba;
            }
            set
            {
                _idRosOsoba = value;
            }
        }
        /// <summary>
        /// Adresa v textové podobě.
        /// </summary>
        public String AdresaText { get; set; }
        /// <summary>
        /// Název v textové podobě.
        /// </summary>
        public String NazevText { get; set; }
        /// <summary>
        /// Identifikátor adresy.
        /// </summary>
        public int? AdresaKod { get; set; }
        /// <summary>
        /// Identifikační číslo statutárního orgánu.
        /// </summary>
        public int? StatutarniOrganIco { get; set; }
        /// <summary>
        /// Identifikátor statutárního orgánu.
        /// </summary>
        public Guid? StatutarniOrganAifo { get; set; }
        /// <summary>
        /// Statutární orgán.
        /// </summary>
        public RobOsoba RobOsoba
        {
            get
            {
                if (_robOsoba == null)
                {
                    // Without an AIFO there is no person to build, so the getter returns null and
                    // tries again on the next read.
                    if (StatutarniOrganAifo.HasValue)
                        _robOsoba = new RobOsoba(this);
                }

                return _robOsoba;
            }
            set
            {
                _robOsoba = value;

                // Keeps the AIFO column in step with the assigned person; assigning null clears
                // it, so Ulozit then writes DBNull.
                if (value != null)
                    StatutarniOrganAifo = value.Aifo;
                else
                    StatutarniOrganAifo = null;
            }
        }
        /// <summary>
        /// Osoba.
        /// </summary>
        public RosOsoba RosOsoba
        {
            get
            {
                // Unlike RobOsoba, this always creates an object when none is cached, passing this
                // record to its constructor.
                if (_rosOsoba == null)
                {
                    _rosOsoba = new RosOsoba(this);
                }

                return _rosOsoba; 
            }
            private set
            {
                _rosOsoba = value;
                // Copies the person's id so that IdRosOsoba and the saved id_ros_osoba match the
                // assigned person.
                IdRosOsoba = value.IdRosOsoba;
            }
        }

        private void naplnit(DataRow row)
        {
            // Both id columns are read with .Value, so a NULL in either throws
            // InvalidOperationException; the remaining properties stay null where their column is
            // NULL.
            IdRosStatutarniOrgan = DAKonverze.ToInt32(row, "id_ros_statutarni_organ").Value;
            IdRosOsoba = DAKonverze.ToInt32(row, "id_ros_osoba").Value;
            AdresaText = DAKonverze.ToString(row["adresa_text"]);
            NazevText = DAKonverze.ToString(row["nazev_text"]);
            StatutarniOrganIco = DAKonverze.ToInt32(row, "statutarni_organ_ico");
            StatutarniOrganAifo = DAKonverze.ToGUID(row, "statutarni_organ_aifo");
            AdresaKod = DAKonverze.ToInt32(row, "adresa_kod");
        }

        private void naplnit(int idRosStatutarniOrgan)
        {
            try
            {
                DataConnector data = DataConnector.GetInstance(SQLConfig.enUloziste.REGISTRY);
                using (OleDbCommand cmd = data.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_ros_statutarni_organ Where id_ros_statutarni_organ = ?";
                    cmd.Parameters.Add("@idRosStatutarniOrgan", OleDbType.Integer).Value = idRosStatutarniOrgan;

                    DataTable dt = data.GetData(cmd);

                    // If no row matches, nothing is filled and both ids keep the DefaultInt set by
                    // initialize, so a following Ulozit inserts a new row.
                    if (dt.Rows.Count > 0)
                    {
                        naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure, including one in the query itself, is rethrown as DataException
                // with the requested id in the message.
                throw new DataException("Chyba při načítání dat z tabulky kzr_ros_statutarni_organ pro id_ros_statutarni_organ = " + idRosStatutarniOrgan, ex);
            }
        }

        /// <summary>
        /// Smaže záznam z databáze.
        /// </summary>
        public void Smazat()
        {
            SmazatDleID(IdRosStatutarniOrgan);
        }

        /// <summary>
        /// Uloží záznam do databáze.
        /// </summary>
        public void Ulozit()
        {
            DataConnector data = DataConnector.GetInstance(SQLConfig.enUloziste.REGISTRY);
            using (OleDbCommand cmd = cmdStatutarniOrgan(data))
            {
                // DefaultInt marks a record not yet stored; for example, a record built from a
                // RosOsoba keeps it until its first save.
                if (IdRosStatutarniOrgan == DefaultInt)
                {
                    try
                    {
                        cmd.CommandText =
                                "Insert Into kzr_ros_statutarni_organ (id_ros_osoba, adresa_text, nazev_text, " +
                                "statutarni_organ_ico, statutarni_organ_aifo, adresa_kod) Values (?, ?, ?, ?, ?, ?)";

                        // GetIdentity runs the insert and returns the new id, which is stored
                        // here, so a second Ulozit call updates instead of inserting again.
                        IdRosStatutarniOrgan = data.GetIdentity(cmd);
                    }
                    catch (Exception ex)
                    {
                        throw new DataException("Chyba při vkládání dat do tabulky kzr_ros_statutarni_organ", ex);
                    }
                }
                else
                {
                    try
                    {
                        // OleDb binds ? placeholders by position. The six value parameters come
                        // from cmdStatutarniOrgan, and the id is added last to match the final ?
                        // in the Where clause.
                        cmd.Parameters.Add("@idRosStatutarniOrgan", OleDbType.Integer).Value = IdRosStatutarniOrgan;

                        cmd.CommandText =
                            "Update kzr_ros_statutarni_organ Set id_ros_osoba = ?, adresa_text = ?, nazev_text = ?, " +
                            "statutarni_organ_ico = ?, statutarni_organ_aifo = ?, adresa_kod = ? " +
                            "Where id_ros_statutarni_organ = ?";

                        data.ExecuteNonQuery(cmd);
                    }
                    catch (Exception ex)
                    {
                        throw new DataException("Chyba při aktualizaci dat v tabulce kzr_ros_statutarni_organ", ex);
                    }
                }
            }
        }

        /// <summary>
        /// Builds a command holding the six column values in the order both the Insert and the
        /// Update list them, with null properties sent as DBNull.Value. The caller owns and
        /// disposes the command.
        /// </summary>
        private OleDbCommand cmdStatutarniOrgan(DataConnector dataConnector)
        {
            OleDbCommand cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = IdRosOsoba;
            cmd.Parameters.Add("@adresaText", OleDbType.VarChar, 1500).Value = (object)AdresaText ?? DBNull.Value;
            cmd.Parameters.Add("@nazevText", OleDbType.VarChar, 2000).Value = (object)NazevText ?? DBNull.Value;
            cmd.Parameters.Add("@statutarniOrganIco", OleDbType.Numeric, 10).Value = (object)StatutarniOrganIco ?? DBNull.Value;
            cmd.Parameters.Add("@statutarniOrganAifo", OleDbType.Guid).Value = (object)StatutarniOrganAifo ?? DBNull.Value;
            cmd.Parameters.Add("@adresaKod", OleDbType.Integer).Value = (object)AdresaKod ?? DBNull.Value;

            return cmd;
        }

        /// <summary>
        /// Smaže záznam z databáze dle identifikátoru statutárního orgánu.
        /// </summary>
        /// <param name="idRosStatutarniOrgan">Identifikátor statutárního orgánu.</param>
        public static void SmazatDleID(int idRosStatutarniOrgan)
        {
            // Static, so a row can be deleted by id without loading it first; an id with no row
            // simply matches nothing in the Delete.
            try
            {
                DataConnector data = DataConnector.GetInstance(SQLConfig.enUloziste.REGISTRY);
                using (OleDbCommand cmd = data.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_ros_statutarni_organ Where id_ros_statutarni_organ = ?";
                    cmd.Parameters.Add("@idRosStatutarniOrgan", OleDbType.Integer).Value = idRosStatutarniOrgan;
                    data.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_ros_statutarni_organ pro id_ros_statutarni_organ = " + idRosStatutarniOrgan, ex);
            }
        }

        /// <summary>
        /// Resets both ids to DefaultInt. Every constructor calls this first, so the id of a record
        /// not found or not yet saved reads as DefaultInt.
        /// </summary>
        private void initialize()
        {
            IdRosStatutarniOrgan = DefaultInt;
            IdRosOsoba = DefaultInt;
        }

        /// <summary>
        /// Vytvoří novou entitu statutárního orgánu pro existující záznam z datábáze.
        /// </summary>
        /// <param name="idRosStatutarniOrgan">Identifikátor statutárního orgánu.</param>
        public RosStatutarniOrgan(int idRosStatutarniOrgan)
        {
            this.initialize();
            this.naplnit(idRosStatutarniOrgan);
        }

        /// <summary>
        /// Vytvoří novou entitu statutárního orgánu z DataRow.
        /// </summary>
        internal RosStatutarniOrgan(DataRow row)
        {
            this.initialize();
            this.naplnit(row);
        }

        /// <summary>
        /// Vytvoří novou entitu statutárního orgánu pro osobu.
        /// </summary>
        /// <param name="osoba">Osoba.</param>
        public RosStatutarniOrgan(RosOsoba osoba)
        {
            this.initialize();
            // Goes through the private setter so that IdRosOsoba is taken from the person at once.
            this.RosOsoba = osoba;
        }
    }
}
