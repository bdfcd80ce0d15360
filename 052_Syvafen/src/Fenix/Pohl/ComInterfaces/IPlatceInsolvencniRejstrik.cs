using System;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// This interface carries no ComVisible attributes, and all of its properties are read-only, so
    /// state changes only through Naplnit.
    /// </summary>
    public interface IPlatceInsolvencniRejstrik
    {
        /// <summary>
        /// ID dlužníka
        /// </summary>
        int DluznikId { get; }

        /// <summary>
        /// Stav úpadku
        /// </summary>
        int InsolvencniRejstrikStav { get; }

        /// <summary>
        /// Datum navázání stavu úpadku na plátce
        /// </summary>
        DateTime InsolvencniRejstrikDatum { get; }

        /// <summary>
        /// Textové vyjádření stavu úpadku
        /// </summary>
        string InsolvencniRejstrikStavText { get; }

        /// <summary>
        /// Načíst IÚ z DB
        /// </summary>
        /// <param name="dluznikId">ID dlužníka</param>
        void Naplnit(int dluznikId);
    }
}
