/*
 * Holds one row of poh_as_ocplat_ocplat_uhrady, which pairs a PredpisOcplatId with an
 * UhradaOcplatId together with the amount paid, a flags integer and a note. Ulozit is the only
 * public database operation. It turns the properties into a column list through GetStructure and
 * _fillStructureWithData, then inserts a new row or updates the existing one depending on whether
 * the key is still the -1 set by the constructor.
 */
using Microsoft.VisualBasic;
using System.Data;
using System.Runtime.InteropServices;

using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// Asociace pohledavka-ocplat vs. uhrada-ocplat
    /// </summary>
    [
        ComClass("06212CEF-6919-4A20-82DF-6D8A25BDE249", "95827ACB-4F66-468E-9020-706371AE3727", "1FACB0F5-4AD2-48C4-AD7F-7193CF45E99C"),
        ComDefaultInterface(typeof(IAsOcplatOcplatUhrada))
    ]
    public class AsOcplatOcplatUhrada : BoInstance, IAsOcplatOcplatUhrada
    {
        #region Members
        /// <summary>
        /// Key of the row; it is -1 until Ulozit has inserted the row.
        /// </summary>
        private int _idAsOcplatOcplatUhrady;

        private int _uhradaOcplatId;

        private int _predpisOcplatId;

        private decimal _uhrazenaCastka;

        private int _flagy;

        private string _poznamka;
        #endregion

        #region Properties

        public int IdAsOcplatOcplatUhrady
        {
            get { return _idAsOcplatOcplatUhrady; }
            set { _idAsOcplatOcplatUhrady = value; }
        }

        public int PredpisOcplatId
        {
            get { return _predpisOcplatId; }
            set { _predpisOcplatId = value; }
        }

        public int UhradaOcplatId
        {
            get { return _uhradaOcplatId; }
            set { _uhradaOcplatId = value; }
        }

        // int v DB je dostačující
        public decimal UhrazenaCastka
        {
            get { return _uhrazenaCastka; }
            set { _uhrazenaCastka = value; }
        }

        public int Flagy
        {
            get { return _flagy; }
            set { _flagy = value; }
        }

        public string Poznamka
        {
            get { return _poznamka; }
            set { _poznamka = value; }
        }
        #endregion

        #region Database operations

        /// <summary>
        /// Column list with unqualified names, seeded from a fresh instance (ids -1, amount 0, note
        /// null). _fillStructureWithData and _naplnit must use exactly these names.
        /// </summary>
        private static ColumnValueList GetStructure()
        {
            AsOcplatOcplatUhrada asOcplatOcplatUhrada = new AsOcplatOcplatUhrada();

            return new ColumnValueList()
            {
                new ColumnValue("id_as_ocplat_ocplat_uhrady", asOcplatOcplatUhrada.IdAsOcplatOcplatUhrady),
                new ColumnValue("predpis_ocplat_id", asOcplatOcplatUhrada.PredpisOcplatId),
                new ColumnValue("uhrada_ocplat_id", asOcplatOcplatUhrada.UhradaOcplatId),
                new ColumnValue("uhrazena_castka", asOcplatOcplatUhrada.UhrazenaCastka),
                new ColumnValue("flagy", asOcplatOcplatUhrada.Flagy),
                new ColumnValue("poznamka", asOcplatOcplatUhrada.Poznamka),
            };
        }

        private void _fillStructureWithData(ColumnValueList col)
        {
            col.SetValue<int>("id_as_ocplat_ocplat_uhrady", IdAsOcplatOcplatUhrady);
            col.SetValue<int>("predpis_ocplat_id", PredpisOcplatId);
            col.SetValue<int>("uhrada_ocplat_id", UhradaOcplatId);
            col.SetValue<decimal>("uhrazena_castka", UhrazenaCastka);
            col.SetValue<int>("flagy", Flagy);
            col.SetValue<string>("poznamka", Poznamka);
        }

        private void _naplnit(ColumnValueList row)
        {
            IdAsOcplatOcplatUhrady = row.GetValue<int>("id_as_ocplat_ocplat_uhrady");
            PredpisOcplatId = row.GetValue<int>("predpis_ocplat_id");
            UhradaOcplatId = row.GetValue<int>("uhrada_ocplat_id");
            UhrazenaCastka = row.GetValue<int>("uhrazena_castka");
            Flagy = row.GetValue<int>("flagy");
            Poznamka = row.GetValue<string>("poznamka");
        }
            
        /// <summary>
        /// Saves the row: a key of -1 means insert, and any other value means update by that key.
        /// </summary>
        public void Ulozit()
        {
            ColumnValueList col = GetStructure();

            this._fillStructureWithData(col);

            int idNovehoZaznamu;

            if (IdAsOcplatOcplatUhrady == -1)
            {
                // Novy zaznam
                idNovehoZaznamu = DbServer.GetNextId("poh_as_ocplat_ocplat_uhrady", "id_as_ocplat_ocplat_uhrady");
                // The list still holds the -1 copied in by _fillStructureWithData, so the new id
                // is written into it before the insert text is built.
                col.SetValue<int>("id_as_ocplat_ocplat_uhrady", idNovehoZaznamu);

                string SQLInsert =
                    string.Format("Insert Into poh_as_ocplat_ocplat_uhrady ({0}) values ({1})",
                        col.GetSqlColumns(),
                        col.GetSqlValues());

                DbServer.ProvestSqlPrikaz(SQLInsert);

                // The key is stored only after the insert succeeds, so a later Ulozit updates this
                // row. If the insert throws, the key stays -1 and the next call asks for a fresh
                // id.
                IdAsOcplatOcplatUhrady = idNovehoZaznamu;
            }
            else
            {
                // Update existujiciho zaznamu
                string SQLUpdate =
                    string.Format("Update poh_as_ocplat_ocplat_uhrady Set {0} Where id_as_ocplat_ocplat_uhrady = {1}",
                        col.GetSqlUpdatePart(),
                        IdAsOcplatOcplatUhrady);

                DbServer.ProvestSqlPrikaz(SQLUpdate);
            }
        }
        #endregion

        #region Constructors
        /// <summary>
        /// All three ids start at -1, so Ulozit treats a new object as unsaved; the amount, flags
        /// and note keep their type defaults.
        /// </summary>
        public AsOcplatOcplatUhrada()
        {
            IdAsOcplatOcplatUhrady = -1;
            PredpisOcplatId = -1;
            UhradaOcplatId = -1;

        }
        #endregion
    }
}
