/*
 * Turns the result details of an ISZR response into readable text and appends it to a
 * StringBuilder supplied by the caller. The two overloads differ only in the response type they
 * accept, one taking the IszrProbe variant, and both run the same steps.
 */
using System.Text;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Pomocné zpracování statusu
    /// </summary>
    public static class ZpracovaniStatus
    {
        /// <summary>
        /// Rozparsuje OdpovedInfo a skládá pokud je to potřeba text do textového pole.
        /// </summary>
        /// <param name="odpovedInfo">odpoved z volani</param>
        /// <param name="iszrStatus">napis, ktery bude obsahovat status</param>
        public static void ZpracujOdpovedInfo(OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            // Because iszrStatus is passed by ref, a null builder is replaced and the caller
            // receives the new instance even when nothing is appended.
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();
            // Text is added only when VysledekKod is nonzero and a detail list exists, and
            // odpovedInfo and its Status must be non-null. For example, a detail with subcode 3,
            // description x and no originator or recipient appends four spaces, "3 - x" and two
            // CRLF pairs.
            if (odpovedInfo.Status.VysledekKod != 0 && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfo.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        iszrStatus.Append($"Původce zprávy: {detail.Puvodce.Item}\r\n");
                    if (detail.Prijemce != null)
                        iszrStatus.Append($"Přijemce zprávy: {detail.Prijemce.Item}\r\n");
                    iszrStatus.Append($"    {detail.VysledekSubKod} - {detail.VysledekPopis}\r\n\r\n");
                }
            }
        }
        /// <summary>
        /// Runs the same steps as the overload above, for the IszrProbe response info.
        /// </summary>
        public static void ZpracujOdpovedInfo(IszrProbe.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();
            if (odpovedInfo.Status.VysledekKod != 0 && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfo.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        iszrStatus.Append($"Původce zprávy: {detail.Puvodce.Item}\r\n");
                    if (detail.Prijemce != null)
                        iszrStatus.Append($"Přijemce zprávy: {detail.Prijemce.Item}\r\n");
                    iszrStatus.Append($"    {detail.VysledekSubKod} - {detail.VysledekPopis}\r\n\r\n");
                }
            }
        }
    }
}
