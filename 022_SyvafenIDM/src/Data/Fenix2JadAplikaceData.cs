/*
 * Static queries over jad_f2_aplikace. The list method builds its WHERE text from a flag and a
 * type list, binds the validity window to the server's date and time, and turns each returned row
 * into a Fenix2JadAplikace through its DataRow constructor. The existence checks bind the same
 * window plus a name or a type, and return the query's scalar, or 0 when it has none. The type
 * helpers read the typ column to find its highest value or the first gap in the sequence. Errors
 * from the database calls are rethrown as DataException.
 */
#region

using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;
using Syvafen.Core.InstanceService;
using Syvafen.Core.InstanceService.Paging;
using Syvafen.Core.Patterns.Ioc;
using Syvafen.IDM.InstanceService;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;

#endregion

namespace Syvafen.IDM.Data
{
    public class Fenix2JadAplikaceData : BaseDataObject
    {
        #region Fenix II data methods

        /// <summary>
        /// Rows of type 1 are always left out. With zobrazitNeplatneZaznamy true every other row is
        /// returned; otherwise only rows whose validity window contains the current server time.
        /// seznamTypu lists types to exclude: for {3, 5} the text " AND  NOT(typ IN (3,5))" is
        /// appended, while null or empty appends nothing. Results are sorted by nazev.
        /// </summary>
        public static List<Fenix2JadAplikace> SeznamVsechInternichAplikaciFenix2(bool zobrazitNeplatneZaznamy = false, int[] seznamTypu = null)
        {
            var seznam = new List<Fenix2JadAplikace>();
            var dc = DataConnector.GetInstance();
            var dcmd = dc.GetNewCommand();

            var podminka = string.Empty;
            string podminkaZobrazenyTypu = string.Empty;
            // The length of the exclusion list, or 0 when it is null; it decides whether the
            // exclusion text is appended.
            var maSeznamTypu = seznamTypu != null ? seznamTypu.Length : 0;

            if (seznamTypu != null && seznamTypu.Length > 0)
            {
                // The integers are joined straight into the SQL text rather than bound as
                // parameters.
                podminkaZobrazenyTypu = $" NOT(typ IN ({string.Join(",", seznamTypu)}))";
            }
            
            dcmd.CommandType = CommandType.Text;

            try
            {
                if (zobrazitNeplatneZaznamy)
                {
                    podminka = maSeznamTypu > 0 ? $" AND {podminkaZobrazenyTypu}" : "";
                    dcmd.CommandText = $"SELECT * FROM jad_f2_aplikace WHERE typ <> 1 {podminka} ORDER BY nazev";
                }
                else
                {
                    var serverDateNow = dc.getServerDateTime();
                    // Both placeholders get the same moment, added in the order platnost_od then
                    // platnost_do, as they appear in the query.
                    dcmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = serverDateNow;
                    dcmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = serverDateNow;

                    podminka = maSeznamTypu > 0 ? $" AND {podminkaZobrazenyTypu}" : "";
                    dcmd.CommandText = $"SELECT * FROM jad_f2_aplikace WHERE typ <> 1 AND platnost_od<=? AND platnost_do>=? {podminka} ORDER BY nazev";
                }

                var seznamAplikaci = dc.GetData(dcmd);

                // A null result gives an empty list instead of an error.
                if (seznamAplikaci != null)
                {
                    foreach (DataRow dr in seznamAplikaci.Rows)
                    {
                        // The DataRow constructor also computes the per-type count behind
                        // JeZarazenaDoFenixu for each row.
                        seznam.Add(new Fenix2JadAplikace(dr));
                    }
                }

                return seznam;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při načítání seznamu všech interních aplikací pro Fenix .NET", e);
            }
            finally
            {
                // The connection is closed on success and on failure alike, after the rows have
                // been turned into objects.
                dc.CloseDatabase();
            }
        }

        // Ověření duplicity názvu interní aplikace podle hodnoty názvu
        public static int ExistujeAplikaceInterniPodleNazvu(string nazev, bool ukazInfo = true)
        {
            // The empty-name check is enforced only when ukazInfo is true.
            var vysledek = 0;
            if ((string.IsNullOrEmpty(nazev)) & ukazInfo)
            {
                throw new DataException(
                    "Vstupní hodnota názvu interní aplikace je prázdná, nelze ověřit existenci záznamu v databázi.");
            }

            int? platneVazby = 0;
            var dc = DataConnector.GetInstance();
            var dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;

            var dateNow = dc.getServerDateTime();
            dcmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = dateNow;
            dcmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = dateNow;
            // The name is trimmed before it is bound, as FillObject trims loaded names.
            dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = nazev.Trim();
            var sqlString =
                "SELECT * FROM jad_f2_aplikace WHERE platnost_od<=? AND platnost_do>=? AND nazev =?";

            try
            {
                dcmd.CommandText = sqlString;
                // Only rows valid at this moment take part, so an expired record with the same
                // name is not counted.
                platneVazby = dc.GetScalar(dcmd);
                if (platneVazby.HasValue) vysledek = platneVazby.Value;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při ověření duplicity názvu interní aplikace Fenix .NET", e);
            }

            return vysledek;
        }

