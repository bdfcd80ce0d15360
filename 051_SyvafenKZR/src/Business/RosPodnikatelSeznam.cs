/*
 * Loads every kzr_ros_podnikatel row whose id_ros_osoba matches the given person and adds each one
 * as a RosPodnikatel built from its row, all once in the constructor. No match leaves the list
 * empty, and query errors pass through unwrapped.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

namespace Syvafen.KZR.Business
{
    public class RosPodnikatelSeznam : List<RosPodnikatel>
    {
        private void naplnit(int idRosOsoba)
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
            {
                selectCommand.CommandText =
                @"Select * From kzr_ros_podnikatel Where id_ros_osoba = ?";
                selectCommand.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

                DataTable dt = dataConnector.GetData(selectCommand);
                foreach (DataRow dr in dt.Rows)
                {
                    Add(new RosPodnikatel(dr));
                }
            }
        }


        public RosPodnikatelSeznam(RosOsoba rosOsoba)
        {
            // The person's id is read once here; a later change does not refill the list.
            naplnit(rosOsoba.IdRosOsoba);
        }
    }
}
