/*
 * Reads legal access log rows from idm_log_zakonny for every AIS record that belongs to one OVM,
 * with the employee's first and last name placed before the log columns. FindAllLogs wraps each
 * row in a LogZakonny object. FindAllLogsInAis returns the raw DataTable with optional AIS,
 * employee and date filters. Parameters are positional, so each filter adds its parameter at the
 * same point where it appends its '?' fragment.
 */
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Properties;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Třída pro práci se zakonnými logy.
    /// </summary>
    public class LogZakonnyData : BaseDataObject
    {
        /// <summary>
        /// Metoda pro vyhledání všech zakonných logů v dané OVM.
        /// </summary>
        public List<LogZakonny> FindAllLogs(int ovmId)
        {
            List<LogZakonny> log = new List<LogZakonny>();

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@aisId", OleDbType.Integer).Value = ovmId;
            // The left outer join keeps log rows that have no matching employee; their name
            // columns are null. The subquery selects every AIS whose id_ovm equals the bound
            // value.
            command.CommandText = "SELECT ZM.jmeno, ZM.prijmeni, * FROM idm_log_zakonny LZ " +
                                     " LEFT OUTER JOIN idm_zamestnanec ZM ON LZ.id_zamestnanec = ZM.id_zamestnanec " +
                                     " WHERE LZ.id_ais IN (SELECT idm_ais.id_ais FROM idm_ais where id_ovm = ?)";

            DataTable table = DataConnection.GetData(command);
            if (table.Rows.Count > 0)
            {
                for (int i = 0; i < table.Rows.Count; i++)
                {
                    log.Add(new LogZakonny(table.Rows[i]));
                }
            }

            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "LogZakonny.FindAllLogs", table.Rows.Count);

            return log;
        }

        /// <summary>
        /// Metoda pro vyhledání všech zakonných logů v dané OVM.
        /// </summary>
        public DataTable FindAllLogsInAis(ref int pocet,int ovmId, int aisId, int employeeId, DateTime? startDate, DateTime? endDate)
        {
            // A negative aisId throws. Zero passes and only skips the AIS filter below, leaving
            // the OVM restriction alone.
            if (aisId < 0)
            {
                throw new ArgumentNullException("ovmId");
            }

            OleDbCommand command = DataConnection.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;

            command.CommandText = "SELECT ZM.jmeno, ZM.prijmeni, * FROM idm_log_zakonny LZ " +
                                  " LEFT OUTER JOIN idm_zamestnanec ZM ON LZ.id_zamestnanec = ZM.id_zamestnanec " +
                                  " WHERE LZ.id_ais IN (SELECT idm_ais.id_ais FROM idm_ais where id_ovm = ?)";

            // The AIS condition is ANDed with the OVM subquery, so an AIS that belongs to a
            // different OVM returns no rows.
            if (aisId > 0)
            {
                command.Parameters.Add("@aisId", OleDbType.Integer).Value = aisId;
                command.CommandText += " AND LZ.id_ais=? ";
            }

            // The employee filter is applied only for positive ids.
            if (employeeId > 0)
            {
                command.Parameters.Add("@employeeId", OleDbType.Integer).Value = employeeId;
                command.CommandText += " AND LZ.id_zamestnanec=? ";
            }

            if (startDate != null)
            {
                command.Parameters.Add("@datumZadostiOd", OleDbType.Date).Value = startDate;
                command.CommandText += " AND LZ.datum_cas_pristupu >= ? ";
            }

            if (endDate != null)
            {
                //je nutné přidat čas: v databázi je datum x04:45:00 vs. datum x00:00:00 v parametru a results v rozmezí od do nefunguje
                //pro datum x04:45:00 to vrací záznamy od x00:00:00 do x00:00:00 a nevratí záznamy z dneška pro do, protože jim chybí datum
                var endDateWithTime = endDate.Value;
                // Moves the end bound to 23:59:59.999 of the same day, so the <= comparison on
                // datum_cas_pristupu includes accesses at any time on the end date.
                endDateWithTime = endDateWithTime.AddHours(23);
                endDateWithTime = endDateWithTime.AddMinutes(59);
                endDateWithTime = endDateWithTime.AddSeconds(59);
                endDateWithTime = endDateWithTime.AddMilliseconds(999);
                
                command.Parameters.Add("@datumZadostiDo", OleDbType.Date).Value = endDateWithTime;
                command.CommandText += " AND LZ.datum_cas_pristupu <= ? ";
            }

            DataTable table = DataConnection.GetData(command);
            // The row count is also returned to the caller through pocet.
            pocet = table.Rows.Count;
            new Syvafen.Core.TraceLog().TraceSqlQuery(command, "LogZakonny.FindAllLogsInAis", table.Rows.Count);
            return table;
        }
    }
}