        // Ověření duplicity typu interní aplikace podle hodnoty typu
        public static int ExistujeAplikaceInterniPodleTypu(int typ, bool ukazInfo = true)
        {
            // Same validity-window check as the name variant, keyed on typ; returns 0 when the
            // scalar has no value.
            var vysledek = 0;

            int? platneVazby = 0;
            var dc = DataConnector.GetInstance();
            var dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;

            var dateNow = dc.getServerDateTime();
            dcmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = dateNow;
            dcmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = dateNow;
            // OleDb binds by position, so this parameter's name does not need to match the typ
            // column it fills.
            dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Convert.ToInt32(typ);
            var sqlString =
                "SELECT * FROM jad_f2_aplikace WHERE platnost_od<=? AND platnost_do>=? AND typ =?";

            try
            {
                dcmd.CommandText = sqlString;
                platneVazby = dc.GetScalar(dcmd);
                if (platneVazby.HasValue) vysledek = platneVazby.Value;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při ověření duplicity typu interní aplikace Fenix .NET", e);
            }

            return vysledek;
        }

        // Ověření zda neexistuje ve velené řadě mezera, tedy jestli neexistuje nějakým neplatným záznamem blokován tento typ 
        public static int ExistujeChybejiciHodnotaProTyp()
        {
            // Returns the first missing successor among the stored types. Values are read in
            // ascending order, and for each value v the list is searched for v + 1. List.Find
            // returns 0 when nothing matches, so the first v without a successor gives v + 1. For
            // types 1, 2, 4 the result is 3; for 1, 2, 3 it is 4; with no rows or a null result it
            // is 1.
            var listHodnotTypu = new List<int>();
            var hodnota = 1;
            var dc = DataConnector.GetInstance();
            var dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;
            dcmd.CommandText = "SELECT typ FROM jad_f2_aplikace ORDER BY typ";
            try
            {
                var typy = dc.GetData(dcmd);
                if (typy != null)
                {
                    foreach (DataRow dr in typy.Rows)
                    {
                        // Direct unboxing: the column value must be a boxed Int32, otherwise the
                        // cast throws and is rethrown as DataException.
                        listHodnotTypu.Add((int)dr["typ"]);
                    }
                }
                else
                {
                    return hodnota;
                }
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při načítání seznamu všech typů interních aplikací Fenix .NET", e);
            }
            finally
            {
                // Closed before the gap search, which works only on the in-memory list.
                dc.CloseDatabase();
            }

            foreach (var item in listHodnotTypu)
            {
                if ((listHodnotTypu.Find(a => a == item + 1) == 0))
                {
                    hodnota = item + 1;
                    break;
                }
            }

            return hodnota;
        }

        /// <summary>
        /// Zjistí maximální hodnotu pro položku typ v tabulce jad_f2_aplikace
        /// </summary>
        public static int ZiskatMaximalniHodnotuPolozkyTyp()
        {
            var dc = DataConnector.GetInstance();
            OleDbCommand dcmd;
            dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;
            var sqlString = "SELECT MAX(typ) FROM jad_f2_aplikace";
            try
            {
                dcmd.CommandText = sqlString;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při získání hodnoty z tabulky jad_f2_aplikace ", e);
            }

            // On an empty table, where MAX yields no value, 0 is returned.
            return dc.GetScalar(dcmd).GetValueOrDefault();
        }

        // Ověření zda je nějaká interní aplikace zařazena do Fenixu 
        public static int AplikaceInterniZarazenaDoFenixu(int typ, bool ukazInfo = true)
        {
            // Runs the same query as ExistujeAplikaceInterniPodleTypu (rows valid now with the
            // given typ) and returns its scalar, or 0.
            var vysledek = 0;

            int? platneVazby = 0;
            var dc = DataConnector.GetInstance();
            var dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;

            var dateNow = dc.getServerDateTime();
            dcmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = dateNow;
            dcmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = dateNow;
            dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Convert.ToInt32(typ);
            var sqlString =
                "SELECT * FROM jad_f2_aplikace WHERE platnost_od<=? AND platnost_do>=? AND typ =?";

            try
            {
                dcmd.CommandText = sqlString;
                platneVazby = dc.GetScalar(dcmd);
                if (platneVazby.HasValue) vysledek = platneVazby.Value;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při ověření duplicity typu interní aplikace Fenix .NET", e);
            }

            return vysledek;
        }

        #endregion
    }
}
