using System;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Bázová trída všech objektů pro ukládání dat do databáze
    /// </summary>
    public class BaseDataObject
    {
        #region Private Properties
        /// <summary>
        /// Created on first use from the Idm storage and kept for the lifetime of the object.
        /// </summary>
        private DataConnector _dataConnector = null;
        #endregion

        #region Protected Properties
        /// <summary>
        /// Metoda vrací instanci třídy, která zapouzdřuje datové připojení.
        /// </summary>
        protected DataConnector DataConnection
        {
            get
            {
                if (_dataConnector == null)
                    _dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Idm);

                return _dataConnector;
            }
        }
        #endregion

        #region Protected Method
        /// <summary>
        /// Metoda nastaví platnost v parametrech připraveného Oledb connetoru pro kontrolu platnosti záznamů v daný datum a čas.
        /// </summary>
        /// <param name="oleDbCommand">Cíleový OleDbComand, který se má doplnit o parametry</param>
        /// <param name="repeatValidityParams">Kolikrát je generován configurační paramter pro platnost Od a platnost Do.</param>
        protected void CreateDbValidityParameters(ref OleDbCommand oleDbCommand, Int32 repeatValidityParams = 1)
        {
            //Platnost od se porovnává s aktuálním serverovým časem, platnost do se začátkem aktuálního dne
            var serverDateTime = DataConnection.getServerDateTime();

            // Adds one platnost_od and platnost_do pair per iteration, which matches query text
            // that alternates the od and do placeholders for each table.
            for (int i = 0; i < repeatValidityParams; i++)
            {
                // The start of validity is compared with the full server date and time, so a
                // record starting later today is not active yet.
                oleDbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = serverDateTime;

                //Pro platnost do nastavuji čas aktuálního serverového dne na 00:00:00
                DateTime datePatosti = serverDateTime.AddHours(-serverDateTime.Hour);
                datePatosti = datePatosti.AddMinutes(-serverDateTime.Minute);
                datePatosti = datePatosti.AddSeconds(-serverDateTime.Second);
                datePatosti = datePatosti.AddMilliseconds(-serverDateTime.Millisecond);
                oleDbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = datePatosti;
            }
        }
        #endregion
    }
}
