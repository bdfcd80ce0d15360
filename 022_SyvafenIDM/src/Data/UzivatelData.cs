/*
 * Reads rows of idm_uzivatel, the table that links an employee (id_zamestnanec) to an AIS (id_ais)
 * for a validity interval. Each method first rejects a non-positive id. It then builds a text
 * OleDbCommand from DataConnection with positional '?' parameters, runs it through
 * DataConnection.GetData and writes the query and its row count to TraceLog. GetValidAccess and
 * FindActiveEmployeeAccesses filter by validity against the time from
 * DataConnection.getServerDateTime, while FindAllEmployeeAccesses applies no date filter. FindById
 * returns a raw DataRow, and the list methods wrap each row in a Uzivatel object.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using Syvafen.Core;
using Syvafen.Core.Data;
using System.Data.OleDb;
using Syvafen.IDM.Business;


namespace Syvafen.IDM.Data
{
    /// <summary>
    ///  Třída obsahující metody pro práci s uživateli v rámci IdM 
    ///  1. FindById - Vyhledá uživatele podle id_uzivatel
    /// </summary>
    internal class UzivatelData : BaseDataObject
    {
        /// <summary>
        /// Zjistí, zda má zaměstnanec platný přístup k AIS
        /// </summary>
        /// <param name="employeeId">Id zamestnance</param>
        /// <param name="aisId">Id AISka</param>
        /// <returns>True - Platný přístup existuje, False - Platný přístup neexistuje</returns>
        public bool GetValidAccess(Int32 employeeId, Int32 aisId)
        {
            // Ids are database keys, so zero or negative values are rejected before any query
            // runs; the exception carries the name of the offending argument.
            if (employeeId <= 0)
            {
                throw new ArgumentNullException("employeeId");
            }
            else if (aisId <= 0)
            {
                throw new ArgumentNullException("aisId");
            }

            // A single server time fills both bounds, so a row qualifies only if its interval
            // contains that instant. For example, a row valid from day 1 to day 31 matches a
            // server time on day 15, but not one on day 32.
            DateTime dtServerDateTime = DataConnection.getServerDateTime();
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            // OleDb binds text-command parameters by position and ignores their names, so these
            // four Adds must stay in the same order as the four placeholders in the query below.
            objCommand.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = employeeId;
            objCommand.Parameters.Add("@idAis", OleDbType.Integer).Value = aisId;
            objCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = dtServerDateTime;
            objCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = dtServerDateTime;
            objCommand.CommandText = "SELECT 1 from "
                                   + "idm_uzivatel "
                                   + "WHERE id_zamestnanec=? AND "
                                   + "id_ais=? AND "
                                   + "platnost_od<=? AND "
                                   + "platnost_do>=?";
            DataTable result = DataConnection.GetData(objCommand);
            new TraceLog().TraceSqlQuery(objCommand, "Uzivatel.GetValidAccess", result.Rows.Count);
            // One or more matching rows count as access, including overlapping valid rows for
            // the same employee and AIS; zero rows return false.
            return (result.Rows.Count > 0);

        }

        /// <summary>
        /// Vrací prvek uživatele k podanému Id
        /// </summary>
        /// <param name="id">Id hledaného uživatele</param>
        public DataRow FindById(int id)
        {
            // Non-positive ids are rejected before a command is created.
            if (id <= 0)
            {
                throw new ArgumentNullException("id");
            }
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = id;
            objCommand.CommandText = "SELECT * from "                                  
                                   + "idm_uzivatel "
                                   + "WHERE id_uzivatel=?";
            DataTable result = DataConnection.GetData(objCommand);
            new TraceLog().TraceSqlQuery(objCommand, "Uzivatel.FindById", result.Rows.Count);
            // Zero rows and more than one row both give null, so a caller gets a row only when the
            // id matches exactly one record.
            if (result.Rows.Count != 1)
            {
                return null;
            }
            return result.Rows[0];
        }

        /// <summary>
        /// Vrací všechny uživatele zamestnance
        /// </summary>
        /// <param name="employeeId">ID Zamestnance</param>
        /// <returns>Kolekci všech výskytů</returns>
        public List<Uzivatel> FindAllEmployeeAccesses(int employeeId)
        {
            if (employeeId <= 0)
            {
                throw new ArgumentNullException("employeeId");
            }
            // The list is created up front and returned even when it is empty, so an employee with
            // no rows yields zero items rather than null.
            List<Uzivatel> groupList = new List<Uzivatel>();
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = employeeId;
            // There is no validity condition here, so expired and future rows are returned
            // together with current ones.
            objCommand.CommandText = "SELECT * FROM idm_uzivatel WHERE id_zamestnanec=?";
            DataTable result = DataConnection.GetData(objCommand);
            if (result.Rows.Count > 0)
            {
                for (int i = 0; i < result.Rows.Count; i++)
                {
                    groupList.Add(new Uzivatel(result.Rows[i]));
                }
            }
            new TraceLog().TraceSqlQuery(objCommand, "Uzivatel.FindAllEmployeeAccesses", result.Rows.Count);
            return groupList;
        }


        /// <summary>
        /// Vrací všechny uživatele zamestnance s aktivním platností
        /// </summary>
        /// <param name="employeeId">ID Zamestnance</param>
        /// <returns>Kolekci všech výskytů</returns>
        public List<Uzivatel> FindActiveEmployeeAccesses(int employeeId)
        {
            if (employeeId <= 0)
            {
                throw new ArgumentNullException("employeeId");
            }
            // The server time is read once and used for both bounds below.
            DateTime dtServerDateTime = DataConnection.getServerDateTime();
            List<Uzivatel> groupList = new List<Uzivatel>();
            OleDbCommand objCommand = DataConnection.GetNewCommand();
            objCommand.CommandType = CommandType.Text;
            objCommand.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = employeeId;
            objCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = dtServerDateTime;
            // The upper bound is the server time minus its hours, minutes and seconds, which is
            // the start of the current day (milliseconds are not removed). At 14:30:15 the query
            // asks for platnost_od <= 14:30:15 today and platnost_do >= 00:00:00 today, so a row
            // that ended earlier today is still returned, which GetValidAccess would not do.
            objCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = dtServerDateTime.AddHours(-dtServerDateTime.Hour)
                                                                                               .AddMinutes(-dtServerDateTime.Minute)
                                                                                               .AddSeconds(-dtServerDateTime.Second);
            // The placeholders are filled in parameter order: employee id, then the full server
            // time, then the start of the day.
            objCommand.CommandText = "SELECT * FROM idm_uzivatel WHERE id_zamestnanec=? AND platnost_od<=? AND platnost_do>=?";
            DataTable result = DataConnection.GetData(objCommand);
            if (result.Rows.Count > 0)
            {
                for (int i = 0; i < result.Rows.Count; i++)
                {
                    groupList.Add(new Uzivatel(result.Rows[i]));
                }
            }
            new TraceLog().TraceSqlQuery(objCommand, "Uzivatel.FindActiveEmployeeAccesses", result.Rows.Count);
            return groupList;
        }
    }
}
