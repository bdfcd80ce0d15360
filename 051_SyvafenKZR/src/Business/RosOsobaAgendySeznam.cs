/*
 * Loads every kzr_ros_osoba_agendy row whose id_ros_osoba matches the given person and adds each
 * one as a RosOsobaAgendy built from its row, all once in the constructor. No match leaves the
 * list empty, and query errors pass through unwrapped.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

namespace Syvafen.KZR.Business
{
    public class RosOsobaAgendySeznam : List<RosOsobaAgendy>
    {
        private void Naplnit(int idRosOsoba)
        {
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand selectCommand = dataConnector.GetNewCommand())
            {
                selectCommand.CommandText =
                @"Select * From kzr_ros_osoba_agendy Where id_ros_osoba = ?";
                selectCommand.Parameters.Add("@idRosOsoba", OleDbType.Integer).Value = idRosOsoba;

                DataTable dt = dataConnector.GetData(selectCommand);
                foreach (DataRow dr in dt.Rows)
                {
                    Add(new RosOsobaAgendy(dr));
                }
            }

        }


        public RosOsobaAgendySeznam(RosOsoba rosOsoba)
        {
            // The person's id is read once here, so a later change to it does not refill the list.
            Naplnit(rosOsoba.IdRosOsoba);
        }
    }
}
