using System;
using System.Data.Odbc;
using SqlTool;
using WriLogClass;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.RobTool
{
    // grammar: PascalCase kromě proměnných, parametrů atp. v camelCase 

    /// <summary>
    /// Objekt RobTools a aplikační část
    /// </summary>

    // --- Deklarace pro COM
    [ComVisible(true), Guid("DA18A54A-8FE0-4D08-A728-F86EF695EA50")]
    public interface RobISEO_Interface
    {
        /// <summary>
        /// COM entry points; the result log is passed back through the ref string.
        /// </summary>
        bool NactiISEO(ref string succesLog);
        bool PorovnejISEO(ref string succesLog);
        string connectString { get; set; }
        int kodObce { get; set; }
        string nazevObce { get; set; }
        string fileCsv { get; set; }
        string fileLog { get; set; }
        string fileErrCsv { get; set; }
        string Uzivatel { get; set; }
        string TypDb { get; set; }
        /// <summary>
        /// "U" means update and "D" debug, and a file path may also be passed here to turn on test
        /// mode.
        /// </summary>
        string modImportu { get; set; }       // U = update, D = debug, lze i D:\xxx\yyy\zzzzz.csv  (proměnná pro TEST MODE)
        bool nacistNaroz { get; set; }
        bool nacistZpochyb { get; set; }
        bool porovnatCizince { get; set; }

        int DtPocetObv { get; }
        int DtPocetErr { get; }
        string[] FilesReads { get; }

        //#### Ze čtení csv dáme jen ty, které pro čtení potřebujeme
        string obvJmeno(int radek);                         //8) Jméno
        string obvPrijmeni(int radek);                  //10) Příjmení
        string obvRodne_prijmeni(int radek);                  //94) Rodné příjmení      
        string obvRodne_cislo(int radek);
        string obvObec(int radek);            //59) Obecní úřad  obvod:
        string obvObec_cobce(int radek);            //59) Obecní úřad  obvod:
        string obvUlice(int radek);            //59) Obecní úřad  obvod:
        string obvObjekt(int radek);            //59) Obecní úřad  obvod:
        string obvCislo(int radek);            //59) Obecní úřad  obvod:
        string obvC_or(int radek);            //59) Obecní úřad  obvod:
        string obvP_or(int radek);            //59) Obecní úřad  obvod:
        string obvPsc(int radek);
        string obvAdresaUradu(int radek);
        DateTime obvDatum_narozeni(int radek);               //12) Datum narození (vstup)
        string obvMisto_narozeni_obec(int radek);                  //15) Místo narození (vstup)- obec
        string obvMisto_narozeni_okrs(int radek);                  //16) Místo narození (vstup)- okrs
        string obvMisto_narozeni_stat(int radek);                  //17) Místo narození (vstup)- stát
        DateTime obvDatum_umrti(int radek);                 //60) Datum úmrtí (vstup)
        string obvMisto_umrti_obec(int radek);                   //62) Místo úmrtí (vstup)- obec
        string obvMisto_umrti_okrs(int radek);                   //63) Místo úmrtí (vstup)- okrs
        string obvMisto_umrti_stat(int radek);                   //64) Místo úmrtí (vstup)- stát
        string obvObcanstvi(int radek);                  //18) Státní občanství
        // 59 až 62 => kode_obce  až cislo
        string obvDor_cr_obec (int radek );                         //59) Doručovací adresa- obec / str
        string obvDor_cr_obec_cobce (int radek );                         //59) Doručovací adresa- obec / str
        string obvDor_cr_ulice(int radek);                      //60) Doručovací adresa- ulice
        string obvDor_cr_objekt(int radek);                      //60) Doručovací adresa- objekt
        string obvDor_cr_cislo(int radek);                      //61) Doručovací adresa- číslo
        string obvDor_cr_c_or(int radek);                       //yn Doručovací adresa- C/Or
        string obvDor_cr_p_or(int radek);                       //yn Doručovací adresa- P/Or
        string obvDor_cr_psc(int radek);                //62) Doručovací adresa- psč

        string obvDor_ostatni(int radek);                         //59) Doručovací adresa- obec / str
        string obvDorucovaci_adresa_typ(int radek);        //4) Typ doručovací adr (1/2)

        DateTime obvDatum_od(int radek);                //31) Datum od
        DateTime obvDatum_do(int radek);                        //32) Datum do
        string obvTyp_ds(int radek);                    //33) Typ datové schránky
        string obvDatova_schranka_id(int radek);        //34) Datová schránka ID

        string obvJmeno_stav(int radek);                //8) Jméno
        string obvPrijmeni_stav(int radek);              //10) Příjmení
        string obvAdresa_pobytu_stav(int radek);              //14) Adresa pobytu
        string obvDatum_narozeni_stav(int radek);           //12) Datum narození (M)
        string obvMisto_narozeni_stav(int radek);                   //15) Místo narození (A)
        string obvDatum_umrti_stav(int radek);                   //60) Datum úmrtí (vstup)
        string obvMisto_umrti_stav(int radek);                  //26) Místo úmrtí (M)
        string obvObcanstvi_stav(int radek);                      //18) Státní občanství
        string obvDorucovaci_adresa_stav(int radek);      //20) Doručovací adresa
        string obvDatova_schranka_stav(int radek);          //19) Datová schránka
        string obvTypPobytu(int radek);
        string obvRodne_prijmeni_stav(int radek);             //La)Rodné příjmení
        string obvTyp_zmeny(int radek);                 //Typ_zmeny
        DateTime obvDatum_zmeny(int radek);                   //Datum_zmeny

        string obvRadekCSV(int radek);

        /// <summary>
        /// Looks up a row by birth number (rodné číslo) and returns its index.
        /// </summary>
        int najdiDleRC(string rodneCislo);

        /// <summary>
        /// getArRow and getObRow give a whole row as a COM-friendly Array or object, for late-bound
        /// clients.
        /// </summary>
        Array getArRow(int radek);

        object getObRow(int radek);
    }

    [ComVisible(true), Guid("801DA07B-125B-40BF-A565-F99A97221502")]
    public interface RobTool_Interface
    {
        /// <summary>
        /// Fixed DispIds keep late-bound COM callers working; changing or reusing a number breaks
        /// existing scripts.
        /// </summary>
        [DispId(1)]
        bool NactiVS_csv(ref string succesLog);
        [DispId(2)]
        string connectString { get; set; }
        [DispId(3)]
        int kodObce { get; set; }
        [DispId(4)]
        string nazevObce { get; set; }
        [DispId(5)]
        string fileCsv { get; set; }
        [DispId(6)]
        string fileLog { get; set; }
        [DispId(7)]
        string Uzivatel { get; set; }
        [DispId(8)]
        DateTime DatVoleb { get; set; }
        [DispId(9)]
        string TypSeznamu { get; set; }
        [DispId(10)]
        string TypDb { get; set; }
        /// <summary>
        /// Shows the DLL version text to COM clients; see UniFileUtils.GetVersion for the format.
        /// </summary>
        [DispId(11)]
        string GetVersionDll { get; set; }
    }
}
