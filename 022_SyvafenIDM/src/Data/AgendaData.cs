/*
 * Lists the agendas that one OVM reaches through its AIS, applications and permissions, and maps
 * each result row to an Agenda. A row is kept only when the platnost_od/platnost_do range at each
 * of the four levels (OVM, AIS, application, permission) covers the validity values bound to the
 * command.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    public class AgendaData : BaseDataObject
	{
        /// <summary>
        /// Získání agend ve vazbě na ovm a platnosti agendy a ovm
        /// </summary>
        public List<Agenda> GetAllAgendaListByOvm(int ovmId)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = System.Data.CommandType.Text;

            // DISTINCT merges repeats when one agenda is reached through several applications or
            // permissions of the same AIS. Because id_ais is selected, an agenda linked through
            // two AIS comes back twice, once per AIS.
            cmd.CommandText = @"SELECT distinct idm_agenda.*, idm_ais.id_ais FROM idm_agenda " +
                "JOIN idm_opravneni ON idm_opravneni.id_agenda = idm_agenda.id_agenda " +
                "JOIN idm_aplikace ON idm_aplikace.id_aplikace = idm_opravneni.id_aplikace " +
                "JOIN idm_ais ON idm_ais.id_ais = idm_aplikace.id_ais " +
                "JOIN idm_ovm ON idm_ovm.id_ovm = idm_ais.id_ovm " +
                "WHERE " +
                "idm_ovm.id_ovm=? " +
                "AND idm_ovm.platnost_od<=? AND idm_ovm.platnost_do>=? " +
                "AND idm_ais.platnost_od<=? AND idm_ais.platnost_do>=? " +
                "AND idm_aplikace.platnost_od<=? AND idm_aplikace.platnost_do>=? " +
                "AND idm_opravneni.platnost_od<=? AND idm_opravneni.platnost_do>=? " +
                "order by kod_agenda";

            // OleDb binds '?' placeholders by position, so the OVM id must be added before the
            // validity values. The count 4 matches the four od/do pairs in the WHERE clause.
            cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;
            CreateDbValidityParameters(ref cmd, 4);

            var data = DataConnection.GetData(cmd);

            // Rows are mapped in view order. No sort is set on DefaultView, so this is the
            // kod_agenda order from the query.
            var seznamAgend = data.DefaultView.Cast<DataRowView>().Select(dataRowView => new Agenda(dataRowView.Row)).ToList();
            
            new Syvafen.Core.TraceLog().TraceSqlQuery(cmd, "Agenda.GetAllAgendaList", data.Rows.Count);

            return seznamAgend;
        }
    }
}
