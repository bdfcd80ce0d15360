/*
 * Moves a receivable's prescription onto an off-balance receivable, and removes the links such a
 * move creates. The caller fills the properties with the master receivable and Predpis with the
 * prescription, then calls PresunNaPodrozvahu. That method runs in one transaction on the server
 * the constructor takes from CPohServer. It finds the off-balance type linked to the master's
 * type, then reuses the off-balance receivable linked to the master or creates a header and master
 * link. It writes the negated prescription, the link between both prescriptions, a posting record
 * and a recalculated balance. The Vymaz methods mark link rows for deletion and save them.
 */
using System;
using System.Linq;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Poh;
using Syvafen.Fenix.Data;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Spol;

using Constants = Syvafen.Fenix.Pohl.Core.Constants;
namespace Syvafen.Fenix.Pohl.Podrozvaha
{
    /// <summary>
    /// Trida pro podrozvahovou pohledavku 
    /// </summary>
    [ComClass("41FF04E0-A2E1-4B10-89D8-AE3AC348B63E", "C82144F0-2CD2-42C7-81C3-9725152DA334", "E8E56441-8F64-4E27-B51C-D071125C9872")]
    [ComDefaultInterface(typeof(IPohlPodrozvaha))]
    public class CPohlPodrozvaha : IPohlPodrozvaha
    {
        #region vnitrni promenne

        /// <summary>
        /// State of the master receivable, set by the caller through the properties below;
        /// UlozHlavickuPohledavky copies most of it onto a new off-balance header, converting the
        /// double values to decimal.
        /// </summary>
        int fId;
        short fRok;
        double fIco;
        double fVarSym;
        double fPuvVarSym;
        string fCisPohl;
        short fTypPohlId;
        int fDluznikId;
        DateTime fDatPohl;
        string fPoznamka;
        double fCelkemPohl;
        double fStavPohl;
        short fIdPopl;
        double fPoplatek;
        double fPlanCast;
        short fPlanSplat;
        short fPlanPrech;
        double fSpecSym;

        /// <summary>
        /// Server taken from CPohServer by the constructor; the transaction in PresunNaPodrozvahu
        /// and the calls that take a server argument use it.
        /// </summary>
        CDbServer mDbServer;
        /// <summary>
        /// Backing field of Predpis; UlozPredpis takes it by ref and overwrites its Id with that of
        /// the off-balance prescription.
        /// </summary>
        CPohlPodrozvahaPredpis fPredpis;

        #endregion

        #region vlastnosti

        public int Id { get { return fId; } set { fId = value; } }
        
        public short rok { get { return fRok; } set { fRok = value; } }
       
        public double ico { get { return fIco; } set { fIco = value; } }
        
        public double var_sym { get { return fVarSym; } set { fVarSym = value; } }

        public double puv_vs { get { return fPuvVarSym; } set { fPuvVarSym = value; } }
       
        public string cis_pohl { get { return fCisPohl; } set { fCisPohl = value; } }
        
        public short typ_pohl_id { get { return fTypPohlId; } set { fTypPohlId = value; } }

        public int dluznik_id { get { return fDluznikId; } set { fDluznikId = value; } }

        public DateTime dat_pohl { get { return fDatPohl; } set { fDatPohl = Convert.ToDateTime(value); } }

        public string poznamka { get { return fPoznamka; } set { fPoznamka = value; } }
        
        public double celkem_pohl { get { return fCelkemPohl; } set { fCelkemPohl = value; } }
        
        public double stav_pohl { get { return fStavPohl; } set { fStavPohl = value; } }

        public short id_popl { get { return fIdPopl; } set { fIdPopl = value; } }
        
        public double poplatek { get { return fPoplatek; } set { fPoplatek = value; } }
        
        public double plan_cast { get { return fPlanCast; } set { fPlanCast = value; } }
        
        public short plan_spl { get { return fPlanSplat; } set { fPlanSplat = value; } }
        
        public short plan_prech { get { return fPlanPrech; } set { fPlanPrech = value; } }

        public double spec_sym { get { return fSpecSym; } set { fSpecSym = value; } }
      
