using System.Diagnostics;
using System.Xml.Serialization;
using System;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    
    [Serializable()]
    [XmlInclude(typeof(DokumentObsahType1))]
    [XmlInclude(typeof(CastHPolozkaCisloType))]
    [XmlInclude(typeof(CastGPolozkaCisloType))]
    [XmlInclude(typeof(DokumentObsahType))]
    [XmlInclude(typeof(RadekCisloType2))]
    [XmlInclude(typeof(InformaceTextType))]
    [XmlInclude(typeof(StavNazevType))]
    [XmlInclude(typeof(nazevType5))]
    [XmlInclude(typeof(odmenovaniZpusobType))]
    [XmlInclude(typeof(konsolidaceMetodaType))]
    [XmlInclude(typeof(DKCSTypType))]
    [XmlInclude(typeof(jednotkaUcetniKonsolidujiciType))]
    [XmlInclude(typeof(jednotkaUcetniKonsolidaceType))]
    [XmlInclude(typeof(dicType))]
    [XmlInclude(typeof(organizaceFormaType))]
    [XmlInclude(typeof(ciselnikSektorInstitucionalniType))]
    [XmlInclude(typeof(zdrojFinancovaniType))]
    [XmlInclude(typeof(pocetObyvatelKategorieType))]
    [XmlInclude(typeof(ucetniJednotkaPoddruhType))]
    [XmlInclude(typeof(klasifikaceFunkciInstituceVladniType))]
    [XmlInclude(typeof(jednotkaUzemniStatistickaCisloType))]
    [XmlInclude(typeof(klasifikaceCinnostEkonomickaType))]
    [XmlInclude(typeof(spravaStatniPriznakType))]
    [XmlInclude(typeof(organizaceAktivniPriznakType))]
    [XmlInclude(typeof(rizeniDruhType))]
    [XmlInclude(typeof(jednotkaUcetniDruhType))]
    [XmlInclude(typeof(popisType1))]
    [XmlInclude(typeof(icType))]
    [XmlInclude(typeof(organizaceNazevDlouhyType))]
    [XmlInclude(typeof(cisloPopisneType))]
    [XmlInclude(typeof(zemeType))]
    [XmlInclude(typeof(partnerObchodniDruhType))]
    [XmlInclude(typeof(partnerObchodniTypType))]
    [XmlInclude(typeof(cetnostType))]
    [XmlInclude(typeof(ucetniJednotkaDruhType))]
    [XmlInclude(typeof(idfType))]
    [XmlInclude(typeof(vykazTypType))]
    [XmlInclude(typeof(popisType))]
    [XmlInclude(typeof(nazevType4))]
    [XmlInclude(typeof(ZpracovaniVysledekTypType))]
    [XmlInclude(typeof(ZpracovaniVysledekTextType))]
    [XmlInclude(typeof(ZpracovaniVysledekIDType))]
    [XmlInclude(typeof(ZnamenkoType))]
    [XmlInclude(typeof(ZnakUcelovyType))]
    [XmlInclude(typeof(ZnakUcelovy1Type))]
    [XmlInclude(typeof(ZdrojType1))]
    [XmlInclude(typeof(ZakazkaVerejnaCisloEvidencniType))]
    [XmlInclude(typeof(ZakazkaVerejnaCisloEvidencni1Type))]
    [XmlInclude(typeof(ZahrnutiVyrazeniKodType))]
    [XmlInclude(typeof(UkazatelZavaznyType))]
    [XmlInclude(typeof(UkazatelZavaznyTypType))]
    [XmlInclude(typeof(UcelType))]
    [XmlInclude(typeof(Ucel1Type))]
    [XmlInclude(typeof(TextDoprovodnyType))]
    [XmlInclude(typeof(SymbolVariabilniType))]
    [XmlInclude(typeof(SymbolVariabilni1Type))]
    [XmlInclude(typeof(SymbolSpecifickyType))]
    [XmlInclude(typeof(SymbolSpecificky1Type))]
    [XmlInclude(typeof(StrukturaPrijmovaVydajovaType))]
    [XmlInclude(typeof(RozpoctoveOpatreniPolozkaTextType))]
    [XmlInclude(typeof(RozpoctoveOpatreniCisloType))]
    [XmlInclude(typeof(RozpoctoveOpatreniCisloSystemZdrojovyType))]
    [XmlInclude(typeof(RozpocetDruhType))]
    [XmlInclude(typeof(RezervaceTypType))]
    [XmlInclude(typeof(RezervacePolozkaTextType))]
    [XmlInclude(typeof(RezervacePolozkaText1Type))]
    [XmlInclude(typeof(RezervaceDruhType))]
    [XmlInclude(typeof(RezervaceCisloType))]
    [XmlInclude(typeof(RezervaceCislo1Type))]
    [XmlInclude(typeof(RadkaFinancniType))]
    [XmlInclude(typeof(ProgramRozpoctovyType))]
    [XmlInclude(typeof(PracovnikOrganizacniSlozkaStatuType))]
    [XmlInclude(typeof(PracovnikKapitolaType))]
    [XmlInclude(typeof(PoznamkaType))]
    [XmlInclude(typeof(Poznamka1Type))]
    [XmlInclude(typeof(PopisType))]
    [XmlInclude(typeof(Popis1Type))]
    [XmlInclude(typeof(PolozkaRozpoctovaType))]
    [XmlInclude(typeof(ParagrafType))]
    [XmlInclude(typeof(OrganizaceInkasujiciUcetBankovniCisloType))]
    [XmlInclude(typeof(OrganizaceInkasujiciUcetBankovniCislo1Type))]
    [XmlInclude(typeof(OrganizaceInkasujiciUcetBankaKodType))]
    [XmlInclude(typeof(OrganizaceInkasujiciUcetBankaKod1Type))]
    [XmlInclude(typeof(OperaceTypType))]
    [XmlInclude(typeof(NarokDruhType))]
    [XmlInclude(typeof(MistoFinancniTypType))]
    [XmlInclude(typeof(MistoFinancniType))]
    [XmlInclude(typeof(KlicTridiciType))]
    [XmlInclude(typeof(KapitolaType))]
    [XmlInclude(typeof(JednotkaZaznamovaType))]
    [XmlInclude(typeof(JednotkaZaznamova1Type))]
    [XmlInclude(typeof(JednotkaUzemniType))]
    [XmlInclude(typeof(JednotkaUzemni1Type))]
    [XmlInclude(typeof(IntervalKodType))]
    [XmlInclude(typeof(EdsSmvsDokladCisloType))]
    [XmlInclude(typeof(EdsSmvsDokladCislo1Type))]
    [XmlInclude(typeof(EdsSmvsAkceType))]
    [XmlInclude(typeof(EdsSmvsAkce1Type))]
    [XmlInclude(typeof(DokladTextType))]
    [XmlInclude(typeof(DokladStatusType))]
    [XmlInclude(typeof(DokladPuvodniCisloType))]
    [XmlInclude(typeof(DokladPuvodniCislo1Type))]
    [XmlInclude(typeof(DokladOpravnyCisloType))]
    [XmlInclude(typeof(DataKmenovaRozpoctovaPopis60Type))]
    [XmlInclude(typeof(DataKmenovaRozpoctovaPopis255Type))]
    [XmlInclude(typeof(DataKmenovaRozpoctovaNazev20Type))]
    [XmlInclude(typeof(CisloJednaciType))]
    [XmlInclude(typeof(AplikaceHlavickaCisloType))]
    [XmlInclude(typeof(SeznamPrirazenychUJPozadavekType))]
    [XmlInclude(typeof(OpravneniType))]
    [XmlInclude(typeof(hscnType))]
    [XmlInclude(typeof(nazevType3))]
    [XmlInclude(typeof(PrijmeniBazeType))]
    [XmlInclude(typeof(OsobaZamestnaniPostaveniType))]
    [XmlInclude(typeof(OsobniSpotrebaDruhType))]
    [XmlInclude(typeof(PracovniPomerDruhType))]
    [XmlInclude(typeof(OsobaJazykZnalostNazevType))]
    [XmlInclude(typeof(JazykType))]
    [XmlInclude(typeof(DokladUradVydaniType))]
    [XmlInclude(typeof(OsobaPrijmeniType))]
    [XmlInclude(typeof(OsobaJmenoType))]
    [XmlInclude(typeof(OsobaDiagnozaType))]
    [XmlInclude(typeof(OsobaDiagnozaPlnyNazevType))]
    [XmlInclude(typeof(OsobaTitulZaJmenemType))]
    [XmlInclude(typeof(OsobaTitulPredJmenemType))]
    [XmlInclude(typeof(SchvalovatelJmenoType))]
    [XmlInclude(typeof(NeziskovaInstituceSluzbaType))]
    [XmlInclude(typeof(VladniInstituceFunkceType))]
    [XmlInclude(typeof(SubjektObchodniJmenoZkraceneType))]
    [XmlInclude(typeof(SubjektVlastnikPodilType))]
    [XmlInclude(typeof(StatutarniOrganDruhType))]
    [XmlInclude(typeof(SubjektProvozType))]
    [XmlInclude(typeof(SubjektObchodniJmenoType))]
    [XmlInclude(typeof(SubjektPredmetPodnikaniType))]
    [XmlInclude(typeof(NazevType))]
    [XmlInclude(typeof(DokladDruhType))]
    [XmlInclude(typeof(SubjektPravniFormaNazevType))]
    [XmlInclude(typeof(CinnostEkonomickaNACENazevType))]
    [XmlInclude(typeof(BankaPobockaNazevType))]
    [XmlInclude(typeof(SmlouvaNazevType))]
    [XmlInclude(typeof(BankaNazevType))]
    [XmlInclude(typeof(ucetKodType))]
    [XmlInclude(typeof(nazevType2))]
    [XmlInclude(typeof(radekCisloCastIIIType1))]
    [XmlInclude(typeof(OrganizaceNazevType))]
    [XmlInclude(typeof(ucetType))]
    [XmlInclude(typeof(nazevType1))]
    [XmlInclude(typeof(hodnotaPoradiType))]
    [XmlInclude(typeof(hodnotaKodType))]
    [XmlInclude(typeof(hladinaKodType))]
    [XmlInclude(typeof(esaType))]
    [XmlInclude(typeof(ucetTypType))]
    [XmlInclude(typeof(nazevType))]
    [XmlInclude(typeof(PostaDodaciNazevType))]
    [XmlInclude(typeof(ObvodPrahaStatistickyNazevType))]
    [XmlInclude(typeof(PostaDodaciZkracenyNazevType))]
    [XmlInclude(typeof(AdresaTextType))]
    [XmlInclude(typeof(ObecRozsirenaPusobnostNazevType))]
    [XmlInclude(typeof(ObecPoverenyUradNazevType))]
    [XmlInclude(typeof(PostaProvozovnaNazevType))]
    [XmlInclude(typeof(ObvodPrahaNazevType))]
    [XmlInclude(typeof(SpravniObvodPrahaNazevType))]
    [XmlInclude(typeof(CastObceZkracenyNazevType))]
    [XmlInclude(typeof(ObecZkracenyNazevType))]
    [XmlInclude(typeof(KrajNazevType))]
    [XmlInclude(typeof(OblastNazevType))]
    [XmlInclude(typeof(UliceZkracenyNazevType))]
    [XmlInclude(typeof(ParcelaSouradniceType))]
    [XmlInclude(typeof(ZakladniSidelniJednotkaSouradniceType))]
    [XmlInclude(typeof(KatastrSouradniceType))]
    [XmlInclude(typeof(ObecSouradniceType))]
    [XmlInclude(typeof(UliceNazevType))]
    [XmlInclude(typeof(MestskaCastNazevType))]
    [XmlInclude(typeof(KatastrNazevType))]
    [XmlInclude(typeof(ZakladniSidelniJednotkaNazevType))]
    [XmlInclude(typeof(CastObceNazevType))]
    [XmlInclude(typeof(ObecNazevType))]
    [XmlInclude(typeof(OkresNazevType))]
    [XmlInclude(typeof(StatZkracenyNazevType))]
    [XmlInclude(typeof(StatType))]
    [XmlInclude(typeof(DokumentPopisType))]
    [XmlInclude(typeof(SmlouvaPopisType))]
    [XmlInclude(typeof(MernaJednotkaNazevType))]
    [XmlInclude(typeof(DokumentObsahTextType))]
    [XmlInclude(typeof(DokumentNazevType))]
    [XmlInclude(typeof(RokType))]
    [XmlInclude(typeof(ObdobiSledovaneDobaType))]
    [XmlInclude(typeof(DatumMezinarodniType))]
    [XmlInclude(typeof(PravniPredpisCitaceType))]
    [XmlInclude(typeof(MenaType))]
    [XmlInclude(typeof(ZaznamUcetniJinyPartnerNazevType))]
    [XmlInclude(typeof(PartnerNerezidentVycetType))]
    [XmlInclude(typeof(FinancovaniNastrojType))]
    [XmlInclude(typeof(FinancovaniZdrojType))]
    [XmlInclude(typeof(FinancovaniProgramoveType))]
    [XmlInclude(typeof(NutsKodVycetType))]
    [XmlInclude(typeof(ZaznamFinancniText60Type))]
    [XmlInclude(typeof(UcetStranaDALType))]
    [XmlInclude(typeof(UcetStranaMDType))]
    [XmlInclude(typeof(RezervaSloupecType))]
    [XmlInclude(typeof(DokladInterniType))]
    [XmlInclude(typeof(PolozkaPopisType))]
    [XmlInclude(typeof(NutsType))]
    [XmlInclude(typeof(VerzeType))]
    [XmlInclude(typeof(OsobaKontaktniJmenoType))]
    [XmlInclude(typeof(ObdobiType))]
    [XmlInclude(typeof(ObdobiUcetniType))]
    [XmlInclude(typeof(UcetniJednotkaPredmetCinnostiType))]
    [XmlInclude(typeof(UcetniJednotkaPravniFormaType))]
    [XmlInclude(typeof(UcetniJednotkaSidloType))]
    [XmlInclude(typeof(UcetniJednotkaNazevType))]
    [XmlInclude(typeof(ZemeKodVycetType))]
    [XmlInclude(typeof(MenaKodVycetType))]
    [XmlInclude(typeof(VykazJinyUcetniZaznamZadostIdentifikaceType))]
    [XmlInclude(typeof(UserNameType))]
    [XmlInclude(typeof(SubjectUnitIdType))]
    [XmlInclude(typeof(TextType1))]
    [XmlInclude(typeof(ZpravaTestType))]
    [XmlInclude(typeof(ZpravaNazevType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public class TextType : Base.ITextType, Base.IValueString {
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private string valueField;
    
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public jazykType jazykKod {
            get {
                return jazykKodField;
            }
            set {
                jazykKodField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool jazykKodSpecified {
            get {
                return jazykKodFieldSpecified;
            }
            set {
                jazykKodFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return objektIDField;
            }
            set {
                objektIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get {
                return anyAttrField;
            }
            set {
                anyAttrField = value;
            }
        }
        
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return valueField;
            }
            set {
                valueField = value;
            }
        }
    }
}
