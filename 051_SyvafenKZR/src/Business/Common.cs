/*
 * Static search helpers that turn filter objects into parameterised OLE DB SELECT statements
 * against the kzr_rn, rob and ros stores, run them through DataConnector.GetData and turn each
 * returned DataRow into an entity through its DataRow constructor. Each search builds a fixed
 * SELECT text and a separate WHERE builder, and adds one condition per non-null filter property.
 * It adds the matching parameter in the same order, because the ? placeholders are bound by
 * position. The register searches return an empty list without querying when no condition was
 * added. The ROB and ROS searches always filter by AIS and agenda, so they always query. The class
 * also writes joined change entries through LogZakonny and reads the file version of the executing
 * assembly.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Syvafen.Core.Data;
using System.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Data;
using Syvafen.IDM.Business;
using System.Data.OleDb;
using System.Reflection;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Holder of static search, logging and version helpers; no method keeps state between calls,
    /// and each search creates its own command from a DataConnector instance.
    /// </summary>
    public sealed class Common
    {
        /// <summary>
        /// Vrátí seznam entit Adresní místo odpovídající zadanému filtru
        /// </summary>
        /// <param name="rnAdresniMistoFiltr">Filtr Adresniho místa</param>
        /// <returns>Vrací seznam entit Adresní místo</returns>
        static public List<RnAdresniMisto> VytvorSeznamAdresnichMist(RnAdresniMistoFiltr rnAdresniMistoFiltr)
        {
            // Stays empty and is returned as is when the filter sets no condition or the query
            // returns no rows.
            List<RnAdresniMisto> result = new List<RnAdresniMisto>();
            DataTable Tabulka;
            // Address points are read from the kzr_rn store, as are the street, part-of-town, MOMC
            // and municipality searches further down.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.kzr_rn);

            // The command is disposed at the end of the block. All parameters must be added before
            // GetData runs, in the same order as the ? placeholders appear in the final text,
            // because OLE DB binds them by position and not by name.
            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                // Inner joins require each address point to have a building object, a part of
                // town, a municipality and a district, so points missing any of those links are
                // not returned. Street, MOMC and post office are left joins, so their name columns
                // come back null when absent. The aliases give the joined columns names of their
                // own beside kzr_rn_adresni_misto.*.
                strBSelect.Append(@"Select kzr_rn_adresni_misto.*, kzr_rn_ulice.nazev as nazev_ulice, kzr_rn_obec.nazev as nazev_obce, kzr_rn_cast_obce.nazev as nazev_casti_obce, kzr_rn_okres.nazev as nazev_okresu, kzr_rn_adresni_posta.nazev as nazev_posty , kzr_rn_momc.nazev as nazev_momc, kzr_rn_stavebni_objekt.iskn_budova_id as budova_id, kzr_rn_stavebni_objekt.typ_kod as typ_kod From kzr_rn_adresni_misto left join kzr_rn_ulice ON kzr_rn_ulice.kod = kzr_rn_adresni_misto.ulice_kod join kzr_rn_stavebni_objekt on kzr_rn_adresni_misto.stavobj_kod = kzr_rn_stavebni_objekt.kod join kzr_rn_cast_obce on kzr_rn_cast_obce.kod = kzr_rn_stavebni_objekt.cobce_kod join kzr_rn_obec on kzr_rn_cast_obce.obec_kod = kzr_rn_obec.kod join kzr_rn_okres on kzr_rn_okres.kod = kzr_rn_obec.okres_kod left join kzr_rn_momc on kzr_rn_momc.kod = kzr_rn_stavebni_objekt.momc_kod left join kzr_rn_adresni_posta ON kzr_rn_adresni_posta.psc = kzr_rn_adresni_misto.adrp_psc");

                // The leading space matters: " Where" is exactly 6 characters. Each Length > 6
                // test below uses that to tell whether a condition has been appended yet, both to
                // decide on an " and" separator and to decide whether to query at all.
                strBWhere.Append(" Where");

                if (rnAdresniMistoFiltr.CisloDomovni != null)
                {
                    // The first condition goes straight after Where and later ones get " and" in
                    // front. Example: with CisloDomovni and PSC set, the text becomes " Where
                    // kzr_rn_adresni_misto.cislo_domovni = ? and kzr_rn_adresni_misto.adrp_psc =
                    // ?".
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_adresni_misto.cislo_domovni = ?");
                    cmd.Parameters.Add("@kzr_rn_adresni_misto.cislo_domovni", OleDbType.Integer).Value = rnAdresniMistoFiltr.CisloDomovni;
                }

                if (rnAdresniMistoFiltr.CisloOrientacni != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_adresni_misto.cislo_orientacni_hodnota = ?");
                    // The orientation number is bound as a Numeric of size 3 and compared exactly.
                    cmd.Parameters.Add("@kzr_rn_adresni_misto.cislo_orientacni_hodnota", OleDbType.Numeric, 3).Value = rnAdresniMistoFiltr.CisloOrientacni;
                }

                if (rnAdresniMistoFiltr.CisloOrientacniPismeno != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_adresni_misto.cislo_orientacni_pismeno = ?");
                    // The orientation letter is bound as a one-character VarChar and compared
                    // exactly, independently of the number above.
                    cmd.Parameters.Add("@kzr_rn_adresni_misto.cislo_orientacni_pismeno", OleDbType.VarChar, 1).Value = rnAdresniMistoFiltr.CisloOrientacniPismeno;
                }

                if (rnAdresniMistoFiltr.TypCislaDomovniho != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_stavebni_objekt.typ_kod = ?");
                    // The nullable type filter is unwrapped with .Value and cast to int before
                    // binding, and is compared with the building object's typ_kod rather than a
                    // column of the address point.
                    cmd.Parameters.Add("@kzr_rn_stavebni_objekt.typ_kod", OleDbType.Numeric,1).Value = (int)rnAdresniMistoFiltr.TypCislaDomovniho.Value;
                }

                if (rnAdresniMistoFiltr.PSC != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_adresni_misto.adrp_psc = ?");
                    // The postal code is compared with the address point's adrp_psc as an integer.
                    cmd.Parameters.Add("@kzr_rn_adresni_misto.adrp_psc", OleDbType.Integer).Value = rnAdresniMistoFiltr.PSC;
                }

                if (rnAdresniMistoFiltr.Ulice != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    // The street is matched by substring: the value is wrapped in % wildcards
                    // inside the SQL itself, so "Nov" matches every street whose name contains it,
                    // and address points on any such street qualify.
                    strBWhere.Append(" kzr_rn_adresni_misto.ulice_kod in (Select kzr_rn_ulice.kod from kzr_rn_ulice where kzr_rn_ulice.nazev like '%' + ? + '%')");
                    cmd.Parameters.Add("@kzr_rn_ulice.nazev", OleDbType.VarChar, 48).Value = rnAdresniMistoFiltr.Ulice;
                }

                if (rnAdresniMistoFiltr.MOMCNazev != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    // MOMC names are matched by substring in the same way, against the building
                    // object's momc_kod. Address points whose building has a null momc_kod never
                    // satisfy this IN test.
                    strBWhere.Append(" kzr_rn_stavebni_objekt.momc_kod in (Select kzr_rn_momc.kod from kzr_rn_momc where kzr_rn_momc.nazev like '%' + ? + '%')");
                    cmd.Parameters.Add("@kzr_rn_momc.nazev", OleDbType.VarChar, 48).Value = rnAdresniMistoFiltr.MOMCNazev;
                }
               
                // Municipality and part-of-town names share one subquery over parts of town joined
                // to their municipality. When both are set, they must hold for the same part of
                // town, not independently.
                if (rnAdresniMistoFiltr.Obec != null | rnAdresniMistoFiltr.CastObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    // The subquery's own Where is opened here and closed by the ")" below. At
                    // least one inner condition is always written, because this block runs only
                    // when Obec or CastObce is set.
                    strBWhere.Append(" kzr_rn_stavebni_objekt.cobce_kod in (Select kzr_rn_cast_obce.kod from kzr_rn_cast_obce join kzr_rn_obec on kzr_rn_obec.kod = kzr_rn_cast_obce.obec_kod Where ");

                    // Tracks whether the subquery already has a condition, since the outer Length
                    // > 6 test cannot tell what is inside the parentheses.
                    bool jeVnitrniPodminka = false;
                    // CastObce is written and its parameter added before Obec, which keeps the
                    // text order and the parameter order in step.
                    if (rnAdresniMistoFiltr.CastObce != null)
                    {
                        jeVnitrniPodminka = true;
                        strBWhere.Append(" kzr_rn_cast_obce.nazev like '%' + ? + '%'");
                        cmd.Parameters.Add("@kzr_rn_cast_obce.nazev", OleDbType.VarChar, 48).Value = rnAdresniMistoFiltr.CastObce;
                    }
                    if (rnAdresniMistoFiltr.Obec != null)
                    {
                        if (jeVnitrniPodminka)
                        {
                            strBWhere.Append(" and");
                        }
                        strBWhere.Append(" kzr_rn_obec.nazev like '%' + ? + '%'");
                        cmd.Parameters.Add("@kzr_rn_obec.nazev", OleDbType.VarChar, 48).Value = rnAdresniMistoFiltr.Obec;
                    }
                    strBWhere.Append(")");
                }

                // The extended filter adds conditions by update date and by district or
                // municipality code. It shares the same command and WHERE builder, so its
                // parameters follow any added above.
                if (rnAdresniMistoFiltr is RnAdresniMistoFiltrExtenedForInternalUse)
                {

                    // District and municipality codes are collected here, from either a strict
                    // name or an explicit code, and each produces at most one condition.
                    int? okresKod = null;
                    int? obecKod = null;

                    var extendedFilter = rnAdresniMistoFiltr as RnAdresniMistoFiltrExtenedForInternalUse;

                    if (extendedFilter.DatumAktualizaceOd != null)
                    {
                        appendTextToWhereWithAndIfNeeded(ref strBWhere, " (kzr_rn_adresni_misto.datum_aktualizace > ?)");
                        // Only the date part is bound and the test is strictly greater. Example: 5
                        // March 14:30 binds as 5 March 00:00, so a row stamped exactly at that
                        // midnight is excluded.
                        cmd.Parameters.Add("@adresniMistoDatumAktualizaceOd", OleDbType.DBDate).Value = extendedFilter.DatumAktualizaceOd.Value.Date;
                    }

                    if (!String.IsNullOrWhiteSpace(extendedFilter.OkresNazevStrict))
                    {
                        // The strict name must resolve to a code through RnOkres.GetKodByNazev. An
                        // unknown name stops the whole search with a DataException instead of
                        // returning an empty list.
                        int? kod = RnOkres.GetKodByNazev(extendedFilter.OkresNazevStrict);
                        if (kod != null)
                        {
                            okresKod = kod.Value;
                        }
                        else
                        {
                            throw new DataException(string.Format("Nelze nalézt okres '{0}'", extendedFilter.OkresNazevStrict));
                        }
                    }

                    // An explicit OkresKod is assigned after the name lookup and so takes
                    // precedence: if OkresNazevStrict resolves to 3701 and OkresKod is 3702, the
                    // query uses 3702. The name is still looked up first, so an unknown name
                    // throws even when a code is given.
                    if (extendedFilter.OkresKod != null)
                    {
                        okresKod = extendedFilter.OkresKod.Value;
                    }

                    // The municipality follows the same order: the strict name is resolved through
                    // RnObec.GetKodByNazev and throws when not found, then ObecKod overrides it.
                    if (!String.IsNullOrWhiteSpace(extendedFilter.ObecNazevStrict))
                    {
                        var kod = RnObec.GetKodByNazev(extendedFilter.ObecNazevStrict);
                        if (kod != null)
                        {
                            obecKod = kod.Value;
                        }
                        else
                        {
                            throw new DataException(string.Format("Nelze nalézt obec '{0}'", extendedFilter.ObecNazevStrict));
                        }
                    }

                    if (extendedFilter.ObecKod != null)
                    {
                        obecKod = extendedFilter.ObecKod.Value;
                    }

                    // Both code conditions compare against the joined kzr_rn_okres and kzr_rn_obec
                    // rows, so they restrict through the building's part of town and not through a
                    // column of the address point.
                    if (okresKod != null)
                    {
                        appendTextToWhereWithAndIfNeeded(ref strBWhere, " (kzr_rn_okres.kod = ?)");
                        cmd.Parameters.Add("@okresKod", OleDbType.Integer).Value = okresKod;
                    }

                    if (obecKod != null)
                    {
                        appendTextToWhereWithAndIfNeeded(ref strBWhere, " (kzr_rn_obec.kod = ?)");
                        cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = obecKod;
                    }
                }

                // Without any condition the query is not run and the empty list is returned, so an
                // all-null filter yields no address points rather than all of them.
                if (strBWhere.Length > 6)
                {
                    // The WHERE text begins with a space, which separates it from the last join of
                    // the SELECT text.
                    cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                    Tabulka = oDataConnector.GetData(cmd);

                    if (Tabulka.Rows.Count > 0)
                    {
                        foreach (DataRow dr in Tabulka.Rows)
                        {
                            RnAdresniMisto rnAdresniMisto = new RnAdresniMisto(dr, true);
                            result.Add(rnAdresniMisto);
                        }
                    }
                }
            }
            return result;
        }


        /// <summary>
        /// Appends a condition to a WHERE builder that began as " Where", writing " and " first
        /// when the builder is longer than those 6 characters. Example: after " Where x = ?",
        /// appending " (y = ?)" gives " Where x = ? and   (y = ?)", and the extra spaces do not
        /// change the SQL.
        /// </summary>
        static private void appendTextToWhereWithAndIfNeeded(ref StringBuilder whereCondition, string textToAppend)
        {
            if (whereCondition.Length > 6)
            {
                whereCondition.Append(" and ");
            }
            whereCondition.Append(String.Format(" {0}", textToAppend));
        }

        /// <summary>
        /// Vrátí seznam entit Osoba RŽP odpovídající zadanému filtru
        /// </summary>
        /// <param name="robOsobaFiltr">Filtr Osoby RŽP</param>
        /// <param name="kodAis">KOD AIS</param>
        /// <param name="agenda">KOD agendy z číselníku AGENDA_BASIC_DESC</param>
        /// <returns>Vrací seznam entit Osoba RŽP</returns>
        static public List<RobOsoba> VytvorSeznamOsobRob(RobOsobaFiltr robOsobaFiltr, int kodAis,string agenda, List<int> seznamIdAdresniMista)
        {
            List<RobOsoba> result = new List<RobOsoba>();
            DataTable Tabulka;
            // Persons come from the rob store. Unlike the register searches, this query always
            // runs, because the AIS and agenda conditions are always present.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.rob);

            // Here too, parameters are added in placeholder order, starting with AIS and agenda.
            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                AisData oAisData = new AisData();
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                // The trailing space lets an optional join be appended, and lets the WHERE text
                // follow directly.
                strBSelect.Append("Select kzr_rob_osoba.* From kzr_rob_osoba ");

                strBWhere.Append("Where kzr_rob_osoba.ais = ?");
                // The caller passes an AIS code, which is translated through
                // AisData.GetIdAisByCode. The returned value is what kzr_rob_osoba.ais is compared
                // with.
                cmd.Parameters.Add("@kzr_rob_osoba.ais", OleDbType.Integer).Value = oAisData.GetIdAisByCode(kodAis);

                strBWhere.Append(" and kzr_rob_osoba.kod_agenda = ?");
                // The agenda code is always a condition, so only persons recorded under that
                // agenda are returned.
                cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar,15).Value = agenda;

                // Name, surname, data box id and the two dates are exact matches, unlike the
                // substring matches of the address search.
                if (robOsobaFiltr.Jmeno != null)
                {
                    strBWhere.Append(" and kzr_rob_osoba.jmeno = ?");
                    cmd.Parameters.Add("@kzr_rob_osoba.jmeno", OleDbType.VarChar, 25).Value = robOsobaFiltr.Jmeno;
                }
                if (robOsobaFiltr.Prijmeni != null)
                {
                    strBWhere.Append(" and kzr_rob_osoba.prijmeni = ?");
                    cmd.Parameters.Add("@kzr_rob_osoba.prijmeni", OleDbType.VarChar, 50).Value = robOsobaFiltr.Prijmeni;
                }
                if (robOsobaFiltr.Idds != null)
                {
                    strBWhere.Append(" and kzr_rob_osoba.idds = ?");
                    cmd.Parameters.Add("@kzr_rob_osoba.idds", OleDbType.VarChar, 7).Value = robOsobaFiltr.Idds;
                }
                if (robOsobaFiltr.DatumNarozeni != null)
                {
                    strBWhere.Append(" and kzr_rob_osoba.narozeni_datum = ?");
                    cmd.Parameters.Add("@kzr_rob_osoba.narozeni_datum", OleDbType.Date).Value = robOsobaFiltr.DatumNarozeni;
                }
                if (robOsobaFiltr.DatumUmrti != null)
                {
                    strBWhere.Append(" and kzr_rob_osoba.umrti_datum = ?");
                    cmd.Parameters.Add("@kzr_rob_osoba.umrti_datum", OleDbType.Date).Value = robOsobaFiltr.DatumUmrti;
                }
                // The document table is joined only when a document number is given. Its join goes
                // into the SELECT text and its conditions into WHERE; this works because the join
                // text ends in a space before "Where".
                if (robOsobaFiltr.CisloDokladu != null)
                {
                    strBSelect.Append("join kzr_rob_doklad on kzr_rob_doklad.id_rob_osoba = kzr_rob_osoba.id_rob_osoba ");

                    strBWhere.Append(" and kzr_rob_doklad.cislo_dokladu = ?");
                    cmd.Parameters.Add("@kzr_rob_doklad.cislo_dokladu", OleDbType.VarChar, 20).Value = robOsobaFiltr.CisloDokladu;

                    // The document kind is used only together with a number; it is converted with
                    // Convert.ToString and bound as a two-character VarChar.
                    if (robOsobaFiltr.DruhDokladu != null)
                    {
                        strBWhere.Append(" and kzr_rob_doklad.druh_dokladu = ?");
                        cmd.Parameters.Add("@kzr_rob_doklad.druh_dokladu", OleDbType.VarChar,2).Value = Convert.ToString(robOsobaFiltr.DruhDokladu);
                    }
                }
                // seznamIdAdresniMista must not be null, since Count is read. An empty list adds
                // no address condition, so persons are then not restricted by address.
                if (seznamIdAdresniMista.Count > 0)
                {
                    // The alternatives are wrapped in parentheses so the or-chain stays a single
                    // term of the and-chain. Example: ids 10, 20, 30 give " and
                    // (kzr_rob_osoba.trvaly_pobyt_kod = ? or ... = ? or ... = ?)" with parameters
                    // suffixed 0, 1, 2 holding 10, 20, 30.
                    strBWhere.Append(" and (");
                    int iCyklus = 0;

                    foreach (int idAdresnihoMista in seznamIdAdresniMista)
                    {
                        // Only the first alternative is written without " or". iCyklus counts the
                        // alternatives and also gives each parameter label its own suffix.
                        if (iCyklus ==0)
                        {
                            strBWhere.Append("kzr_rob_osoba.trvaly_pobyt_kod = ?");                                                   
                        }
                        else
                        {
                            strBWhere.Append(" or kzr_rob_osoba.trvaly_pobyt_kod = ?");
                        }
                        cmd.Parameters.Add("@kzr_rob_osoba.trvaly_pobyt_kod" + iCyklus.ToString(), OleDbType.Integer).Value = idAdresnihoMista;
                        iCyklus++;
                    }
                    strBWhere.Append(")");
                }

                // Concatenating the two builders yields SELECT, any document join, then Where with
                // all conditions.
                cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                Tabulka = oDataConnector.GetData(cmd);

                // Each returned row becomes a RobOsoba; an empty table gives an empty list.
                foreach (DataRow dr in Tabulka.Rows)
                {
                    RobOsoba robOsoba = new RobOsoba(dr);
                    result.Add(robOsoba);
                }
                        
            }
            return result;

        }
        /// <summary>
        /// Vrátí seznam entit Osoba ROS odpovídající zadanému filtru
        /// </summary>
        /// <param name="rosOsobaFiltr">Filtr Osoby ROS</param>
        /// <param name="kodAis">KOD AIS</param>
        /// <param name="agenda">KOD agendy z číselníku AGENDA_BASIC_DESC</param>
        /// <returns>Vrací seznam entit Osoba ROS</returns>
        static public List<RosOsoba> VytvorSeznamOsobRos(RosOsobaFiltr rosOsobaFiltr, int kodAis, string agenda, List<int> seznamIdAdresniMista)
        {
            List<RosOsoba> result = new List<RosOsoba>();
            DataTable Tabulka;
            // Organisations come from the ros store. The query always runs, for the same reason as
            // the ROB search.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.ros);

            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                AisData oAisData = new AisData();
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                // The inner join to kzr_ros_osoba_agendy returns one row per agenda record of a
                // person, and each row becomes its own RosOsoba carrying that record's
                // obchodni_nazev and adresa_sidla_kod. Persons without any agenda record are not
                // returned.
                strBSelect.Append("Select kzr_ros_osoba.*, kzr_ros_osoba_agendy.obchodni_nazev, kzr_ros_osoba_agendy.adresa_sidla_kod From kzr_ros_osoba join kzr_ros_osoba_agendy ON kzr_ros_osoba.id_ros_osoba = kzr_ros_osoba_agendy.id_ros_osoba ");

                // "Where" has no leading space here and no length test follows. Each later
                // condition starts with " and" because the AIS condition always comes first.
                strBWhere.Append("Where");
                strBWhere.Append(" kzr_ros_osoba.ais = ?");
                cmd.Parameters.Add("@ais", OleDbType.Integer).Value = oAisData.GetIdAisByCode(kodAis);

                strBWhere.Append(" and kzr_ros_osoba.kod_agenda = ?");
                cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = agenda;

                if (rosOsobaFiltr.Ico != null)
                {
                    strBWhere.Append(" and kzr_ros_osoba.ico = ?");
                    // The ICO is an exact integer match on the person itself.
                    cmd.Parameters.Add("@kzr_ros_osoba.ico", OleDbType.Integer).Value = rosOsobaFiltr.Ico;
                }
                if (rosOsobaFiltr.ObchodniNazev != null)
                {
                    // The business name is matched by substring within the agenda record, with the
                    // % wildcards added in the SQL.
                    strBWhere.Append(" and kzr_ros_osoba_agendy.obchodni_nazev like '%' + ? + '%'");
                    cmd.Parameters.Add("@kzr_ros_osoba_agendy.obchodni_nazev", OleDbType.VarChar, 250).Value = rosOsobaFiltr.ObchodniNazev;
                }
                // The address alternatives are compared with the agenda record's seat address
                // code. They are built the same way as the permanent-residence list of
                // VytvorSeznamOsobRob, and the list must not be null.
                if (seznamIdAdresniMista.Count > 0)
                {
                    strBWhere.Append(" and (");
                    int iCyklus = 0;

                    foreach (int idAdresnihoMista in seznamIdAdresniMista)
                    {
                        if (iCyklus == 0)
                        {
                            strBWhere.Append("kzr_ros_osoba_agendy.adresa_sidla_kod = ?");                            
                        }
                        else
                        {
                            strBWhere.Append(" or kzr_ros_osoba_agendy.adresa_sidla_kod = ?");
                        }
                        cmd.Parameters.Add("@kzr_ros_osoba_agendy.adresa_sidla_kod" + iCyklus.ToString(), OleDbType.Integer).Value = idAdresnihoMista;
                        iCyklus++;
                    }
                    strBWhere.Append(")");
                }

                cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                Tabulka = oDataConnector.GetData(cmd);
                foreach (DataRow dr in Tabulka.Rows)
                {
                    RosOsoba rosOsoba = new RosOsoba(dr);
                    result.Add(rosOsoba);
                }         
            }
            return result;


        }

        /// <summary>
        /// Vrátí seznam entit RnUlice odpovídající zadanému filtru
        /// </summary>
        /// <param name="RnUliceFiltr">Filtr Ulice</param>
        /// <returns>Vrací seznam entit RnUlice</returns>
        static public List<RnUlice> VytvorSeznamUlic(RnUliceFiltr RnUliceFiltr)
        {
            List<RnUlice> result = new List<RnUlice>();
            DataTable Tabulka;
            // Street search in the kzr_rn store, where each filter property adds one exact-match
            // condition.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.kzr_rn);

            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                // Because of the inner joins, a street is returned only together with its
                // municipality and district. The extra columns give their names and the district
                // code.
                strBSelect.Append(@"Select kzr_rn_ulice.*, kzr_rn_obec.nazev as nazev_obce, kzr_rn_okres.nazev as nazev_okresu, kzr_rn_okres.kod as kod_okresu From kzr_rn_ulice join kzr_rn_obec ON kzr_rn_ulice.obec_kod = kzr_rn_obec.kod join kzr_rn_okres on kzr_rn_obec.okres_kod = kzr_rn_okres.kod");

                // The same 6-character " Where" rule as in the address search decides the
                // separators and whether the query runs.
                strBWhere.Append(" Where");

                if (RnUliceFiltr.KodUlice != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_ulice.kod = ?");
                    cmd.Parameters.Add("@kzr_rn_ulice.kod", OleDbType.Integer).Value = RnUliceFiltr.KodUlice;
                }
                if (RnUliceFiltr.KodObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_ulice.obec_kod = ?");
                    cmd.Parameters.Add("@kzr_rn_ulice.obec_kod", OleDbType.Integer).Value = RnUliceFiltr.KodObce;
                }
                if (RnUliceFiltr.KodOkresu != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    // District filtering goes through the joined municipality's okres_kod, not
                    // through a column of the street.
                    strBWhere.Append(" kzr_rn_obec.okres_kod = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.okres_kod", OleDbType.Integer).Value = RnUliceFiltr.KodOkresu;
                }

                if (RnUliceFiltr.Ulice != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    // Names are compared by equality, so "Nov" does not find "Nová". The Ulice
                    // filter of the address search is the one that uses LIKE.
                    strBWhere.Append(" kzr_rn_ulice.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_ulice.nazev", OleDbType.VarChar, 48).Value = RnUliceFiltr.Ulice;
                }

                if (RnUliceFiltr.Obec != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_obec.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.nazev", OleDbType.VarChar, 48).Value = RnUliceFiltr.Obec;
                }

                if (RnUliceFiltr.Okres != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_okres.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_okres.nazev", OleDbType.VarChar, 48).Value = RnUliceFiltr.Okres;
                }

                // No condition means no query: an all-null filter returns an empty list.
                if (strBWhere.Length > 6)
                {
                    cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                    Tabulka = oDataConnector.GetData(cmd);

                    if (Tabulka.Rows.Count > 0)
                    {
                        foreach (DataRow dr in Tabulka.Rows)
                        {
                            RnUlice RnUlice = new RnUlice(dr, true);
                            result.Add(RnUlice);
                        }
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Vrátí seznam entit RnCastObce odpovídající zadanému filtru
        /// </summary>
        /// <param name="RnCastObceFiltr">Filtr Část obce</param>
        /// <returns>Vrací seznam entit RnCastObce</returns>  
        static public List<RnCastObce> VytvorSeznamCastObce(RnCastObceFiltr RnCastObceFiltr)
        {
            List<RnCastObce> result = new List<RnCastObce>();
            DataTable Tabulka;
            // The part-of-town search follows the pattern and joins of the street search, keyed on
            // kzr_rn_cast_obce.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.kzr_rn);

            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                strBSelect.Append(@"Select kzr_rn_cast_obce.*, kzr_rn_obec.nazev as nazev_obce, kzr_rn_okres.nazev as nazev_okresu, kzr_rn_okres.kod as kod_okresu From kzr_rn_cast_obce join kzr_rn_obec ON kzr_rn_cast_obce.obec_kod = kzr_rn_obec.kod join kzr_rn_okres on kzr_rn_obec.okres_kod = kzr_rn_okres.kod");

                strBWhere.Append(" Where");

                if (RnCastObceFiltr.KodCastObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_cast_obce.kod = ?");
                    cmd.Parameters.Add("@kzr_rn_cast_obce.kod", OleDbType.Integer).Value = RnCastObceFiltr.KodCastObce;
                }
                if (RnCastObceFiltr.KodObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_cast_obce.obec_kod = ?");
                    // KodObce compares the part of town's own obec_kod, while KodOkresu below goes
                    // through the joined municipality.
                    cmd.Parameters.Add("@kzr_rn_cast_obce.obec_kod", OleDbType.Integer).Value = RnCastObceFiltr.KodObce;
                }
                if (RnCastObceFiltr.KodOkresu != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_obec.okres_kod = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.okres_kod", OleDbType.Integer).Value = RnCastObceFiltr.KodOkresu;
                }

                if (RnCastObceFiltr.CastObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_cast_obce.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_cast_obce.nazev", OleDbType.VarChar, 48).Value = RnCastObceFiltr.CastObce;
                }

                if (RnCastObceFiltr.Obec != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_obec.nazev = ?");
                    // Binding is by position, so this parameter fills the kzr_rn_obec.nazev
                    // placeholder whatever its label says.
                    cmd.Parameters.Add("@kzr_rn_obec.nazev = ?", OleDbType.VarChar, 48).Value = RnCastObceFiltr.Obec;
                }

                if (RnCastObceFiltr.Okres != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_okres.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_okres.nazev = ?", OleDbType.VarChar, 48).Value = RnCastObceFiltr.Okres;
                }

                if (strBWhere.Length > 6)
                {
                    cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                    Tabulka = oDataConnector.GetData(cmd);

                    if (Tabulka.Rows.Count > 0)
                    {
                        foreach (DataRow dr in Tabulka.Rows)
                        {
                            RnCastObce RnCastObce = new RnCastObce(dr, true);
                            result.Add(RnCastObce);
                        }
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Vrátí seznam entit RnMOMC odpovídající zadanému filtru
        /// </summary>
        /// <param name="RnMOMCFiltr">Filtr MOMC</param>
        /// <returns>Vrací seznam entit RnMOMC</returns>        
        static public List<RnMOMC> VytvorSeznamMOMC(RnMOMCFiltr RnMOMCFiltr)
        {
            List<RnMOMC> result = new List<RnMOMC>();
            DataTable Tabulka;
            // The MOMC search uses the same pattern over kzr_rn_momc. KodObce compares the MOMC's
            // own obec_kod, and KodOkresu goes through the joined municipality.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.kzr_rn);

            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                strBSelect.Append(@"Select kzr_rn_momc.*, kzr_rn_obec.nazev as nazev_obce, kzr_rn_okres.nazev as nazev_okresu, kzr_rn_okres.kod as kod_okresu From kzr_rn_momc join kzr_rn_obec ON kzr_rn_momc.obec_kod = kzr_rn_obec.kod join kzr_rn_okres on kzr_rn_obec.okres_kod = kzr_rn_okres.kod");

                strBWhere.Append(" Where");

                if (RnMOMCFiltr.KodMOMC != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_momc.kod = ?");
                    cmd.Parameters.Add("@kzr_rn_momc.kod", OleDbType.Integer).Value = RnMOMCFiltr.KodMOMC;
                }
                if (RnMOMCFiltr.KodObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_momc.obec_kod = ?");
                    cmd.Parameters.Add("@kzr_rn_momc.obec_kod", OleDbType.Integer).Value = RnMOMCFiltr.KodObce;
                }
                if (RnMOMCFiltr.KodOkresu != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_obec.okres_kod = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.okres_kod", OleDbType.Integer).Value = RnMOMCFiltr.KodOkresu;
                }

                if (RnMOMCFiltr.MOMC != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_momc.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_momc.nazev", OleDbType.VarChar, 48).Value = RnMOMCFiltr.MOMC;
                }

                if (RnMOMCFiltr.Obec != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_obec.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.nazev = ?", OleDbType.VarChar, 48).Value = RnMOMCFiltr.Obec;
                }

                if (RnMOMCFiltr.Okres != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_okres.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_okres.nazev = ?", OleDbType.VarChar, 48).Value = RnMOMCFiltr.Okres;
                }

                if (strBWhere.Length > 6)
                {
                    cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                    Tabulka = oDataConnector.GetData(cmd);

                    if (Tabulka.Rows.Count > 0)
                    {
                        foreach (DataRow dr in Tabulka.Rows)
                        {
                            RnMOMC RnMOMC = new RnMOMC(dr, true);
                            result.Add(RnMOMC);
                        }
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Vrátí seznam entit RnObec odpovídající zadanému filtru
        /// </summary>
        /// <param name="RnObecFiltr">Filtr Obce</param>
        /// <returns>Vrací seznam entit RnObec</returns>
        static public List<RnObec> VytvorSeznamObec(RnObecFiltr RnObecFiltr)
        {
            List<RnObec> result = new List<RnObec>();
            DataTable Tabulka;
            // The municipality search needs only the district join, and KodObce compares
            // kzr_rn_obec.kod directly.
            DataConnector oDataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.kzr_rn);

            using (OleDbCommand cmd = oDataConnector.GetNewCommand())
            {
                StringBuilder strBSelect = new StringBuilder();
                StringBuilder strBWhere = new StringBuilder();

                strBSelect.Append(@"Select kzr_rn_obec.*, kzr_rn_okres.nazev as nazev_okresu, kzr_rn_okres.kod as kod_okresu From kzr_rn_obec join kzr_rn_okres on kzr_rn_obec.okres_kod = kzr_rn_okres.kod");

                strBWhere.Append(" Where");

                if (RnObecFiltr.KodObce != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");
                    }
                    strBWhere.Append(" kzr_rn_obec.kod = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.kod", OleDbType.Integer).Value = RnObecFiltr.KodObce;
                }
                if (RnObecFiltr.KodOkresu != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_obec.okres_kod = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.okres_kod", OleDbType.Integer).Value = RnObecFiltr.KodOkresu;
                }

                if (RnObecFiltr.Obec != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        strBWhere.Append(" and");

                    }
                    strBWhere.Append(" kzr_rn_obec.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_obec.nazev = ?", OleDbType.VarChar, 48).Value = RnObecFiltr.Obec;
                }


                if (RnObecFiltr.Okres != null)
                {
                    if (strBWhere.Length > 6)
                    {
                        // This separator has a trailing space, giving a double space before the
                        // condition, which the SQL ignores.
                        strBWhere.Append(" and ");
                    }
                    strBWhere.Append(" kzr_rn_okres.nazev = ?");
                    cmd.Parameters.Add("@kzr_rn_okres.nazev = ?", OleDbType.VarChar, 48).Value = RnObecFiltr.Okres;
                }

                if (strBWhere.Length > 6)
                {
                    cmd.CommandText = strBSelect.ToString() + strBWhere.ToString();
                    Tabulka = oDataConnector.GetData(cmd);

                    if (Tabulka.Rows.Count > 0)
                    {
                        foreach (DataRow dr in Tabulka.Rows)
                        {
                            RnObec RnObec = new RnObec(dr, true);
                            result.Add(RnObec);
                        }
                    }
                }
            }
            return result;
        }
        #region Zakonny log

        /// <summary>
        /// Metoda vytvoří nový záznam v logu zákonném LogZakonny.
        /// </summary>
        /// <param name="autorizacniToken">AuthorizationToken obdrzen z IDM</param>
        /// <param name="prihlasovaciToken">ProvisioningToken obdrzen z IDM</param>
        /// <param name="log">Seznam changelogů</param>
        internal static void zapisZakonnyLog(AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken, List<string> log)
        {
            // An empty list writes nothing and cannot throw.
            if (log.Count > 0)
            {
                bool result;
                string text;
                // The entries are joined into one text, for example ["a", "b"] becomes "a, b", and
                // written as a single log record together with both tokens.
                LogZakonny.VytvoritNovyLogZakonny(out result, out text, autorizacniToken, prihlasovaciToken, string.Join(", ", log.ToArray()));
                // LogZakonny reports failure through the out flag instead of throwing, so the
                // message it returns is raised here as a DataException.
                if (!result)
                {
                    throw new DataException(text);
                }
            }

        }
        #endregion

        #region Versioning

        /// <summary>
        /// Vrátí verzi aktuálně běžící aplikace (file version numberu)
        /// </summary>
        public static String GetVersion()
        {
            // GetExecutingAssembly returns the assembly containing this code, so the version is
            // that of this business library, not that of the calling application.
            Assembly assembly = Assembly.GetExecutingAssembly();
            AssemblyName assemblyName = assembly.GetName();

            // This is the fallback when the assembly carries no AssemblyFileVersionAttribute; the
            // text is returned exactly as written.
            String version = String.Format("Unknow version of {0}", assemblyName.Name);
            AssemblyFileVersionAttribute attribute = Attribute.GetCustomAttribute(assembly, typeof(AssemblyFileVersionAttribute)) as AssemblyFileVersionAttribute;

            if (attribute != null)
            {
                // The file version string as stored in the attribute, which may differ from the
                // assembly version held in the name.
                version = attribute.Version;
            }
            return version;
        }
        #endregion
    }
}