        /// <summary>
        /// The getter creates an empty prescription when none is set, so it never returns null,
        /// even after null was assigned.
        /// </summary>
        public CPohlPodrozvahaPredpis Predpis 
        { 
            get 
            {
                if (fPredpis == null)
                {
                    fPredpis = new CPohlPodrozvahaPredpis();
                }
                return fPredpis;
            } 
            set
            {
                fPredpis = value;
            }
        }
        
        #endregion
        
        #region metody
        /// <summary>
        /// Metoda převede pohledavku na podrozvahu
        /// </summary>
        /// <param name="aMsg"></param>
        public bool PresunNaPodrozvahu(ref string aMsg)
        {
            // This check runs before the try block, so a missing server reaches the caller as an
            // exception rather than as false with aMsg.
            if (CPohServer.DbServer() == null)
            {
                throw new Exception("Nebyl vytvořen DbServer");
            }

            CPohAsTyppohTyppoh lCPohAsTyppohTyppoh = new CPohAsTyppohTyppoh();
            CPohAsOcplatPodrozvaha lCPohAsOcplatPodrozvaha = new CPohAsOcplatPodrozvaha();

            Int16 lTypPohlPodrozvaha = 0;
            // Only the branch that creates a new header fills this; the branch for an existing
            // off-balance receivable uses that receivable's VarSym instead.
            decimal lVarSymPodrozvaha = 0;

            try
            {
                // Every write below belongs to this transaction: each early return and the catch
                // roll it back, and only the end of the try commits.
                mDbServer.TransakceStart();

                //existuje spravny typ pohl. na podrozvaze

                lTypPohlPodrozvaha = lCPohAsTyppohTyppoh.DejTypPohlSlave(this.typ_pohl_id, ref mDbServer);
                // No linked off-balance type (a result of zero or less) is a business refusal: the
                // transaction is rolled back and false is returned with a message, not an
                // exception.
                if (lTypPohlPodrozvaha <= 0)
                {
                    mDbServer.TransakceRollback();
                    aMsg = "Nexistuje vazba mezi typem pohledávky a typem pohledávky na podrozvaze. Je nutné založit odpovídající evidenční typ 20.";
                    return false;
                }
                
                // kontrola ucetni pohledavky master

                Pohledavka lPohledavkaMaster = new Pohledavka(this.Id, Constants.ConMaxDate);

                // -1 in PohledavkaIdPodrozvaha selects the else branch, which creates a new
                // off-balance receivable; any other value is used as the id of the existing one.
                if (!lPohledavkaMaster.PohledavkaIdPodrozvaha.Equals(-1))
                { 
                  //existuje ucet pohledavky na podrozvaze

                    if(lCPohAsOcplatPodrozvaha.DejOcPlatPodrozvaha(this.Predpis.Id,ref mDbServer)>0)
                    { 
                        // A link row for this prescription's Id already exists, so the same
                        // prescription would be moved twice; the move is refused.
                        mDbServer.TransakceRollback();
                        aMsg = "Zvolený předpis již je uložen na podrozvaze";
                        return false;
                    }

                    Pohledavka lPohledavkaPodrozvaha = new Pohledavka(lPohledavkaMaster.PohledavkaIdPodrozvaha,Constants.ConMaxDate);
                    // Predpis was read at the duplicate check above, so fPredpis is not null here;
                    // after this call its Id is the new off-balance prescription's id, which the
                    // next line needs for the posting record.
                    UlozPredpis(ref this.fPredpis,lPohledavkaPodrozvaha.PohledavkaId);
                    UlozPredpisKZauctovani(this.Predpis, lTypPohlPodrozvaha, lPohledavkaPodrozvaha.VarSym);
                    AktualizujStavPohledavky(lPohledavkaPodrozvaha.PohledavkaId);
                    // After the writes above the receivable is refreshed, and CelkemPohl becomes
                    // the sum of PlatbaOc over its OcplatSez, e.g. rows of -200 and -300 give
                    // -500, before Ulozit stores it.
                    lPohledavkaPodrozvaha.Refresh();
                    lPohledavkaPodrozvaha.CelkemPohl = lPohledavkaPodrozvaha.OcplatSez.Sum(x => x.PlatbaOc);
                    lPohledavkaPodrozvaha.Ulozit();
                }
                else
                { 
                  //neni ucet pohledavky 
                   
                    Int32 lIdPohlPodrozvaha = 0;
                    
                    //uloz pohledavku na podrozvahe

                    UlozHlavickuPohledavky(lTypPohlPodrozvaha, Convert.ToDecimal(this.Predpis.PredepsanaCastka), out lIdPohlPodrozvaha, out lVarSymPodrozvaha);
                    
                    //uloz predpis
                    UlozPredpis(ref this.fPredpis, lIdPohlPodrozvaha);
                    
                    //uloz predpis do zauctovani
                    UlozPredpisKZauctovani(this.Predpis, lTypPohlPodrozvaha, lVarSymPodrozvaha);

                    //aktualizuj hlavicku pohledavky podrozvah
                    AktualizujStavPohledavky(lIdPohlPodrozvaha);
                }

                mDbServer.TransakceCommit();
            }
            catch (Exception ex)
            {
                // Any exception from the steps above rolls back the transaction and is returned
                // through aMsg as its Message.
                mDbServer.TransakceRollback();
                aMsg = ex.Message;
                return false;
            }

            return true;
        }

