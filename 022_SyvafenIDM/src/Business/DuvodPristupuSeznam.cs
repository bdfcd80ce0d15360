/*
 * Loads every row of idm_duvod_pristupu into the list when the list is constructed, turning each
 * row into a DuvodPristupu through its row constructor. naplnit clears the list first, so it holds
 * the rows of a single read. Each row constructor also runs its own defaults step, which includes
 * an AIS lookup query.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Kolekce DuvodPristupu
    /// </summary>
    public sealed class DuvodPristupuSeznam : List<DuvodPristupu>
    {
        private void naplnit()
        {
            Clear();
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.VnitrniRegistry);
            using (OleDbCommand cmd = DataConnector.GetNewCommand())
            {
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = "Select * from idm_duvod_pristupu";
                try
                {
                    // Failures while reading or converting rows are rethrown as DataException with
                    // the cause attached, so the constructor fails instead of returning a partial
                    // list.
                    foreach (DataRow Row in DataConnector.GetData(cmd).Rows)
                    {
                        Add(new DuvodPristupu(Row));
                    }
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při načítání dat z tabulky idm_duvod", ex);
                }
            }
        }

        /// <summary>
        /// Konstruktor - načte vlastní záznamy z DB
        /// </summary>
        public DuvodPristupuSeznam()
        {
            naplnit();            
        }
    }
}
