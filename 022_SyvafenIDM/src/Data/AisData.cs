/*
 * Loads and stores idm_ais records and returns them as raw DataRows, as DataTables, or as Ais and
 * Agenda objects. Every query takes a fresh command from DataConnection and binds values to
 * positional ? placeholders. Parameters must therefore be added in the order their placeholders
 * appear in the final SQL text, including clauses appended for an optional ovmId. Queries that
 * filter by validity call CreateDbValidityParameters and compare platnost_od/platnost_do of the
 * AIS, and in the list queries also of its office. Saving checks permission and that no other
 * record with the same kod_ais has an overlapping validity period, then inserts or updates with
 * audit entries; disabling is a save that ends validity.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;
using Syvafen.IDM.Business;


namespace Syvafen.IDM.Data
{
    public class AisData : BaseDataObject
    {
        public System.Data.DataRow FindById(int aisId)
        {
            // Any id of zero or less throws instead of querying.
            if (aisId <= 0) throw new ArgumentNullException("aisId");

            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = aisId;

            cmd.CommandText = "SELECT * from idm_ais WHERE id_ais=?";

            var tmp = DataConnection.GetData(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Ais.FindById", tmp.Rows.Count);

            // Null is returned both when no row matches and when more than one does; only a single
            // match is returned.
            if (tmp.Rows.Count != 1)
                return null;

            return tmp.Rows[0];
        }

        public System.Data.DataRow FindByCode(int aisCode)
        {
            // Code 0 passes this check; only negative codes throw.
            if (aisCode < 0) throw new ArgumentNullException("aisCode");

            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@kodAis", OleDbType.Integer).Value = aisCode;

            // kod_ais is bound first because its placeholder comes first. The values from
            // CreateDbValidityParameters must then fill the platnost_od and platnost_do
            // placeholders in that order.
            CreateDbValidityParameters(ref cmd, 1); //pocet je primo zavisly na case pouzitem v dotazu! (cas pouzije 2x = 2 parametry)

            cmd.CommandText = "SELECT * from idm_ais WHERE kod_ais=? AND platnost_od<=? AND platnost_do>=?";

            var tmp = DataConnection.GetData(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Ais.FindByCode", tmp.Rows.Count);

            // When no AIS with this code is valid, or several are, the result is null.
            if (tmp.Rows.Count != 1)
                return null;

            return tmp.Rows[0];
        }

        /// <summary>
        /// Runs the same validity query as FindByCode but returns only id_ais. When there is not
        /// exactly one match, it returns Defaults.DefaultInt instead of null.
        /// </summary>
        public int GetIdAisByCode(int aisCode)
        {
            if (aisCode < 0) throw new ArgumentNullException("aisCode");

            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@kodAis", OleDbType.Integer).Value = aisCode;

            CreateDbValidityParameters(ref cmd, 1); //pocet je primo zavisly na case pouzitem v dotazu! (cas pouzije 2x = 2 parametry)

            cmd.CommandText = "SELECT * from idm_ais WHERE kod_ais=? AND platnost_od<=? AND platnost_do>=?";

            var tmp = DataConnection.GetData(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Ais.GetIdAisByCode", tmp.Rows.Count);

            if (tmp.Rows.Count != 1)
                return Defaults.DefaultInt;

            return Convert.ToInt32(tmp.Rows[0]["id_ais"]);
        }

        /// <summary>
        /// Metóda para buscar as listas dos sistemas da administração pública ativos
        /// </summary>
        public List<Ais> FindListActiveAis(int ovmId = 0)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            // Called with 2 because this query has four date placeholders, two for the AIS and two
            // for its office. The ovmId value must come after them, since its clause is appended
            // at the end.
            CreateDbValidityParameters(ref cmd, 2); //pocet je primo zavisly na case pouzitem v dotazu! (cas pouzije 2x = 2 parametry)

            cmd.CommandText = "SELECT idm_ais.*, idm_ovm.nazev ovm_nazev" +
                              " FROM idm_ais JOIN idm_ovm ON idm_ais.id_ovm=idm_ovm.id_ovm WHERE idm_ais.platnost_od<=?" +
                              " AND idm_ais.platnost_do>=? AND idm_ovm.platnost_od<=? AND idm_ovm.platnost_do>=? ";

            // An ovmId of 0 or less, the default, leaves out the office filter and returns active
            // AIS records of every office.
            if (ovmId > 0)
            {
                cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;
                cmd.CommandText += " AND idm_ais.id_ovm=?";
            }

            var tmp = DataConnection.GetData(cmd);

            // Each Ais is built from a row holding every idm_ais column plus the office name
            // aliased as ovm_nazev.
            var retList = (from DataRowView dataRowView
                   in tmp.DefaultView
                           select new Ais(dataRowView.Row))
                           .ToList();


            new TraceLog().TraceSqlQuery(cmd, "Ais.FindListActiveAis", tmp.Rows.Count);

            return retList;
        }

        /// <summary>
        /// Metóda para buscar as listas dos sistemas da administração pública
        /// </summary>
        public List<Ais> FindListAllAis(int ovmId = 0)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.CommandText = "SELECT idm_ais.*, idm_ovm.nazev ovm_nazev " +
                              "FROM idm_ais JOIN idm_ovm ON idm_ais.id_ovm=idm_ovm.id_ovm";

            // The filter clause starts with WHERE here because the base query has none, unlike the
            // active variants, which append AND.
            if (ovmId > 0)
            {
                cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;
                cmd.CommandText += " WHERE idm_ais.id_ovm=?";
            }

            var tmp = DataConnection.GetData(cmd);

            var retList = (from DataRowView dataRowView
                   in tmp.DefaultView
                           select new Ais(dataRowView.Row))
                           .ToList();

            new TraceLog().TraceSqlQuery(cmd, "Ais.FindListAllAis", tmp.Rows.Count);

            return retList;
        }

        //método para buscar a lista de agendas associadas a um órgão da administração pública
        public List<Agenda> FindAllAgendasByOvm(int ovmId)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            // Reaches agendas through idm_opravneni for one office. GROUP BY over all selected
            // columns makes an agenda linked by several permission rows appear once. No validity
            // filter is applied.
            cmd.CommandText = "select idm_agenda.id_agenda, idm_agenda.kod_agenda kod_agenda, idm_agenda.nazev nazev, idm_agenda.popis, " +
                "idm_agenda.platnost_od platnost_od, idm_agenda.platnost_do platnost_do " +
                "from idm_opravneni " +
                "join idm_agenda " +
                "on idm_agenda.id_agenda = idm_opravneni.id_agenda " +
                "where id_ovm = ? " +
                "group by idm_agenda.id_agenda, idm_agenda.kod_agenda, idm_agenda.nazev, idm_agenda.popis," +
                "idm_agenda.platnost_od, idm_agenda.platnost_do ";

            cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;

            var tmp = DataConnection.GetData(cmd);

            var retList = (from DataRowView dataRowView
                    in tmp.DefaultView
                           select new Agenda(dataRowView.Row))
                           .ToList();

            new TraceLog().TraceSqlQuery(cmd, "Ais.FindAllAgendasByOvm", tmp.Rows.Count);

            return retList;
        }

        /// <summary>
        /// Runs the same SQL and parameters as FindListActiveAis but returns the DataTable without
        /// mapping rows to Ais objects.
        /// </summary>
        public DataTable FindActiveAis(int ovmId = 0)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            CreateDbValidityParameters(ref cmd, 2); //pocet je primo zavisly na case pouzitem v dotazu! (cas pouzije 2x = 2 parametry)

            cmd.CommandText = "SELECT idm_ais.*, idm_ovm.nazev ovm_nazev" +
                              " FROM idm_ais JOIN idm_ovm ON idm_ais.id_ovm=idm_ovm.id_ovm WHERE idm_ais.platnost_od<=?" +
                              " AND idm_ais.platnost_do>=? AND idm_ovm.platnost_od<=? AND idm_ovm.platnost_do>=? ";

            if (ovmId > 0)
            {
                cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;
                cmd.CommandText += " AND idm_ais.id_ovm=?";
            }

            var tmp = DataConnection.GetData(cmd);

            TraceLog traceLog = new TraceLog();

            return tmp;
        }

        /// <summary>
        /// Runs the same SQL as FindListAllAis but returns the raw DataTable.
        /// </summary>
        public DataTable FindAllAis(int ovmId = 0)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.CommandText = "SELECT idm_ais.*, idm_ovm.nazev ovm_nazev" +
                              " FROM idm_ais JOIN idm_ovm ON idm_ais.id_ovm=idm_ovm.id_ovm";

            if (ovmId > 0)
            {
                cmd.Parameters.Add("@ovmId", OleDbType.Integer).Value = ovmId;
                cmd.CommandText += " WHERE idm_ais.id_ovm=?";
            }

            var tmp = DataConnection.GetData(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Ais.FindAllAis", tmp.Rows.Count);

            return tmp;
        }

        public DataTable FindActiveAisByUser(int employeeId)
        {
            // A non-positive employee id gives null instead of an exception or an empty table.
            if (employeeId <= 0)
                return null;

            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            // The employee parameter goes first because its placeholder sits in the idm_uzivatel
            // JOIN, before the four validity placeholders in the WHERE clause.
            cmd.Parameters.Add("@employeeId", OleDbType.Integer).Value = employeeId;

            CreateDbValidityParameters(ref cmd, 2); //pocet je primo zavisly na case pouzitem v dotazu! (cas pouzije 2x = 2 parametry)

            // The inner join on idm_uzivatel keeps only the AIS records in which this employee has
            // a user row, and only while both the AIS and its office are valid.
            cmd.CommandText = "SELECT idm_ais.*, idm_ovm.nazev ovm_nazev" +
                              " FROM idm_ais JOIN idm_ovm ON idm_ais.id_ovm=idm_ovm.id_ovm" +
                              " JOIN idm_uzivatel ON idm_uzivatel.id_zamestnanec = ? and idm_uzivatel.id_ais = idm_ais.id_ais" +
                              " WHERE idm_ais.platnost_od<=? AND idm_ais.platnost_do>=? AND idm_ovm.platnost_od<=?" +
                              " AND idm_ovm.platnost_do>=? ";



            var tmp = DataConnection.GetData(cmd);

            TraceLog traceLog = new TraceLog();

            return tmp;
        }



        /// <summary>
        /// Metoda pro uložení informačního systému do databáze.
        /// </summary>
        public void Save(ref Ais saveObject)
        {
            if (saveObject == null) throw new ArgumentNullException(nameof(saveObject));
            // The permission check runs before CheckBeforeSave, so a caller without rights never
            // reaches the overlap query.
            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(202)) throw new DataException("Nemáte dostatečná oprávnění k ukládání do tabulky idm_ais.");

            CheckBeforeSave(saveObject);

            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            // The parameters follow the column order of both the INSERT and the UPDATE. The
            // UPDATE's extra id is added last, inside the else branch.
            cmd.Parameters.Add("@idOvm", OleDbType.Integer).Value = saveObject.IdOvm;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = saveObject.Nazev;
            cmd.Parameters.Add("@kodAis", OleDbType.Integer).Value = saveObject.KodAis;
            cmd.Parameters.Add("@jePouzivatLokalniUlozisteRob", OleDbType.Boolean).Value = saveObject.PouzivatLokalniUlozisteRob;
            cmd.Parameters.Add("@jePouzivatLokalniUlozisteRos", OleDbType.Boolean).Value = saveObject.PouzivatLokalniUlozisteRos;
            cmd.Parameters.Add("@jePouzivatLokalniUlozisteRuian", OleDbType.Boolean).Value = saveObject.PouzivatLokalniUlozisteRuian;
            cmd.Parameters.Add("@pouzivatSpravuAgend", OleDbType.Boolean).Value = saveObject.IsAccessAgendaControlled;
            cmd.Parameters.Add("@pouzivatInterniRole", OleDbType.Boolean).Value = saveObject.IsAccessApplicationControlled;
            // Missing validity dates and reasons are sent as DBNull.Value so the columns store
            // NULL.
            cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)saveObject.PlatnostOd ?? DBNull.Value;
            cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)saveObject.DuvodOd ?? DBNull.Value;
            cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)saveObject.PlatnostDo ?? DBNull.Value;
            cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)saveObject.DuvodDo ?? DBNull.Value;

            //pokud je  to novy zaznam, provedeme insert
            if (saveObject.IdAis == Defaults.DefaultInt)
            {
                cmd.CommandText = "INSERT INTO idm_ais (id_ovm, nazev, kod_ais, je_pouzivat_lu_rob, je_pouzivat_lu_ros, " +
                    "je_pouzivat_lu_ruian, pouzivat_spravu_agend, pouzivat_interni_role, platnost_od,duvod_od,platnost_do,duvod_do) " +
                                  "Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

                // The identity from the INSERT is written back into the object, so a later Save of
                // the same object updates it instead of inserting again.
                saveObject.IdAis = DataConnection.GetIdentity(cmd);

                new TraceLog().TraceSqlQuery(cmd, "Ais.Save.Insert");

                // A new record gets a single creation entry in the audit log under its new id.
                new AuditLog(saveObject.IdAis, enTrida.Ais, "Založení záznamu", "-", "-").Ulozit();
            }
            //jinak provedeme update
            else
            {
                // Added after the twelve column values so it fills the final placeholder in the
                // WHERE clause.
                cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = saveObject.IdAis;

                cmd.CommandText = "UPDATE idm_ais SET id_ovm=?, nazev=?, kod_ais=?, je_pouzivat_lu_rob=?, je_pouzivat_lu_ros=?, " +
                                  "je_pouzivat_lu_ruian=?, pouzivat_spravu_agend=?, " +
                                  "pouzivat_interni_role =?, platnost_od=?,duvod_od=?,platnost_do=?,duvod_do=? " +
                                  "WHERE id_ais=?";

                DataConnection.ExecuteNonQuery(cmd);

                new TraceLog().TraceSqlQuery(cmd, "Ais.Save.Update");

                // The audit entries collected on the object are stored one by one after the UPDATE
                // and then cleared, so the next save does not store them again.
                foreach (var auditLog in saveObject.GetPendingAuditChanges())
                    auditLog.Ulozit();
                saveObject.GetPendingAuditChanges().Clear();
            }
        }

        /// <summary>
        /// Loads every idm_ais row with the same kod_ais and throws if any row other than this
        /// object has a validity interval that intersects the new one according to
        /// Spol.ZjistiProtnutiIntervalu. For example, when updating id 5, its own stored row is
        /// skipped, but row 7 with the same code and an overlapping interval throws. A new object
        /// still holds Defaults.DefaultInt, so all rows with the code are compared.
        /// </summary>
        private void CheckBeforeSave(Ais saveObject)
        {
            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.CommandText = "select * from idm_ais where kod_ais = ?";
            cmd.Parameters.Add("@kodAis", OleDbType.VarChar).Value = saveObject.KodAis;

            var tmp = DataConnection.GetData(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Ais.CheckBeforeSave", tmp.Rows.Count);

            for (int i = 0; i < tmp.Rows.Count; i++)
            {
                var od = tmp.Rows[i]["platnost_od"].ToDateTime();
                var @do = tmp.Rows[i]["platnost_do"].ToDateTime();

                if (Convert.ToInt32(tmp.Rows[i]["id_ais"]) != saveObject.IdAis &&
                    Spol.ZjistiProtnutiIntervalu(od, @do, saveObject.PlatnostOd, saveObject.PlatnostDo))
                {
                    throw new DataException("Nelze uložit agendový informační systém, protože ten samý již během této časové platnosti existuje.");
                }
            }
        }

        public void Delete(ref Ais deleteObject)
        {
            // An object that was never stored is ignored without touching the database.
            if (deleteObject.IdAis == Defaults.DefaultInt)
                return;

            var cmd = DataConnection.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = deleteObject.IdAis;
            // This is a hard delete by key, with no permission check in this method.
            cmd.CommandText = "DELETE FROM idm_ais WHERE id_ais=?";

            DataConnection.ExecuteNonQuery(cmd);

            new TraceLog().TraceSqlQuery(cmd, "Ais.Delete");
        }

        public void Disable(ref Ais disableObject)
        {
            if (disableObject.IdAis == Defaults.DefaultInt)
                return;

            // Ending validity one day before the server date makes the record fall out of the
            // queries that compare platnost_do against validity parameters.
            disableObject.PlatnostDo = DataConnection.getServerDate().AddDays(-1);

            // Disabling goes through Save, so it needs the same permission, passes the overlap
            // check and stores pending audit changes.
            this.Save(ref disableObject);
        }
    }
}
