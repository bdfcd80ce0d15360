/*
 * Loads every kzr_ros_provozovna row whose id_ros_osoba matches the given person and adds each one
 * as a RosProvozovna built from its row, all once in the constructor. No match leaves the list
 * empty, and query errors pass through unwrapped.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

namespace Syvafen.KZR.Business
{
    public class RosProvozovnaSeznam : List<RosProvozovna>
    {
        private void Naplnit(int idRosOsoba)
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
            {
                selectCommand.CommandText =
                @"Select * From kzr_ros_provozovna Where id_ros_osoba = ?";
                selectCommand.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

                DataTable dt = dataConnector.GetData(selectCommand);
                foreach (DataRow dr in dt.Rows)
                {
                    Add(new RosProvozovna(dr));
                }
            }
        }


        public RosProvozovnaSeznam(RosOsoba rosOsoba)
        {
            // The person's id is read once here; a later change does not refill the list.
            Naplnit(rosOsoba.IdRosOsoba);
        }
    }
}
