namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Collections.Generic;    
    using System.Runtime.InteropServices;
    using ASOL.FenixAvaConnector.Contracts.FenixModels;

    /// <summary>
    /// COM-visible upload parameters; the fixed Guid and ComClass identifiers must stay unchanged
    /// or registered COM clients stop binding.
    /// </summary>
    [ComVisible(true), Guid("4F8FF78B-055F-4280-B3B6-0D738CB28BE4")]
    [Microsoft.VisualBasic.ComClass("27D50D3B-37A9-4F64-9CD2-99072A34A693",
        "852A5A4E-917B-4E48-ABAE-C5BF78A47CC5", "FE09122A-E77B-4C60-B6CF-853FBA2AE74D")]
    [ComDefaultInterface(typeof(Interfaces.ISouborVlozitKDokParametry))]
    public class SouborVlozitKDokParametry : Interfaces.ISouborVlozitKDokParametry {
        /// <summary>
        /// Public field rather than property, filled only through AddSoubory by COM callers; the
        /// list starts empty, never null.
        /// </summary>
        public List<FenixSoubory> Soubory = new List<FenixSoubory>();
        public tFile File { get; set; }
        public tIdDokument Dokument { get; set; }
        public tAutorizace Autorizace { get; set; }

        /// <summary>
        /// ID vloženého dokuedntu v ESSS pro potřeby vazby v Integratoru
        /// </summary>
        public int EssDokument { get; set; }

        /// <summary>
        /// AplNAme pro potřeby vazby v Integratoru
        /// </summary>
        public string Aplname { get; set; }

        /// <summary>
        /// Kod Fenix Modulu ze kterého se soubor vkládá
        /// </summary>
        public string FenixDokumentZdroj { get; set; }

        /// <summary>
        /// ID dokumetnu ve Fenixu pro potřebu vazby v Integratoru
        /// </summary>
        public long fenixDokumentId { get; set; }

        /// <summary>
        /// ICO od kterého se soubor vkládá
        /// </summary>
        public double Ico { get; set; }

        /// <summary>
        /// Strings start empty and numbers at zero so COM callers that skip a property never read a
        /// null string.
        /// </summary>
        public SouborVlozitKDokParametry() {
            EssDokument = 0;
            Aplname = string.Empty;
            FenixDokumentZdroj = string.Empty;
            fenixDokumentId = 0;
            // Ico is a double, so an identifier with leading zeros loses them; zero means no value
            // was given.
            Ico = 0;
        }

        /// <summary>
        /// Appends one entry per call; duplicates are not checked, so calling twice with the same
        /// Soubor adds it twice.
        /// </summary>
        public void AddSoubory(int Soubor, string Nazev, bool ZobrazSoubor) {
            FenixSoubory obj = new FenixSoubory();
            obj.IdSoubor = Soubor;
            obj.JmenoSouboru = Nazev;
            obj.ZobrazSoubor = ZobrazSoubor;

            Soubory.Add(obj);
        }
    }
}
