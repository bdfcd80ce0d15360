/*
 * Loads into a list every kzr_ros_statutarni_organ row whose id_ros_osoba matches the given
 * person, building each item through the DataRow constructor of RosStatutarniOrgan. The list is
 * filled once, in the constructor, and stays empty when no rows match.
 */
using System.Collections.Generic;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Reprezentuje sbírku statutárních orgánů z registru osob ROS.
    /// </summary>
    public class RosStatutarniOrganSeznam : List<RosStatutarniOrgan>
    {
        private void Naplnit(int idRosOsoba)
        {
            DataConnector data = DataConnector.GetInstance(SQLConfig.enUloziste.REGISTRY);
            using (OleDbCommand cmd = data.GetNewCommand())
            {
                cmd.CommandText = "Select * From kzr_ros_statutarni_organ Where id_ros_osoba = ?";
                cmd.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

                var dt = data.GetData(cmd);

                foreach (System.Data.DataRow row in dt.Rows)
                {
                    this.Add(new RosStatutarniOrgan(row));
                }
            }
        }

        /// <summary>
        /// Vytvoří novou entitu na základě osoby.
        /// </summary>
        /// <param name="rosOsoba">Osoba.</param> 
        public RosStatutarniOrganSeznam(RosOsoba rosOsoba)
        {
            // Only the person's id is used; the RosOsoba object itself is not attached to the
            // loaded items.
            Naplnit(rosOsoba.IdRosOsoba);
        }
    }
}
