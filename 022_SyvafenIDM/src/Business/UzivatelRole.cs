/*
 * Holds one row that links an agenda user to a Cinnost, with an access flag read from a DataRow. A
 * null row id falls back to Defaults.DefaultInt and a null flag to false. The related Cinnost is
 * built from IdCinnost when the row is read.
 */
using System.Data;
using System;
using Syvafen.Core;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Business {
    public class UzivatelRole 
    {
        public int? IdUzivatelCinnostniRole { get; set; }

        public int IdAgendaUzivatel { get; set; }

        public int IdCinnost { get; set; }

        public bool? JePovolenPristup{get;set;}

        public Cinnost Cinnost { get; private set; }

        /// <summary>
        /// Starts with the same default id that the row constructor uses for a null id.
        /// </summary>
        public UzivatelRole()
        {
            IdUzivatelCinnostniRole = Defaults.DefaultInt;
        }

        public UzivatelRole(DataRow dataRow)
        {
            IdUzivatelCinnostniRole = DAKonverze.ToInt32(dataRow["id_uzivatel_cinnostni_role"]);
            IdAgendaUzivatel = Convert.ToInt32(dataRow["id_agenda_uzivatel"]);
            IdCinnost = Convert.ToInt32(dataRow["id_cinnost"]);
            JePovolenPristup = DAKonverze.ToBoolean(dataRow["je_povolen_pristup"]);

            if (IdUzivatelCinnostniRole == null)
            {
                IdUzivatelCinnostniRole = Defaults.DefaultInt;
            }

            if (JePovolenPristup == null)
            {
                JePovolenPristup = false;
            }

            Cinnost = new Cinnost(IdCinnost);
        }
    }
}
