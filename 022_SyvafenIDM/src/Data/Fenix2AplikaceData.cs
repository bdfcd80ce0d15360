/*
 * Reads registered applications from the Fenix2 store and counts them by internal type. Each
 * static query method follows the same path: get the Fenix2 connector, create a command and add
 * OleDb parameters in the order of the ? markers. It then assembles the SQL from a base condition,
 * optional filters and an ORDER BY, and turns each DataRow into a Fenix2Aplikace. Any failure is
 * rethrown as the project's DataException with the original as inner exception, and CloseDatabase
 * runs in finally on success and failure alike.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// The static methods return Fenix2Aplikace objects, not instances of this class.
    /// </summary>
    public class Fenix2AplikaceData : BaseDataObject
    {
        #region Members
        /// <summary>
        /// The backing fields are protected, so derived classes can read or set them directly,
        /// including _id, which has no public setter.
        /// </summary>
        protected int _barva;

        protected string _connectstring = string.Empty;

        protected int _id;

        protected int _idConnect;

        protected bool _isDefault;

        protected int _kodAis;

        protected string _nazev = string.Empty;

        protected string _popis = string.Empty;

        protected bool _usefenixconnect;

        #endregion Members

        #region Construct

        /// <summary>
        /// Inicializuje instanci objektu pro novou čtenou aplikaci.
        /// </summary>
        public Fenix2AplikaceData()
        {
        }

        /// <summary>
        /// Inicializuje instanci objektu pro existující čtenou aplikaci s daným identifikačním číslem.
        /// </summary>
        /// <param name="id">Identifikační číslo existující registrované aplikace.</param>
        public Fenix2AplikaceData(int id)
        {
        }

        #endregion Construct

        #region Properties

        /// <summary>
        /// barva and the other settable properties store values as given, with no checks; string
        /// fields start empty, numbers at 0 and flags false.
        /// </summary>
        public int barva
        {
            get
            {
                return _barva;
            }

            set
            {
                _barva = value;
            }
        }

        public string connectstring
        {
            get
            {
                return _connectstring;
            }

            set
            {
                _connectstring = value;
            }
        }

        /// <summary>
        /// Read-only from outside; inside the class hierarchy _id changes only through the
        /// protected field.
        /// </summary>
        public int Id
        {
            get
            {
                return _id;
            }
        }

        public int idConnect
        {
            get
            {
                return _idConnect;
            }

            set
            {
                _idConnect = value;
            }
        }

        public bool is_default
        {
            get
            {
                return _isDefault;
            }

            set
            {
                _isDefault = value;
            }
        }

        public int kodAis
        {
            get
            {
                return _kodAis;
            }

            set
            {
                _kodAis = value;
            }
        }

        public string nazev
        {
            get
            {
                return _nazev;
            }

            set
            {
                _nazev = value;
            }
        }

        public string popis
        {
            get
            {
                return _popis;
            }

            set
            {
                _popis = value;
            }
        }

        public bool usefenixconnect
        {
            get
            {
                return _usefenixconnect;
            }

            set
            {
                _usefenixconnect = value;
            }
        }

        #endregion Properties

        #region Static methods (and private: static methods for generating SQL queries)

        /// <summary>
        /// Lists the applications of one Fenix instance, joined to their type's name and validity
        /// dates. seznamTypuAplikaci excludes the listed types rather than selecting them, and by
        /// default only rows with stav_hist 3 are taken.
        /// </summary>
        public static List<Fenix2Aplikace> SeznamAplikaciProJedenFenix(int idFenix, bool zobrazitNeplatneZaznamy = false,
            int[] seznamTypuAplikaci = null)
        {
            string podminkaTypuAplikaci = string.Empty;

            // A null or empty array adds no type condition. For {3, 5} the fragment is AND
            // NOT(jad_f2_aplikace.typ IN (3,5)).
            if (seznamTypuAplikaci != null && seznamTypuAplikaci.Length > 0)
            {
                podminkaTypuAplikaci = " AND NOT(jad_f2_aplikace.typ IN (" + string.Join(",", seznamTypuAplikaci) + ")) ";
            }

            var seznam = new List<Fenix2Aplikace>();

            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix2);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            // OleDb binds parameters by position, not by name, so this one fills the single ? in
            // the id_fenix condition.
            cmd.Parameters.Add("@idFenix", OleDbType.Integer).Value = idFenix;
            string zakladniPodminka = "SELECT usr_aplikace.*, jad_f2_aplikace.nazev as typ_nazev, jad_f2_aplikace.platnost_od as typ_platnost_od, jad_f2_aplikace.platnost_do as typ_platnost_do, stav_hist " +
                              " FROM usr_aplikace, usr_common, jad_f2_aplikace " +
                              " WHERE id_apl=id" +
                              " AND jad_f2_aplikace.typ = usr_aplikace.typ" +
                              " AND id_fenix=?";
            // With the flag set, rows with stav_hist 2 are accepted as well as rows with 3.
            string podminkaPlatnosti = zobrazitNeplatneZaznamy ? " AND (stav_hist = 2 OR stav_hist = 3)" : " AND stav_hist = 3";
            string orderBy = " ORDER BY jad_f2_aplikace.nazev";
            // The order of the parts matters: the base WHERE, then the type exclusion, then
            // validity, and ORDER BY last. Each filter fragment starts with AND and must come
            // before ORDER BY.
            cmd.CommandText = zakladniPodminka + podminkaTypuAplikaci + podminkaPlatnosti + orderBy;

            try
            {
                var dt = dc.GetData(cmd);

                // A null table yields an empty list rather than null.
                if (dt != null)
                {
                    foreach (DataRow row in dt.Rows)
                    {
                        // Each row carries the usr_aplikace columns plus typ_nazev,
                        // typ_platnost_od, typ_platnost_do and stav_hist; every listing here hands
                        // rows of this shape to Fenix2Aplikace.
                        seznam.Add(new Fenix2Aplikace(row));
                    }
                }

                // finally still runs after this return, so CloseDatabase follows the building of
                // the list.
                return seznam;
            }
            catch (System.Exception e)
            {
                // Any error, including a Fenix2Aplikace constructor failing on a row, is wrapped
                // here with the original kept as inner exception.
                throw new DataException("Chyba při načítání seznamu aplikací pro zadaný Fenix", e);
            }
            finally
            {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Lists the applications a user holds rights to in one Fenix instance. The user (uc1), the
        /// application (uc2) and the Fenix instance (uc3) must all have stav_hist 3. A rights row
        /// counts only where id_zaz equals id_zaz_smaz, and the user is chained through
        /// uos1.id_oprav_subj, c.id_uziv and uao1.id_opravs.
        /// </summary>
        public static List<Fenix2Aplikace> SeznamAplikaciUzivatele(int idFenix, int id_uzivatel)
        {
            string podminkaTypuAplikaci = string.Empty;

            var seznam = new List<Fenix2Aplikace>();

            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix2);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idFenix", OleDbType.Integer).Value = idFenix;
            // Added after @idFenix because the ? markers appear in that order: ua.id_fenix first,
            // then c.id_uziv.
            cmd.Parameters.Add("@id_uzivatel", OleDbType.Integer).Value = id_uzivatel;
            /* 
             * due incomplete operations, app could be accesible, roles too, but without matching type, so the name could not be picked
             */
            string zakladniPodminka = "SELECT ua.*, jad_f2_aplikace.nazev as typ_nazev, jad_f2_aplikace.platnost_od as typ_platnost_od, jad_f2_aplikace.platnost_do as typ_platnost_do, uc2.stav_hist " +
                                      " FROM usr_apl_opravs uao1, jad_f2_aplikace, usr_common uc1, usr_oprav_subj uos1, usr_uziv c" +
                                      " , usr_aplikace ua, usr_common uc2, usr_fenix uf, usr_common uc3 " +
                                      " WHERE   uf.id_fenix = ua.id_fenix AND uc3.id = uf.id_fenix and uc3.stav_hist = 3" +
                                      " AND  ua.id_apl = uao1.id_apl AND uc2.id = ua.id_apl and uc2.stav_hist = 3" +
                                      " AND  uc1.stav_hist = 3 AND uc1.id=uos1.id_oprav_subj and uos1.id_oprav_subj=c.id_uziv and c.id_uziv = uao1.id_opravs" +
                                      " AND  jad_f2_aplikace.typ = ua.typ" +
                                      " AND  uao1.id_zaz=uao1.id_zaz_smaz AND ua.id_fenix = ? AND c.id_uziv = ?";
            string orderBy = " ORDER BY ua.nazev";
            // Sorted by the application's own name ua.nazev, not by the type name.
            cmd.CommandText = zakladniPodminka + podminkaTypuAplikaci + orderBy; 
            try
            {
                var dt = dc.GetData(cmd);

                if (dt != null)
                {
                    foreach (DataRow row in dt.Rows)
                    {
                        seznam.Add(new Fenix2Aplikace(row));
                    }
                }

                return seznam;
            }
            catch (System.Exception e)
            {
                throw new DataException("Chyba při načítání seznamu aplikací pro uživatele", e);
            }
            finally
            {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// The same query as SeznamAplikaciUzivatele, but with usr_skupina in place of usr_uziv. It
        /// lists the applications whose rights are held by a group, where c.id_skup must match both
        /// uos1.id_oprav_subj and uao1.id_opravs.
        /// </summary>
        public static List<Fenix2Aplikace> SeznamAplikaciSkupiny(int idFenix, int idSkupina)
        {
            string podminkaTypuAplikaci = string.Empty;

            var seznam = new List<Fenix2Aplikace>();

            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix2);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idFenix", OleDbType.Integer).Value = idFenix;
            // Fills the second ?, c.id_skup = ?. Swapping the two Add calls would swap the Fenix
            // and group ids.
            cmd.Parameters.Add("@idSkupina", OleDbType.Integer).Value = idSkupina;
            string zakladniPodminka = "SELECT ua.*, jad_f2_aplikace.nazev as typ_nazev, jad_f2_aplikace.platnost_od as typ_platnost_od, jad_f2_aplikace.platnost_do as typ_platnost_do, uc2.stav_hist " +
                                      " FROM usr_apl_opravs uao1, jad_f2_aplikace, usr_common uc1, usr_oprav_subj uos1, usr_skupina c" +
                                      " , usr_aplikace ua, usr_common uc2, usr_fenix uf, usr_common uc3 " +
                                      " WHERE   uf.id_fenix = ua.id_fenix AND uc3.id = uf.id_fenix and uc3.stav_hist = 3" +
                                      " AND  ua.id_apl = uao1.id_apl AND uc2.id = ua.id_apl and uc2.stav_hist = 3" +
                                      " AND  uc1.stav_hist = 3 AND uc1.id=uos1.id_oprav_subj and uos1.id_oprav_subj=c.id_skup and c.id_skup = uao1.id_opravs" +
                                      " AND  jad_f2_aplikace.typ = ua.typ" +
                                      " AND  uao1.id_zaz=uao1.id_zaz_smaz AND ua.id_fenix = ? AND c.id_skup = ?";
            string orderBy = " ORDER BY ua.nazev";
            cmd.CommandText = zakladniPodminka + podminkaTypuAplikaci + orderBy;
            try
            {
                var dt = dc.GetData(cmd);

                if (dt != null)
                {
                    foreach (DataRow row in dt.Rows)
                    {
                        seznam.Add(new Fenix2Aplikace(row));
                    }
                }

                // A group with no rights rows, or an unknown idSkupina, gives an empty list, not
                // an error.
                return seznam;
            }
            catch (System.Exception e)
            {
                throw new DataException("Chyba při načítání seznamu aplikací pro skupinu uživatelů", e);
            }
            finally
            {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Zjištění, kolik aplikací bylo zaregistrováno s daným typem interní aplikace
        /// </summary>
        /// <param name="typAplikace">Typ interní aplikace</param>
        /// <param name="zobrazitNeplatneZaznamy">Indikace, zda se mají převzít i neplatné záznamy</param>
        /// <returns>Počet aplikací</returns>
        public static int PocetInternichAplikaciZarazenychPodleTypu(int typAplikace, bool zobrazitNeplatneZaznamy = false)
        {
            // Never returned as a default: if GetScalar fails, the method throws instead.
            int vysledek = 0;
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix2);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            // The only ? in the query is usr_aplikace.typ, so this single parameter is all it
            // needs.
            cmd.Parameters.Add("@typAplikace", OleDbType.Integer).Value = typAplikace;
            string zakladniPodminka = "SELECT count(*) " +
                              " FROM usr_aplikace, usr_common, jad_f2_aplikace " +
                              " WHERE id_apl=id" +
                              " AND jad_f2_aplikace.typ = usr_aplikace.typ" +
                              " AND usr_aplikace.typ=?";
            string podminkaPlatnosti = zobrazitNeplatneZaznamy ? " AND (stav_hist = 2 OR stav_hist = 3)" : " AND stav_hist = 3";
            // orderBy is empty because a single count row needs no ordering.
            string orderBy = "";
            cmd.CommandText = zakladniPodminka + podminkaPlatnosti + orderBy;
            try
            {
                // count(*) yields one row with one value, read here through GetScalar's Value.
                vysledek = dc.GetScalar(cmd).Value;
            }
            catch (System.Exception e)
            {
                throw new DataException("Chyba při zjištění počtu interních aplikací v aplikacích Fenix .NET", e);
            }
            finally
            {
                dc.CloseDatabase();
            }
            // Returned after finally has closed the connection.
            return vysledek;
        }

        /// <summary>
        /// Lists every application of the given internal type across all Fenix instances, since
        /// there is no id_fenix condition. The FROM, WHERE and validity switch are the same as in
        /// PocetInternichAplikaciZarazenychPodleTypu, so for equal arguments the list holds the
        /// rows that method counts.
        /// </summary>
        public static List<Fenix2Aplikace> SeznamAplikaciPodleTypuInterniAplikace(int typAplikace, bool zobrazitNeplatneZaznamy = false)
        {
            var seznam = new List<Fenix2Aplikace>();

            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix2);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@typAplikace", OleDbType.Integer).Value = typAplikace;
            string zakladniPodminka = "SELECT usr_aplikace.*, jad_f2_aplikace.nazev as typ_nazev, jad_f2_aplikace.platnost_od as typ_platnost_od, jad_f2_aplikace.platnost_do as typ_platnost_do, stav_hist " +
                              " FROM usr_aplikace, usr_common, jad_f2_aplikace " +
                              " WHERE id_apl=id" +
                              " AND jad_f2_aplikace.typ = usr_aplikace.typ" +
                              " AND usr_aplikace.typ=?";
            string podminkaPlatnosti = zobrazitNeplatneZaznamy ? " AND (stav_hist = 2 OR stav_hist = 3)" : " AND stav_hist = 3";
            string orderBy = " ORDER BY nazev";
            cmd.CommandText = zakladniPodminka + podminkaPlatnosti + orderBy;

            try
            {
                var dt = dc.GetData(cmd);

                if (dt != null)
                {
                    foreach (DataRow row in dt.Rows)
                    {
                        seznam.Add(new Fenix2Aplikace(row));
                    }
                }

                // A type with no matching applications gives an empty list, just as the count
                // method gives 0 for it.
                return seznam;
            }
            catch (System.Exception e)
            {
                throw new DataException("Chyba při načítání seznamu aplikací pro zadaný typ interní aplikace", e);
            }
            finally
            {
                dc.CloseDatabase();
            }
        }

        #endregion Static methods (and private: static methods for generating SQL queries)
    }
}
