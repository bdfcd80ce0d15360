/*
 * Turns the status part of an ISZR response into readable text for a report. ZpracujOdpovedInfo is
 * overloaded for seven generated response namespaces, and every overload has the same body: it
 * creates the caller's StringBuilder if needed, then appends one block per result detail, but only
 * when the result code is not OK. Nothing is appended for an OK result or when there are no
 * details. The builder is passed by ref, so a caller may pass null and gets the new instance back.
 */
using System;
using System.Linq;
using System.Text;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Each overload differs only in the namespace of OdpovedInfoType and VysledekType, because
    /// every generated service proxy declares its own copies of these types.
    /// </summary>
    public static class ZpracovaniStatus
    {
        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(AiseoCtiPodleUdaju2.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            // Because the parameter is ref, the new builder replaces the caller's null variable
            // and stays visible after the call.
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Details are written only for a result other than OK that has a VysledekDetail array;
            // odpovedInfo and its Status must not be null, or the access throws
            // NullReferenceException.
            if (odpovedInfo.Status.VysledekKod != AiseoCtiPodleUdaju2.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        // The originator and recipient lines are optional per detail and are
                        // written only when that part is present, each followed by a line break.
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    // Every detail ends with an indented "subcode - description" line and a blank
                    // line; for example, a detail with subcode S and description D and no
                    // originator or recipient adds "    S - D" and two line breaks.
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }

        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(AiseoCtiAifo2.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            // Same null handling as the first overload: a null builder is replaced and returned
            // through ref.
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Same test as the first overload, against the AiseoCtiAifo2 result enum.
            if (odpovedInfo.Status.VysledekKod != AiseoCtiAifo2.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }

        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(IszrUlozMapaAifo.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Same test, against the IszrUlozMapaAifo result enum.
            if (odpovedInfo.Status.VysledekKod != IszrUlozMapaAifo.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    // Same layout as in the other overloads: optional originator and recipient
                    // lines, then the indented subcode and description and a blank line.
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }

        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(RobCtiAifo.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Same test, against the RobCtiAifo result enum.
            if (odpovedInfo.Status.VysledekKod != RobCtiAifo.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }

        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(RobCtiPodleUdaju.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Same test, against the RobCtiPodleUdaju result enum.
            if (odpovedInfo.Status.VysledekKod != RobCtiPodleUdaju.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }

        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(RobCtiAifo2.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Same test, against the RobCtiAifo2 result enum.
            if (odpovedInfo.Status.VysledekKod != RobCtiAifo2.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }

        /// <summary>
        /// Doplní do výpisu podrobnosti o výsledku z odpovědi ISZR.
        /// </summary>
        public static void ZpracujOdpovedInfo(RobCtiPodleUdaju2.OdpovedInfoType odpovedInfo, ref StringBuilder iszrStatus)
        {
            if (iszrStatus == null)
                iszrStatus = new StringBuilder();

            // Same test, against the RobCtiPodleUdaju2 result enum, the response type used by
            // ZpracovaniRobCtiPodleUdaju2.
            if (odpovedInfo.Status.VysledekKod != RobCtiPodleUdaju2.VysledekType.OK && odpovedInfo.Status.VysledekDetail != null)
            {
                foreach (var status in odpovedInfo.Status.VysledekDetail)
                {
                    if (status.Puvodce != null)
                    {
                        iszrStatus.Append(string.Format("Původce zprávy: {0}" + Environment.NewLine, status.Puvodce.Item));
                    }
                    if (status.Prijemce != null)
                    {
                        iszrStatus.Append(string.Format("Přijemce zprávy: {0}" + Environment.NewLine, status.Prijemce.Item));
                    }
                    // Details are appended in array order, so several of them form consecutive
                    // blocks separated by blank lines.
                    iszrStatus.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, status.VysledekSubKod, status.VysledekPopis));
                }
            }
        }
    }
}
