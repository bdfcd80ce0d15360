/*
 * AgendaUzivatel holds one agenda-to-user link row and, when built from a DataRow, eagerly builds
 * the linked Agenda, Uzivatel and Ais objects.
 */
using System;
using System.Data;

using Syvafen.ORS;

namespace Syvafen.IDM.Business
{

    public class AgendaUzivatel
    {
        public int IdAgendaUzivatel { get; set; }
        public int IdAgenda { get; set; }
        public int IdUzivatel { get; set; }
        public Agenda Agenda { get; private set; }
        public Uzivatel Uzivatel { get; private set; }
        public Ais Ais { get; private set; }

        public AgendaUzivatel()
        {
            this.IdAgendaUzivatel = Syvafen.Core.Defaults.DefaultInt;
        }

        public AgendaUzivatel(DataRow dataRow)
        {
            this.IdAgendaUzivatel = Convert.ToInt32(dataRow["id_agenda_uzivatel"]);
            this.IdAgenda = Convert.ToInt32(dataRow["id_agenda"]);
            this.IdUzivatel = Convert.ToInt32(dataRow["id_uzivatel"]);

            // Agenda(int) queries the database, so building this object depends on the data access
            // succeeding.
            Agenda = new Agenda(IdAgenda);
            Uzivatel = new Uzivatel(IdUzivatel);
            // Uzivatel must be built first, because its IdAIS selects which Ais is loaded.
            Ais = new Ais(Uzivatel.IdAIS);
        }
    }

}
