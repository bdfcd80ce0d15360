/*
 * COM-visible contract for ESSS settings. It holds integer ids for plan, node, document type,
 * attachment kind and per-channel dispatch methods, plus short priority values.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface INastaveniESSSParametry
    {
        int DruhPrilohId { get; set; }
        short PraceSeSpisem { get; set; }
        short Prioritadoruc { get; set; }
        short PrioritaDs { get; set; }
        short PrioritaEl { get; set; }
        short PrioritaTrvala { get; set; }
        int SpisovyPlanId { get; set; }
        int TypDokumentuId { get; set; }
        int ZpusobVypDorucId { get; set; }
        int ZpusobVypDsId { get; set; }
        int ZpusobVypElId { get; set; }
        int ZpusobVypPostovniId { get; set; }
        int SpisovyUzelId { get; set; }
        /// <summary>
        /// This is the only nullable member, so null can mark a missing linked record separately
        /// from an id of zero.
        /// </summary>
        int? EssSpisId { get; set; }
    }
}
