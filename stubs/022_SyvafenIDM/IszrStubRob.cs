// Stand-in for the ISZR gateway, the base register of persons (ROB): answers IszrRobCtiAifo (E276) from
// the persons held in osoby.txt, found by the local AIFO that the request carries: their name and surname.
using System;
using System.IO;
using System.Linq;
using System.Text;
using Rob = Syvafen.KZR.ISZR.RobCtiAifo;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        /// <summary>
        /// Persons of osoby.txt: AIFO (Guid);jméno;příjmení. The request's local AIFO is resolved through
        /// its MapaAifo; an AIFO the register does not hold is answered with CHYBA / AIFO NEEXISTUJE.
        /// </summary>
        public Rob.RobCtiAifoResponseType OsobaPodleAifo(Rob.RobCtiAifoType zadost)
        {
            int lokalni = zadost.Zadost?.RobCtiAifoData?.Aifo?.Value ?? 0;
            Rob.PrevodAifoType prevod = zadost.MapaAifo?.Items?.FirstOrDefault(p => p.LokalniAifo != null && p.LokalniAifo.Value == lokalni);
            string aifo = prevod == null ? null : Convert.ToBase64String(prevod.GlobalniAifo ?? new byte[0]);
            string osobyFile = Path.Combine(Path.GetDirectoryName(dataFile), "osoby.txt");
            string[] osoba = File.ReadAllLines(osobyFile, Encoding.UTF8).Where(l => l.Trim().Length > 0 && !l.StartsWith("#"))
                .Select(l => l.Split(';')).FirstOrDefault(f => aifo != null && f[0] == aifo);
            Rob.StatusType status = new Rob.StatusType { VysledekKod = osoba == null ? Rob.VysledekKodType.CHYBA : Rob.VysledekKodType.OK };
            if (osoba == null)
                status.VysledekDetail = new[]
                {
                    new Rob.StatusTypeVysledekDetail
                    {
                        VysledekSubKod = Rob.VysledekSubKodType.AIFONEEXISTUJE,
                        VysledekPopis = "AIFO " + lokalni + " v registru není.",
                        Puvodce = new Rob.SystemType { Item = "ROB" }
                    }
                };
            return new Rob.RobCtiAifoResponseType
            {
                OdpovedInfo = new Rob.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = status,
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RobOdpoved = osoba == null ? null : new Rob.RobCtiAifoResponseTypeRobOdpoved
                {
                    RobCtiAifoDataResponse = new Rob.RobCtiAifoDataResponseType
                    {
                        RobAplikacniStatus = new Rob.RobAplikacniStatusType { VysledekRobKodType = Rob.VysledekKodType.OK },
                        Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = osoba[1] },
                        Prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType { Value = osoba[2] }
                    }
                }
            };
        }
    }
}
