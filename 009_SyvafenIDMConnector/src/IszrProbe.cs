/*
 * Sends an ISZR probe request for a token, agenda and activity and turns the answer into a
 * serializable ISZRStatus. IszrProbe.DejStavSluzebISZR sends the request, lets ZpracovaniStatus
 * describe problems in the general response info, then adds one RegStatus per interface answer.
 * ISZRStatus and RegStatus are the data contracts handed back to callers. Any exception is caught
 * and reported in the status instead of propagating.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.IDM.ISZR.IszrProbe;
using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.Text;

namespace Syvafen.IDM.Connector
{
    /// <summary>
    /// Stav jednotlivých registrů ISZR
    /// </summary>
    [DataContract]
    public class ISZRStatus
    {
        [DataMember]
        public string PopisStavu;

        /// <summary>
        /// Starts true and becomes false only when the response info produced an error description
        /// or an exception was caught.
        /// </summary>
        [DataMember]
        public bool StavOK = true;

        /// <summary>
        /// Starts as an empty list, so a probe with no interface answers returns no entries.
        /// </summary>
        [DataMember]
        public List<RegStatus> RegStatus = new List<RegStatus>();
    }

    [DataContract]
    public class RegStatus
    {
        [DataMember]
        public string NazevRozhrani;

        /// <summary>
        /// NEDEFINOVANY when the probe's result code has no counterpart by name in this enum.
        /// </summary>
        [DataMember]
        public enVysledekKodType VysledekKod;

        [DataMember]
        public string DoplnujiciPopisStavu;

        /// <summary>
        /// Stav dat z odpovědi na referenční rozhraní:
        /// hodnota false: data nebyla vrácena, došlo buď k chybě ve zpracování reference, nebo služba ISZR žádný záznam neumí dohledat
        /// hodnota true: data byla v odpovědi vrácena
        /// </summary>
        [DataMember]
        public bool StatusDat;

        /// <summary>
        /// Čas vydání odpovědi.
        /// </summary>
        [DataMember]
        public DateTime CasVydejeOdpovedi;
    }

    /// <summary>
    /// Utilita pro probe - v rámcí ISZR.
    /// </summary>
    internal static class IszrProbe
    {
        /// <summary>
        /// Ověřit stav služeb ISZR v rámci systému DI referenčního rozhraní
        /// </summary>
        internal static ISZRStatus DejStavSluzebISZR(PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnost)
        {
            ISZRStatus stav = new ISZRStatus();
            try
            {
                IszrProbeResponseType odpoved = ZpracovaniIszrProbe.PosliZadost(prihlasovaciToken, kodAgenda, kodCinnost);

                StringBuilder popisChyby = new StringBuilder();

                // ZpracujOdpovedInfo appends any problems to popisChyby. Non-empty text marks the
                // whole status as not OK, but interface entries are still collected.
                ZpracovaniStatus.ZpracujOdpovedInfo(odpoved.OdpovedInfo, ref popisChyby);

                if(popisChyby.Length > 0)
                {
                    stav.StavOK = false;
                    stav.PopisStavu = popisChyby.ToString();
                }

                // Any level of the interface answer may be missing, and then RegStatus stays
                // empty.
                if (odpoved.IszrOdpoved != null && odpoved.IszrOdpoved.IszrProbeDataResponse != null &&
                    odpoved.IszrOdpoved.IszrProbeDataResponse.OdpovediRozhrani != null)
                {
                    foreach (OdpovedRozhraniType ort in odpoved.IszrOdpoved.IszrProbeDataResponse.OdpovediRozhrani)
                    {
                        RegStatus rs = new RegStatus();
                        rs.NazevRozhrani = ort.NazevRozhrani;
                        // Without an interface Odpoved, StatusDat is false and the time falls back
                        // to the overall response time.
                        rs.StatusDat = ort.Odpoved != null ? ort.Odpoved.StatusDat : false;
                        rs.CasVydejeOdpovedi = (ort.Odpoved != null
                            ? ort.Odpoved.CasVydejeOdpovedi
                            : odpoved.OdpovedInfo.CasOdpovedi);

                        enVysledekKodType vysledekType;
                        // The probe result code is mapped by its name into enVysledekKodType.
                        if(Enum.TryParse<enVysledekKodType>(ort.ProbeStatus.VysledekProbeKodType.ToString(),
                            out vysledekType))
                        {
                            rs.VysledekKod = vysledekType;
                        }
                        else
                        {
                            rs.VysledekKod = enVysledekKodType.NEDEFINOVANY;
                        }

                        if (ort.ProbeStatus.VysledekDetail != null)
                        {                            
                            StringBuilder popisRozhrani = new StringBuilder();
                            foreach (var vysledekDetail in ort.ProbeStatus.VysledekDetail)
                            {
                                // One line per detail; Trim removes the space left when the
                                // subcode or the description is empty.
                                popisRozhrani.AppendLine(String.Format("{0} {1}", vysledekDetail.VysledekSubKod, vysledekDetail.VysledekPopis).Trim());
                            }
                            rs.DoplnujiciPopisStavu = popisRozhrani.ToString();

                        }
                        stav.RegStatus.Add(rs);
                    }
                }
            }
            catch(Exception ex)
            {
                // Any exception, including one from sending the request, sets StavOK false with
                // the full exception text. Entries added before the failure stay in the list.
                stav.StavOK = false;
                stav.PopisStavu = ex.ToString();
            }

            return stav;
        }
    }
}
