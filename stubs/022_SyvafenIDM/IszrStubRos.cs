// Stand-in for the ISZR gateway, the base register of legal persons (ROS): answers IszrRosCtiSeznamIco2 from the
// companies held in firmy.txt, found by the ICOs that the request carries; an ICO it does not hold is listed as not
// found.
using System;
using System.IO;
using System.Linq;
using System.Text;
using Ros = Syvafen.KZR.ISZR.RosCtiSeznamIco2;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub
    {
        /// <summary>Companies of firmy.txt: ICO;name;legal form code.</summary>
        public Ros.RosCtiSeznamIco2ResponseType FirmyPodleIco(Ros.RosCtiSeznamIco2Type zadost)
        {
            string firmyFile = Path.Combine(Path.GetDirectoryName(dataFile), "firmy.txt");
            string[][] firmy = File.ReadAllLines(firmyFile, Encoding.UTF8).Where(l => l.Trim().Length > 0 && !l.StartsWith("#"))
                .Select(l => l.Split(';')).ToArray();
            int[] ica = zadost.Zadost?.RosCtiSeznamIco2Data?.Ico ?? new int[0];
            string[][] nalezene = ica.Select(ico => firmy.FirstOrDefault(f => int.Parse(f[0]) == ico)).Where(f => f != null).ToArray();
            int[] nenalezena = ica.Where(ico => !firmy.Any(f => int.Parse(f[0]) == ico)).ToArray();

            Ros.RosCtiSeznamIco2DataResponseType data = new Ros.RosCtiSeznamIco2DataResponseType
            {
                AplikacniStatus = new Ros.AplikacniStatusType { VysledekKod = nalezene.Length > 0 ? Ros.VysledekKodType.OK : Ros.VysledekKodType.VAROVANI },
                NalezeneOsoby = nalezene.Length == 0 ? null : new Ros.NalezeneOsobyType
                {
                    Items = nalezene.Select(f => (object)new Ros.PravnickaOsobaResponse2Type
                    {
                        Ico = int.Parse(f[0]),
                        OsobaAgendy = new Ros.OsobaAgendyResponseType
                        {
                            NazevOsoby = new Ros.NazevOsobyResponseType { NazevOsobyUdaj = new Ros.NazevOsobyStavType { Value = f[1] } }
                        },
                        PravniForma = new Ros.PravniFormaStavResponseType { KodPravniFormy = int.Parse(f[2]) }
                    }).ToArray()
                },
                NenalezenaIco = nenalezena.Length == 0 ? null : nenalezena.Select(ico => new Ros.NenalezenaIcoType
                {
                    Ico = ico.ToString(),
                    VysledekDetail = new Ros.VysledekDetailType { VysledekSubKod = Ros.VysledekSubKodRosType.Item4, VysledekPopis = "IČO v registru není." }
                }).ToArray()
            };
            return new Ros.RosCtiSeznamIco2ResponseType
            {
                OdpovedInfo = new Ros.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Ros.StatusType { VysledekKod = Ros.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RosOdpoved = new Ros.RosCtiSeznamIco2ResponseTypeRosOdpoved { RosCtiSeznamIco2DataResponse = data }
            };
        }
    }
}
