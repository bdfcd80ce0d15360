/*
 * COM-visible authorization contract citing a legal title through law, year, section, paragraph
 * and point strings.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItZmocneni
    {
        string LegalTitleLaw { get; set; }
        string LegalTitlePar { get; set; }
        string LegalTitlePoint { get; set; }
        string LegalTitleSect { get; set; }
        string LegalTitleYear { get; set; }
    }
}
