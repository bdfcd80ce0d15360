/*
 * Read-only record of a row that links a receivable id from an earlier year (stary_rok_pohl_id,
 * with that year in stary_rok) to the receivable id in the new year. Its values come only from a
 * column row passed to the internal constructor, which runs the parameterless one first, so the
 * key starts at -1.
 */
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;

using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Business
{
    [
        ComClass("F7AA742C-7926-4823-B276-EBB0C5896735", "0DF879C5-E1BA-4C5C-B457-1DC6CEC0DFD2", "7856A03E-5BF3-4F50-913C-CFD34CB6A572"),
        ComDefaultInterface(typeof(IAsPohledavkaArchivni))
    ]
    public class AsPohledavkaArchivni : IAsPohledavkaArchivni
    {
        public int AsPohledavkaArchivniId { get; private set; }
        public int PohledavkaIdArchivni { get; private set; }
        public int PohledavkaIdNovyRok { get; private set; }
        public short StaryRok { get; private set; }

        /// <summary>
        /// Column layout for reading these rows, seeded from an empty instance; the names must
        /// match those read in _naplnit.
        /// </summary>
        internal static ColumnValueList GetStructure()
        {
            AsPohledavkaArchivni item = new AsPohledavkaArchivni();

            return new ColumnValueList()
            {
                new ColumnValue("id_as_pohl_pohl", item.AsPohledavkaArchivniId),
                new ColumnValue("stary_rok_pohl_id", item.PohledavkaIdArchivni),
                new ColumnValue("stary_rok", item.StaryRok),
                new ColumnValue("novy_rok_pohl_id", item.PohledavkaIdNovyRok)
            };
        }

        private void _naplnit(ColumnValueList row)
        {
            this.AsPohledavkaArchivniId = row.GetValue<int>("id_as_pohl_pohl");
            this.PohledavkaIdArchivni = row.GetValue<int>("stary_rok_pohl_id");
            this.StaryRok = row.GetValue<short>("stary_rok");
            this.PohledavkaIdNovyRok = row.GetValue<int>("novy_rok_pohl_id");
        }

        public AsPohledavkaArchivni()
        {
            this.AsPohledavkaArchivniId = -1;
        }

        /// <summary>
        /// Fills the properties from a row that is already loaded. Because the setters are private,
        /// this is the only way they get values other than the defaults.
        /// </summary>
        internal AsPohledavkaArchivni(ColumnValueList row)
            : this()
        {
            this._naplnit(row);
        }
    }
}
