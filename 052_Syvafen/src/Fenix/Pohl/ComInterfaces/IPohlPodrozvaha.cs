using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Podrozvaha;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// Interface pro tridu CPohlPodrozvaha
    /// </summary>
    public interface IPohlPodrozvaha
    {
        /// <summary>
        /// Id
        /// </summary>
        [ComVisible(true)]
        Int32 Id { get; set; }

        /// <summary>
        /// Rok
        /// </summary>
        [ComVisible(true)]
        Int16 rok { get; set; }

        /// <summary>
        /// IC
        /// </summary>
        [ComVisible(true)]
        double ico { get; set; }

        /// <summary>
        /// Var. symbol
        /// </summary>
        [ComVisible(true)]
        double var_sym { get; set; }

        /// <summary>
        /// Původn{i Var. symbol
        /// </summary>
        [ComVisible(true)]
        double puv_vs { get; set;}

        /// <summary>
        /// Cislo pohledavky
        /// </summary>
        [ComVisible(true)]
        string cis_pohl { get; set; }

        /// <summary>
        /// Typ pohledavky Id
        /// </summary>
        [ComVisible(true)]
        Int16 typ_pohl_id {get;set;}

        /// <summary>
        /// Identifikátor dlužníka, napojení na plátce
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        Int32 dluznik_id { get; set; }
        
        /// <summary>
        /// Datum pohledavky
        /// </summary>
        [ComVisible(true)]
        DateTime dat_pohl { get; set; }

        /// <summary>
        /// Poznámka
        /// </summary>
        [ComVisible(true)]
        string poznamka { get; set; }

        /// <summary>
        /// Celkem pohledavka
        /// </summary>
        [ComVisible(true)]
        double celkem_pohl { get; set; }

        /// <summary>
        /// Stav uhrady
        /// </summary>
        [ComVisible(true)]
        double stav_pohl { get; set; }

        /// <summary>
        /// Id poplatku
        /// </summary>
        [ComVisible(true)]
        Int16 id_popl { get; set; }

        /// <summary>
        /// Data poplatku
        /// </summary>
        [ComVisible(true)]
        double poplatek { get; set; }

        /// <summary>
        /// Castka predpisu splatkou
        /// </summary>
        [ComVisible(true)]
        double plan_cast { get; set; }

        /// <summary>
        /// Plan. splatky
        /// </summary>
        [ComVisible(true)]
        Int16 plan_spl { get; set;}

        /// <summary>
        /// Plan. prechodu
        /// </summary>
        [ComVisible(true)]
        Int16 plan_prech { get; set; }

        /// <summary>
        /// Specificky symbol
        /// </summary>
        [ComVisible(true)]
        double spec_sym { get; set; }
		
        /// <summary>
        /// Predpis is a concrete class type rather than an interface, so COM clients receive
        /// whatever that class exposes to COM.
        /// </summary>
        [ComVisible(true)]
        CPohlPodrozvahaPredpis Predpis{get;set;} 

        /// <summary>
        /// Provede presun na podrozvahovy ucet
        /// </summary>
        [ComVisible(true)]
        bool PresunNaPodrozvahu(ref string aMsg);

        /// <summary>
        /// Vymaze zaznamy v tabulce PohlTypPohledavkyMaster
        /// </summary>
        /// <remarks>Vymaze zaznamy v tabulce PohlTypPohledavkyMaster a
        /// nastavi relevantnim prepravcovym platbam priznak UseBack na 0</remarks>
        [ComVisible(true)]
        void VymazVazbuTypuPohlNaPohlMaster(Int16 aIdTypPohledavkySlave);
		
        /// <summary>
        /// This takes the Id of an off-balance record, while the next method takes the Id of an
        /// off-balance account entry; the two key spaces are separate.
        /// </summary>
        [ComVisible(true)]
        void VymazatVazbuPodrozvahyNaPohledavku(Int32 aIdPohlPodrozvaha);

        /// <summary>
        /// The parameter is an account entry Id, not the Id of the off-balance record.
        /// </summary>
        [ComVisible(true)]
        void VymazatVazbuPodrozvahyNaOcPlatbu(Int32 aIdOcplatPodrozvaha);
		
        /// <summary>
        /// Initialize has no summary, and nothing in this contract states when it must be called.
        /// </summary>
        [ComVisible(true)]
        void Initialize();
    }
}
