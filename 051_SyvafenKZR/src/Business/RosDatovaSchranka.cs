/*
 * Represents one data box record, Idds plus TypNazevDs, linked to a RosOsoba and stored in
 * kzr_ros_datova_schranka of the AIS_ROS store. A record is built from a DataRow, read by its key,
 * or created for an owner person. Ulozit inserts it while IdRosDatovaSchranka still holds
 * Defaults.DefaultInt and updates it otherwise. The owner link is kept both as an id and as an
 * object, and the object, when present, decides the id written to the database.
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
    /// Datové schránky fyzických osob základních registrů
    /// </summary>
	public sealed class RosDatovaSchranka
	{
		#region Properties

        public int IdRosDatovaSchranka { get; set; }
        private int _idRosOsoba = Defaults.DefaultInt;
		/// <summary>
		/// When an owner object is attached, its current id wins and is copied into the field, so a
		/// box created for a person that is saved afterwards still gets that person's new key when
		/// the box is saved.
		/// </summary>
		public int IdRosOsoba
		{
			get
			{
                if (_rosOsoba != null)
                    _idRosOsoba = _rosOsoba.IdRosOsoba;
                return _idRosOsoba;
			}
            set { _idRosOsoba = value; }
		}
        public string Idds { get; set; }
        public string TypNazevDs { get; set; }

		private RosOsoba _rosOsoba;
        public RosOsoba RosOsoba
        {
            get
            {
                // The owner is loaded lazily, only when no object is attached and a key is known;
                // with neither, the getter returns null.
                if (_rosOsoba == null & IdRosOsoba != Defaults.DefaultInt)
                    _rosOsoba = new RosOsoba(this);

                return _rosOsoba;
            }
            private set
            {
                _rosOsoba = value;
            }
        }		

		#endregion

		#region ConstantsAndDatamembers
		#endregion

		#region PrivatedMethods

		private void Naplnit(DataRow Row)
		{
            IdRosDatovaSchranka = Convert.ToInt32(Row["id_ros_datova_schranka"]);
			IdRosOsoba = Convert.ToInt32(Row["id_ros_osoba"]);
			TypNazevDs = DAKonverze.ToString(Row["typ_nazev_ds"]);
			Idds = DAKonverze.ToString(Row["idds"]);
		}

        /// <summary>
        /// Reads one row by key and fills the properties from it; if no row matches they stay as
        /// they were, and any failure is rethrown as DataException with the key.
        /// </summary>
        private void Naplnit(int IdRosDatovaSchranka)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.AIS_ROS);
                using (OleDbCommand command = dataConnector.GetNewCommand())
                {
                    command.CommandText = "Select * From kzr_ros_datova_schranka Where id_ros_datova_schranka = ?";
                    command.Parameters.Add("@idRosDatovaSchranka", OleDbType.Integer).Value = IdRosDatovaSchranka;

                    DataTable dataTable = dataConnector.GetData(command);

                    if (dataTable.Rows.Count > 0)
                    {
                        Naplnit(dataTable.Rows[0]);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání dat z tabulky kzr_ros_datova_schranka pro id_ros_datova_schranka = " + IdRosDatovaSchranka.ToString(), ex);
            }
        }
		#endregion

		#region PublicMethods


		public void Smazat()
		{
			RosDatovaSchranka.SmazatDleID(this.IdRosDatovaSchranka);
		}
		
		public void Ulozit()
		{
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.AIS_ROS);
			using (OleDbCommand command = cmdDatovaSchranka(dataConnector, this))
			{
				// Insert stores the key returned by GetIdentity; unlike RobOsoba.Ulozit, no
				// transaction is begun here.
				if (this.IdRosDatovaSchranka == Defaults.DefaultInt)
				{
					// Insert
					try
					{
						command.CommandText = "Insert Into kzr_ros_datova_schranka (id_ros_osoba, typ_nazev_ds, idds) Values (?, ?, ?)";
						IdRosDatovaSchranka = dataConnector.GetIdentity(command);
					}
					catch (Exception ex)
					{
						throw new DataException("Chyba při vkládání dat do tabulky kzr_ros_datova_schranka", ex);
					}
				}
				else
				{
					// Update
					try
					{
						// The key goes last, after the three field parameters, so it binds to the
						// Where placeholder by position.
						command.Parameters.Add("@idRosDatovaSchranka", OleDbType.Integer).Value = IdRosDatovaSchranka;
						command.CommandText = "Update kzr_ros_datova_schranka Set id_ros_osoba = ?, typ_nazev_ds = ?, idds = ? Where id_ros_datova_schranka = ?";
						dataConnector.ExecuteNonQuery(command);
					}
					catch (Exception ex)
					{
						throw new DataException("Chyba při aktualizaci dat v tabulce kzr_ros_datova_schranka", ex);
					}
				}
			}
		}
		
		private OleDbCommand cmdDatovaSchranka(DataConnector dataConnector, RosDatovaSchranka datovaSchranka)
		{
			OleDbCommand command = dataConnector.GetNewCommand();
			command.CommandType = CommandType.Text;

			// Parameter order matches the column order of both the INSERT and the UPDATE in
			// Ulozit; IdRosOsoba is read through the property, so an attached owner's key is used.
			command.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = datovaSchranka.IdRosOsoba;
			command.Parameters.Add("@typNazevDs", OleDbType.VarChar, 50).Value = datovaSchranka.TypNazevDs;
			command.Parameters.Add("@idds", OleDbType.VarChar, 7).Value = datovaSchranka.Idds;

			return command;
		}
		

		#endregion

		#region StaticMethods


		/// <summary>
		/// Deletes one row by key and wraps any failure in DataException carrying the key.
		/// </summary>
		public static void SmazatDleID(int idRosDatovaSchranka)
		{
			try
			{
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.AIS_ROS);
                using (OleDbCommand command = dataConnector.GetNewCommand())
				{
					command.CommandText = "Delete From kzr_ros_datova_schranka Where id_ros_datova_schranka = ?";
					command.Parameters.Add("@idRosDatovaSchranka", OleDbType.Integer).Value = idRosDatovaSchranka;
					dataConnector.ExecuteNonQuery(command);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky kzr_ros_datova_schranka pro IdRosDatovaSchranka = " + idRosDatovaSchranka.ToString(), ex);
			}
		}
		

		#endregion

		#region LogicalMethods
		#endregion

		#region Constructurs

        private void initialize()
        {
            this.IdRosDatovaSchranka = Defaults.DefaultInt;
        }

        internal RosDatovaSchranka(DataRow row)
        {
            initialize();
            Naplnit(row);
        }

        /// <summary>
        /// A box made for an owner starts with the default key, so its first Ulozit inserts it.
        /// </summary>
        internal RosDatovaSchranka(RosOsoba osoba)
        {
            initialize();
            this.RosOsoba = osoba;
        }

		#endregion
	}
}
