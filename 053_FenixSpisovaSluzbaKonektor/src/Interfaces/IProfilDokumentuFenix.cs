/*
 * COM-visible contract identifying a document and a subject, each by an integer id plus a type
 * enum, together with a task enum.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface IProfilDokumentuFenix
    {
        public int Doklad_id { get; set; }

        public EnDokladTyp Dokladu_typ { get; set; }


        public int Subjekt_id { get; set; }

        public EnSubjektTyp Subjekt_typ { get; set; }

        public EnUloha Uloha { get; set; }
    }
}
