using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    /// <summary>
    /// COM contract. Every lookup returns the error text through an out parameter rather than
    /// throwing.
    /// </summary>
    [ComVisible(true)]
    public interface IAresAPI
    {
        /// <summary>
        /// Inicializace
        /// </summary>
        void AresAPI_Initialize();

        /// <summary>
        /// Inicializovano ?
        /// </summary>
        bool IsInitialized { set;  get; }

        /// <summary>
        /// Vrati udaje ekonomickeho subjektu podle IC
        /// </summary>
        /// <param name="ico">IČ subjektu, jehož údaje se požadují.</param>
        /// <returns>Data ve formátu JSON.</returns>
        string GetByIco_Json(string ico, out string msgErr);

        /// <summary>
        /// Vrati udaje ekonomickeho subjektu podle IC
        /// </summary>
        /// <param name="ico">IČ subjektu, jehož údaje se požadují.</param>
        /// <returns>Objekt EkonomickySubjekt.</returns>

        EkonomickySubjekt GetByIco_EkonomickySubjekt(string ico, out string msgErr);

        /// <summary>
        /// Vyhleda ekonomicke subjekty podle filtru
        /// </summary>
        /// <param name="filtr">Parametry filtru potřebných atributů.</param>
        /// <returns>Data ve formátu JSON.</returns>
        string Post_Json(AresAPIFiltr filtr, out string msgErr);

        /// <summary>
        /// Vyhleda ekonomicke subjekty podle filtru
        /// </summary>
        /// <param name="filtr">Parametry filtru potřebných atributů.</param>
        /// <returns>Objekt AresAPIOdpovedi.</returns>
        AresAPIOdpovedi Post_AresAPIOdpovedi(AresAPIFiltr filtr, out string msgErr);

        /// <summary>
        /// Reads trade-licence records by ID; null on failure with msgErr set.
        /// </summary>
        AresAPIOdpovediRZP GetByIcoRZP_AresAPIOdpovediRZP(string ico, out string msgErr);
        
    }
}
