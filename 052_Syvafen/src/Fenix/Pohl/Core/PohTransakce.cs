/*
 * Describes a database transaction by a start counter and an isolation level, with enums for
 * isolation levels and server kinds. Both getters defer to a shared instance when one exists.
 * Because SpolecnaInstance returns null, JsemSpolecnaInstance is false for every object, so each
 * instance reports its own fields. DatCas returns DateTime.MinValue.
 */
using System;

namespace Syvafen.Fenix.Pohl.Core
{
    /// <summary>
    /// Databazova transakce v implementaci Pohledavek
    /// </summary>
    internal class PohTransakce
    {
        /// <summary>
        /// Levels 1 to 4 go from the weakest to the strictest standard isolation level; itNeurcena
        /// (-1) marks no level chosen.
        /// </summary>
        public enum enIzolaceTransakci
        {
            itNeurcena = -1,
            itReadUncommitted = 1,
            itReadCommitted = 2,
            itRepeatableRead = 3,
            itSerializable = 4
        }

        public enum enDatabazovyServer
        {
            dsNeurcen = 0,
            dsOracle = 1,
            dsSql = 2,
            dsWatcom = 3
        }

        private PohTransakce SpolecnaInstance
        {
            get
            {
                return null;
            }
        }

        /// <summary>
        /// No method in this class assigns it, so PocetStartu reads 0.
        /// </summary>
        private int fPocetStartu;
        /// <summary>
        /// Only the shared instance reads its own counter. Any other instance delegates to
        /// SpolecnaInstance, or reads its own counter while there is none.
        /// </summary>
        public int PocetStartu
        {
            get
            {
                var result = 0;
                if (JsemSpolecnaInstance())
                {
                    result = fPocetStartu;
                }
                else
                {
                    result = SpolecnaInstance != null ? SpolecnaInstance.PocetStartu : fPocetStartu;
                }
                return result;
            }
        }

        private enIzolaceTransakci fIzolaceTransakci;
        /// <summary>
        /// Izolace transakce.
        /// </summary>
        public enIzolaceTransakci IzolaceTransakci
        {
            get
            {
                // new enIzolaceTransakci() is the value 0, which matches no named member;
                // fIzolaceTransakci is never assigned here either, so the getter yields 0, not
                // itNeurcena.
                var result = new enIzolaceTransakci();
                if (JsemSpolecnaInstance())
                {
                    result = fIzolaceTransakci;
                }
                else
                {
                    result = SpolecnaInstance != null ? SpolecnaInstance.IzolaceTransakci : fIzolaceTransakci;
                }
                return result;
            }
        }


        private bool JsemSpolecnaInstance()
        {
            // Reference comparison; while SpolecnaInstance returns null, this is never true.
            return (SpolecnaInstance == this);
        }

        /// <summary>
        /// Rozpoznat, drzíme-li aktuální databázovou transakci
        /// </summary>
        private bool fTransakceNaDatabaziBylaZahajenaMimoTutoTridu;

        public void start()
        {

        }

        public void Commit()
        {

        }

        public void RollBack()
        {

        }

        public void NastavitIzolaciTransakciNaRepeatableRead()
        {

        }

        public void NastavitIzolaciTransakciNaSerializable()
        {

        }

        public DateTime DatCas()
        {
            return DateTime.MinValue;
        }

        private bool fGTrans;
        private DateTime fCas;

        private void Inicializace()
        {
        }

        public PohTransakce()
        {
            Inicializace();
        }

        ~PohTransakce()
        {
            Inicializace();
        }
    }
}