        /// <summary>
        /// uloží do tabulky pohledavka hlavicku pohledavky
        /// </summary>
        /// <param name="aIdTypNaPodrozvaze"></param>
        /// <param name="celkem"></param>
        /// <param name="aIdPohlPodrozvaha"></param>
        /// <param name="aVarSymPodrozvaha"></param>
        private void UlozHlavickuPohledavky(Int16 aIdTypNaPodrozvaze, decimal celkem, out Int32 aIdPohlPodrozvaha, out decimal aVarSymPodrozvaha)
        {
            CPohledavka lPohledavka = new CPohledavka();
            CPohAsPohlPodrozvaha lPohAsPohlPodrozvaha = new CPohAsPohlPodrozvaha();
            
            decimal lIcoPodrozvaha = Convert.ToDecimal(this.fIco);
            int lIdPohlMaster = this.fId;

            // The variable symbol comes from DatVolnyVariabilniSymbolPohledavky for the master's
            // ICO and the off-balance type, so the new receivable gets its own symbol rather than
            // the master's.
            aVarSymPodrozvaha = lPohledavka.DatVolnyVariabilniSymbolPohledavky(lIcoPodrozvaha, aIdTypNaPodrozvaze, mDbServer);
            lPohledavka.var_sym = aVarSymPodrozvaha;
            // cis_pohl is the symbol's text after its first three characters, e.g. 1234567 gives
            // 4567; a symbol shorter than three digits makes Substring throw.
            lPohledavka.cis_pohl = aVarSymPodrozvaha.ToString().Substring(3, lPohledavka.var_sym.ToString().Length - 3);
            lPohledavka.typ_pohl_id = aIdTypNaPodrozvaze;
            lPohledavka.ico = lIcoPodrozvaha;
            lPohledavka.celkem_pohl = celkem;
            lPohledavka.dat_pohl = this.fDatPohl;
            lPohledavka.dluznik_id = this.fDluznikId;
            lPohledavka.poznamka = this.fPoznamka;
            lPohledavka.puv_vs = Convert.ToDecimal(this.fVarSym);
            lPohledavka.rok = this.fRok;
            lPohledavka.spec_sym = Convert.ToDecimal(this.fSpecSym);
            // The master's balance is only a starting value here; AktualizujStavPohledavky
            // recalculates it after the prescription is written.
            lPohledavka.stav_pohl = Convert.ToDecimal(this.fStavPohl);

            lPohledavka.UlozitNovouPohledavku(mDbServer);

            // Id is read from the object after UlozitNovouPohledavku and serves both as the out
            // value and for the master link.
            aIdPohlPodrozvaha = lPohledavka.Id;

            lPohAsPohlPodrozvaha.pohl_master = lIdPohlMaster;
            lPohAsPohlPodrozvaha.pohl_podrozvaha = aIdPohlPodrozvaha;
            lPohAsPohlPodrozvaha.UlozitSe();
        }

