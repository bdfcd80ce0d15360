/*
 * AgendaEx extends Agenda with the permission id through which an agenda is granted to an AIS. Its
 * static method runs the same validity-filtered query as Agenda.DejSeznamPovolenychAgendProAis. It
 * also selects the application and permission ids and builds one AgendaEx per row, using its own
 * loader, which sets the inherited internal id field directly.
 */
namespace Syvafen.IDM.Business
{
    using System.Collections.Generic;
    using System.Data;
    using System.Data.OleDb;

    using Syvafen.Core.Data;
    using Syvafen.Core.Exceptions;

    internal class AgendaEx : Agenda
    {
        /// <summary>
        /// DefaultInt until a row is loaded. It is kept apart from the id inherited from Agenda.
        /// </summary>
        internal int _idOpravneni = Syvafen.Core.Defaults.DefaultInt;
        public int IdOpravneni
        {
            get { return this._idOpravneni; }
            set { this._idOpravneni = value; }
        }
        /// <summary>
        /// Runs the parameterless Agenda constructor first and then fills everything from the row.
        /// </summary>
        public AgendaEx(DataRow row)
        {
            Naplnit(row);
        }

        // Naplnění z kolekce
        private void Naplnit(DataRow row)
        {
            // Calls this class's own private loader, because the one in Agenda is private. The row
            // must also carry id_opravneni.
            _idAgenda = DAKonverze.ToInt32(row, "id_agenda").Value;
            this.Kod = DAKonverze.ToString(row, "kod_agenda");
            this.Nazev = DAKonverze.ToString(row, "nazev");
            this.Popis = DAKonverze.ToString(row, "popis");
            this.PlatnostOd = DAKonverze.ToDateTime(row, "platnost_od");
            this.PlatnostDo = DAKonverze.ToDateTime(row, "platnost_do");
            this.IdOpravneni = DAKonverze.ToInt32(row, "id_opravneni").Value;
        }

        /// <summary>
        /// Načte seznam povolených agend pro konkrétní AIS
        /// </summary>
        public static List<AgendaEx> DejSeznamPovolenychAgendProAisEx(int idAis)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Portal);
                System.DateTime now = dc.getServerDateTime();
                List<AgendaEx> agendy = new List<AgendaEx>();
                OleDbCommand command = dc.GetNewCommand();

                command.CommandType = CommandType.Text;
                command.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                command.Parameters.Add("@nowAgenda", OleDbType.Date).Value = now;
                command.Parameters.Add("@nowAgenda1", OleDbType.Date).Value = now;
                command.Parameters.Add("@nowOpr", OleDbType.Date).Value = now;
                // Adding id_aplikace and id_opravneni makes DISTINCT work per agenda and
                // permission pair. One agenda can therefore return several entries with different
                // IdOpravneni, and these still compare equal because Equals uses Kod.
                command.CommandText = "select distinct ag.*, apl.id_aplikace, opr.id_opravneni " +
                                    " from idm_agenda ag join idm_opravneni opr on ag.id_agenda = opr.id_agenda join idm_aplikace apl on opr.id_aplikace = apl.id_aplikace where opr.je_povolen_pristup = 1 and apl.id_ais = ? and (ag.platnost_do is null Or ag.platnost_do > ?) and apl.platnost_do > ? and opr.platnost_do > ?";
                DataTable table = dc.GetData(command);
                foreach (DataRow row in table.Rows)
                {
                    agendy.Add(new AgendaEx(row));
                }
                return agendy;
            }
            catch (System.Exception e)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání dat z tabulky idm_agenda.", e);
            }
        }
    }
}
