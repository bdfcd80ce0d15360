/*
 * Reads operational log rows from idm_log_provozni for one AIS, either as a list of LogProvozni
 * objects or as a filtered DataTable that also carries the employee name. Each method builds an
 * OleDb text command, runs it through DataConnection.GetData, then passes the command and row
 * count to TraceLog. OleDb binds '?' placeholders by position, not by name. For that reason each
 * optional filter adds its parameter and its SQL fragment together, which keeps the parameter
 * order equal to the placeholder order.
 */
using Syvafen.IDM.Business;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Podpůrná třída data layeru provozních logů.
    /// </summary>
   public class LogProvozniData : BaseDataObject
    {
        /// <summary>
        /// Metoda pro vyhledání všech provozních logů dané AIS.
        /// </summary>
        public List<LogProvozni> FindAllLogs(int aisId)
        {
            // When the query returns no rows, the caller gets an empty list, not null.
            List<LogProvozni> log = new List<LogProvozni>();

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@aisId", OleDbType.Integer).Value = aisId;
            command.CommandText = "SELECT * FROM idm_log_provozni WHERE id_ais=?";

            DataTable table = DataConnection.GetData(command);
            if (table.Rows.Count > 0)
            {
                for (int i = 0; i < table.Rows.Count; i++)
                {
                    // Creates one object per row, in whatever order the database returns them,
                    // because this query has no ORDER BY.
                    log.Add(new LogProvozni(table.Rows[i]));
                }
            }

            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "LogProvozni.FindAllLogs", table.Rows.Count);

            return log;
        }
        /// <summary>
        /// Metoda pro vyhledání všech provozních logů v dané AIS.
        /// </summary>
        public DataTable FindAllLogsInAis(ref int pocet,int aisId, int employeeId, DateTime? startDate, DateTime? endDate, enTypUdalosti typUdalosti, enISZROdpovedStatus odpovedStatus)
        {
            // Ids of zero or below are refused with an exception before any query runs, so the AIS
            // condition is always present.
            if (aisId <= 0)
            {
                throw new ArgumentNullException("aisId");
            }

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@aisId", OleDbType.Integer).Value = aisId;

            // This is an inner join, so log rows whose id_zamestnanec has no matching employee are
            // left out. The extra column zamestnanec_jmeno joins the first and last name with a
            // space.
            command.CommandText = "select idm_log_provozni.*, (idm_zamestnanec.jmeno + ' ' + idm_zamestnanec.prijmeni) zamestnanec_jmeno " +
                "from idm_log_provozni join idm_zamestnanec on idm_zamestnanec.id_zamestnanec = idm_log_provozni.id_zamestnanec " +
                "WHERE idm_log_provozni.id_ais=? ";

            // A zero or negative employeeId means no employee filter is applied.
            if (employeeId > 0)
            {
                command.Parameters.Add("@employeeId", OleDbType.Integer).Value = employeeId;
                command.CommandText += " AND idm_log_provozni.id_zamestnanec=? ";
            }

            if (startDate != null)
            {
                command.Parameters.Add("@datumZadostiOd", OleDbType.Date).Value = startDate;
                command.CommandText += " AND idm_log_provozni.datum_zadosti >= ? ";
            }

            if (endDate != null)
            {
                //je nutné přidat čas: v databázi je datum x04:45:00 vs. datum x00:00:00 v parametru a results v rozmezí od do nefunguje
                //pro datum x04:45:00 to vrací záznamy od x00:00:00 do x00:00:00 a nevratí záznamy z dneška pro do, protože jim chybí datum
                var endDateWithTime = endDate.Value;
                // Moves the end bound to the last millisecond of the day. An end date of day D at
                // 00:00 becomes D 23:59:59.999, so requests logged at any time on D pass the <=
                // test. The offset is added to whatever time endDate already carries.
                endDateWithTime = endDateWithTime.AddHours(23);
                endDateWithTime = endDateWithTime.AddMinutes(59);
                endDateWithTime = endDateWithTime.AddSeconds(59);
                endDateWithTime = endDateWithTime.AddMilliseconds(999);
                
                command.Parameters.Add("@datumZadostiDo", OleDbType.Date).Value = endDateWithTime;
                command.CommandText += " AND idm_log_provozni.datum_zadosti <= ? ";
            }
            // The Null member of each enum means the filter is skipped. Any other value is bound
            // as an integer parameter.
            if (typUdalosti !=  enTypUdalosti.Null)
            {
                command.Parameters.Add("@typUdalosti", OleDbType.Integer).Value = typUdalosti;
                command.CommandText += " AND idm_log_provozni.typ_udalosti = ? ";
            }
            if (odpovedStatus != enISZROdpovedStatus.Null)
            {
                command.Parameters.Add("@odpovedStatus", OleDbType.Integer).Value = odpovedStatus;
                command.CommandText += " AND idm_log_provozni.iszr_odpoved_status = ? ";
            }


            // Appended after all WHERE fragments, so the newest requests come first.
            command.CommandText += " ORDER BY idm_log_provozni.datum_zadosti DESC ";
          
            DataTable table = DataConnection.GetData(command);
            // The row count is returned through the ref argument as well as inside the table.
            pocet = table.Rows.Count;
            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "LogProvozni.FindAllLogsInAis", table.Rows.Count);
            return table;
        }
    }
}