        /// <summary>
        /// ulož předpis pro lokální pohledávku
        /// </summary>
        /// <param name="aPredpis"></param>
        /// <param name="aIdPohlPodrozvaha"></param>
        private void UlozPredpis(ref CPohlPodrozvahaPredpis aPredpis, Int32 aIdPohlPodrozvaha)
        {
            // The incoming Id is the master prescription's id; it is kept here because it is
            // overwritten below with the new prescription's id and is still needed for the link
            // row.
            long lIdOcPlatPodrozvaha = aPredpis.Id;
            
            CPredpis lPredpis = new CPredpis();
            lPredpis.dat_spl = aPredpis.dat_spl;
            lPredpis.dat_vytvor = aPredpis.dat_vytvor;
            lPredpis.login_uziv = aPredpis.login_uziv;
            // The amount is stored with its sign flipped, e.g. 1500 becomes -1500.
            lPredpis.PredepsanaCastka = (decimal)(aPredpis.PredepsanaCastka * (-1));
            lPredpis.text = aPredpis.text;
            lPredpis.typ_ocplat = aPredpis.typ_ocplat;
            lPredpis.PohledavkaId = aIdPohlPodrozvaha;
            lPredpis.UlozitNovyPredpis(mDbServer);

            // aPredpis is the caller's object, so the caller sees this new Id;
            // UlozPredpisKZauctovani relies on it.
            aPredpis.Id = lPredpis.Id;

            CPohAsOcplatPodrozvaha lCPohAsOcplatPodrozvaha = new CPohAsOcplatPodrozvaha();

            lCPohAsOcplatPodrozvaha.oc_plat_master = (int)lIdOcPlatPodrozvaha;
            lCPohAsOcplatPodrozvaha.oc_plat_podrozvaha = lPredpis.Id;
            lCPohAsOcplatPodrozvaha.UlozitSe();
        }

        /// <summary>
        /// ulož předpis pro zaúčtování
        /// </summary>
        /// <param name="aPredpis"></param>
        /// <param name="aTypPohlPodrozvaha"></param>
        /// <param name="aVarSymPodrozvaha"></param>
        private void UlozPredpisKZauctovani(CPohlPodrozvahaPredpis aPredpis, Int16 aTypPohlPodrozvaha, decimal aVarSymPodrozvaha)
        {
            CPohPredpisKZauctovani lPredpisKZauctovani = new CPohPredpisKZauctovani();
            // Must run after UlozPredpis: Id then holds the off-balance prescription's id, not the
            // master's.
            lPredpisKZauctovani.ocplat = aPredpis.Id;
            lPredpisKZauctovani.dat_ocplat = aPredpis.dat_spl;
            lPredpisKZauctovani.dat_pohl = this.fDatPohl;
            // Negated the same way as in UlozPredpis, so both records carry the same amount.
            lPredpisKZauctovani.predpis = (decimal)(aPredpis.PredepsanaCastka * (-1));
            lPredpisKZauctovani.ico = (decimal)this.fIco;
            lPredpisKZauctovani.var_sym = aVarSymPodrozvaha;
            lPredpisKZauctovani.typ_pohl = aTypPohlPodrozvaha;
            lPredpisKZauctovani.penalizace = (Int16)1;
            lPredpisKZauctovani.UlozitSe();
        }

        /// <summary>
        /// aktualizuj hlavicku pohledavky
        /// </summary>
        /// <param name="aIdPohledavka"></param>
        private void AktualizujStavPohledavky(Int32 aIdPohledavka)
        {
            // Loads the header by id on the shared server and lets CPohledavka recalculate and
            // save its balance; both branches of PresunNaPodrozvahu call it after the prescription
            // rows are written.
            CPohledavka lPohledavka = new CPohledavka();
            lPohledavka.NaplnitSeDleId(aIdPohledavka, mDbServer);
            lPohledavka.PrepocitatStavPohledavkyAUlozit();
        }

