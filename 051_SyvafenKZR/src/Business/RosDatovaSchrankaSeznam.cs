/*
 * Loads all data boxes of one person from kzr_ros_datova_schranka in the AIS_ROS store, building
 * one RosDatovaSchranka per row. The query runs in the constructor, so the list is filled on
 * creation; no matching row gives an empty list.
 */
using System.Collections.Generic;
using Syvafen.Core.Data;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Datové schránky ve smyslu základních registrů
	/// </summary>
	public sealed class RosDatovaSchrankaSeznam : List<RosDatovaSchranka>
	{
		#region PrivatedMethods

		private void Naplnit(int IdRosOsoba)
		{
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.AIS_ROS);
			using (OleDbCommand command = dataConnector.GetNewCommand())
			{
				command.CommandText = "Select * From kzr_ros_datova_schranka Where id_ros_osoba = ?";
				command.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = IdRosOsoba;

				DataTable dataTable = dataConnector.GetData(command);

				foreach (DataRow item in dataTable.Rows)
				{
					this.Add(new RosDatovaSchranka(item));
				}
			}
		}
		#endregion

		#region PublicMethods
		#endregion

		#region StaticMethods
		#endregion

		#region Constructors
		/// <summary>
		/// The person's IdRosOsoba is read once here; later changes to the person do not refill the
		/// list.
		/// </summary>
		public RosDatovaSchrankaSeznam(RosOsoba rosOsoba)
		{
			this.Naplnit(rosOsoba.IdRosOsoba);
		}
		#endregion
	}
}
