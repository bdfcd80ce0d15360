/*
 * COM-visible subject contract for the ESSS XML: names, titles, trade name, IČ, birth data, unit
 * function, addresses, identifiers, additional XML data and a subject-type enum. Besides plain
 * setters, an implementation can fill itself from the connector database through
 * NactiDleFenixEkoSub.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes;
using System;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    /// <summary>
    /// Třída reprezentující strukturu ltSubjekt pro XML soubor ESSS
    /// </summary>
    [ComVisible(true)]
    public interface ItSubjekt
    {
        public tAdresy Adresy { get; set; }

        public DateTime DatumNarozeni { get; set; }

        /// <summary>
        /// This is the Specified twin of DatumNarozeni, since a DateTime alone cannot signal that
        /// no birth date is known.
        /// </summary>
        public bool DatumNarozeniSpecified { get; set; }

        public tSubjektDoplnujiciData DoplnujiciData { get; set; }

        public string FunkceUtvarIdentifikator { get; set; }

        public string FunkceUtvarPopis { get; set; }

        public string IC { get; set; }

        /// <summary>
        /// Unlike most arrays in these contracts, this one has a setter, besides AddIdentifikator
        /// for appending.
        /// </summary>
        public tIdentifikator[] Identifikator { get; set; }

        public string Jmeno { get; set; }

        public string MistoNarozeni { get; set; }

        public string ObchodniNazev { get; set; }

        public string Osloveni { get; set; }

        public string Poznamka { get; set; }

        public string Prijmeni { get; set; }

        public string TitulPred { get; set; }

        public string TitulZa { get; set; }

        public tSubjektTypSubjektu TypSubjektu { get; set; }

        public void AddIdentifikator(tIdentifikator identifikator);
        /// <summary>
        /// Takes the database context plus a subject type and a subject id as ints. The caller
        /// supplies the context rather than the subject opening one.
        /// </summary>
        void NactiDleFenixEkoSub(KonektorDbContext dbContext, int typSubejktu, int sub);
    }
}
