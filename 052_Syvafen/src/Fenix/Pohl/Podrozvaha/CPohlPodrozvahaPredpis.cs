/*
 * Plain data holder for the prescription that CPohlPodrozvaha moves off-balance, exposed to COM
 * through IPohlPodrozvahaPredpis; its fields are read when the off-balance prescription and the
 * posting record are written.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using Syvafen.Fenix.Pohl.ComInterfaces;

namespace Syvafen.Fenix.Pohl.Podrozvaha
{
    /// <summary>
    /// Trida obsahuje definici predpisu pro pohledávku
    /// </summary>
    [ComClass("BA2A9E75-5DBE-45B5-97D2-A5974D40DA6A", "73A1CED1-19B4-4B0D-B066-4587BD7F90FD", "CFF7AE6A-0827-4B96-81E8-92B211282B77")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComVisible(true)]
    public class CPohlPodrozvahaPredpis : IPohlPodrozvahaPredpis 
    {
        int fId;
        DateTime fDat_spl;
        double fPredepsanaCastka;
        string fText;
        string fTyp_ocplat;
        DateTime fDat_vytvor;
        string fLogin_uziv;

        /// <summary>
        /// On input the master prescription's id; after UlozPredpis in CPohlPodrozvaha it holds the
        /// new off-balance prescription's id.
        /// </summary>
        public int Id { get { return fId; } set { fId = value; } }
      
        public DateTime dat_spl { get { return fDat_spl; } set { fDat_spl = value; } }
        
        /// <summary>
        /// Amount as entered; CPohlPodrozvaha writes it negated.
        /// </summary>
        public Double PredepsanaCastka { get { return fPredepsanaCastka; } set { fPredepsanaCastka = value; } }
        
        public string text { get { return fText; } set { fText = value; } }
        
        public string typ_ocplat { get { return fTyp_ocplat; } set { fTyp_ocplat = value; } }
        
        public DateTime dat_vytvor { get { return fDat_vytvor; } set { fDat_vytvor = value; } }
        
        public string login_uziv { get { return fLogin_uziv; } set { fLogin_uziv = value; } }
    }
}