        /// <summary>
        /// Metoda zruší vazbu typu pohledavky ma master oproti typu pohl na podrozvaze
        /// </summary>
        /// <param name="aIdTypPohledavkySlave"></param>
        public void VymazVazbuTypuPohlNaPohlMaster(Int16 aIdTypPohledavkySlave)
        {
            CPohAsTyppohTyppoh lCPohAsTyppohTyppoh = new CPohAsTyppohTyppoh();
            // The link is found by its off-balance type and marked for deletion before UlozitSe,
            // which writes it according to that state.
            lCPohAsTyppohTyppoh.NaplnitPodleTypuSlave(aIdTypPohledavkySlave);
            lCPohAsTyppohTyppoh.NastavitStavKeSmazani();
            lCPohAsTyppohTyppoh.UlozitSe();
        }


        /// <summary>
        /// Metoda zruší vazbu mezi pohledavkou na podrozvaze a pohledavkou na master
        /// </summary>
        /// <param name="aIdPohlPodrozvaha"></param>
        public void VymazatVazbuPodrozvahyNaPohledavku(Int32 aIdPohlPodrozvaha)
        {
            CPohAsPohlPodrozvaha lPohAsPohlPodrozvaha = new CPohAsPohlPodrozvaha();
            lPohAsPohlPodrozvaha.NaplnitPodlePohlPodrozvaha(aIdPohlPodrozvaha);

            CPohledavka lPohledavka = new CPohledavka();
            // Only Id is set on this CPohledavka; it serves as the key for loading the
            // prescriptions of the off-balance receivable.
            lPohledavka.Id = lPohAsPohlPodrozvaha.pohl_podrozvaha;

            CPredpisSez lPredpisSez = new CPredpisSez();
            lPredpisSez.NaplnitSePredpisyJednePohledavkyBezZustatku(mDbServer, lPohledavka);

            // Each loaded prescription's link to its master prescription is removed before the
            // receivable link itself.
            foreach(CPredpis lPredpis in lPredpisSez)
            {
                VymazatVazbuPodrozvahyNaOcPlatbu(lPredpis.Id);
            }

            lPohAsPohlPodrozvaha.NastavitStavKeSmazani();
            lPohAsPohlPodrozvaha.UlozitSe();
        }

        /// <summary>
        /// metda zrusi vazbu predpisu mezi master a podrozvahou
        /// </summary>
        /// <param name="aIdOcplatPodrozvaha"></param>
        public void VymazatVazbuPodrozvahyNaOcPlatbu(Int32 aIdOcplatPodrozvaha)
        {
            CPohAsOcplatPodrozvaha lCPohAsOcplatPodrozvaha = new CPohAsOcplatPodrozvaha();
            // The link is looked up by the off-balance prescription id, then marked for deletion
            // and saved, in that order.
            lCPohAsOcplatPodrozvaha.NaplnitPodleOcplatPodrozvaha(aIdOcplatPodrozvaha);
            lCPohAsOcplatPodrozvaha.NastavitStavKeSmazani();
            lCPohAsOcplatPodrozvaha.UlozitSe();
        }

        /// <summary>
        /// Resets the receivable fields to zero, empty or a fixed date and drops the server;
        /// fPredpis is left as it is.
        /// </summary>
        public void Initialize()
        {
            fId = 0;
            fRok = 0;
            fIco = 0;
            fVarSym = 0;
            fPuvVarSym = 0;
            fCisPohl = string.Empty;
            fTypPohlId = 0;
            fDluznikId = 0;
            fDatPohl = Konstanty.conMinDate;
            fPoznamka = "0";
            fCelkemPohl = 0;
            fStavPohl = 0;
            fIdPopl = 0;
            fPoplatek = 0;
            fPlanCast = 0;
            fPlanSplat = 0;
            fPlanPrech = 0;
            fSpecSym = 0;
           
            mDbServer = null;
        }

        #endregion
        /// <summary>
        /// Initialize runs first because it clears mDbServer; the server from CPohServer is taken
        /// after it.
        /// </summary>
        public CPohlPodrozvaha()
        {
            Initialize();
            mDbServer = CPohServer.DbServer();
        }
    }
}
