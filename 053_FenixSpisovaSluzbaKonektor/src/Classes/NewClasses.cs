using System.Collections.ObjectModel;
using System.Runtime.InteropServices;
using System;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using System.Xml.Serialization;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.ComponentModel;

namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    [ComVisible(true)]
    [Guid("ad5dfb54-c257-4c7f-acc2-dc0ecf128a74")]
    [Microsoft.VisualBasic.ComClass("A2D03733-C3CE-4C83-8D6E-6CFB97CB59E4", "C379E546-79E5-4E78-B706-99C6C88E397A", "A78D263F-CA1A-41BF-888D-FE86BB6434C8")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IDokumentZalozeniParametry))]
    public class DokumentZalozeniParametry : Fenix.SpisovaSluzba.Konektor.Interfaces.IDokumentZalozeniParametry
    {
        public tProfilDokumentu ProfilDokumentu { get; set; }
        public tAutorizace Autorizace { get; set; }
        public string NazevDokumentu { get; set; }
        public string PopisDokumentu { get; set; }
        public string NazevSpisu { get; set; }
        public string PopisSpisu { get; set; }
        public string Aplname { get; set; }
        public string FenixDokumentZdroj { get; set; }
        public long FenixDokumentId { get; set; }
        public int Uzivatel { get; set; }
        public double Ico { get; set; }
        public int ZdrojTyp { get; set; }
        public int ZdrojId { get; set; }
        public int FenixDokTyp { get; set; }

        public int PocetSouboru { get; set; }
        public string ZdrojNazev { get; set; }

        public System.Collections.Generic.List<Classes.Adresat> Adresati = new System.Collections.Generic.List<Classes.Adresat>();

        public DokumentZalozeniParametry()
        {
             NazevDokumentu=string.Empty;
             PopisDokumentu=string.Empty;
             NazevSpisu=string.Empty;
             PopisSpisu=string.Empty;
             Aplname=string.Empty;
             FenixDokumentZdroj=string.Empty;
             FenixDokumentId=0;
             Uzivatel=0;
             Ico=0;
             ZdrojTyp=0;
             ZdrojId=0;
             ZdrojNazev = string.Empty;
             FenixDokTyp=0;
             PocetSouboru = 1;
        }

        public void AddAdresat(int Organizace,EnFenixSubejktTyp OrganizaceTyp)
        {
            Adresat _x = new Adresat();
            _x.Organizace = Organizace;
            _x.OrganizaceTyp = OrganizaceTyp;
            Adresati.Add(_x);
        }
    }


    [ComVisible(true)]
    [Guid("ccdb8a5e-87fb-4594-b914-fa9164d58aa1")]
    [Microsoft.VisualBasic.ComClass("60C91579-170A-4FC6-AB8C-B9DF01688AD7", "E241E69A-62AA-46FA-9B4B-93D4EC224E65", "4579CA64-857D-49C5-98E8-FE7ADD5CA90C")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IDokumentZobrazeniParametry))]
    public class DokumentZobrazeniParametry : Fenix.SpisovaSluzba.Konektor.Interfaces.IDokumentZobrazeniParametry
    {
        public tIdentifikator IdDokument { get; set; }
        public tAutorizace Autorizace { get; set; }
        public string Aplname { get; set; }
        public string FenixDokumentZdroj { get; set; }
        public long FenixDokumentId { get; set; }
        public double Ico { get; set; }
        public int Uzivatel { get; set; }

        public DokumentZobrazeniParametry()
        {
            Aplname=string.Empty;
            FenixDokumentZdroj=string.Empty;
            FenixDokumentId=0;
            Ico=0;
            Uzivatel = 0;
        }
    }
    [ComVisible(true)]
    [Guid("d85e8050-6c07-49dc-b790-3838550da65f")]
    [Microsoft.VisualBasic.ComClass("E2F42A44-7513-4D07-96B1-34945AD97149", "8C5A6162-CBDD-46BB-BE98-F916DB49AF70", "FD03ED1D-DA82-430D-A27B-690D1B9AC734")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IDoslaPostaParametry))]
    public class DoslaPostaParametry : Fenix.SpisovaSluzba.Konektor.Interfaces.IDoslaPostaParametry
    {
        public tAutorizace Autorizace { get; set; }
        public FiltrParametry Filtr { get; set; }
        public string Aplname { get; set; }
        public long FenixDokumentId { get; set; }
        public int Uzivatel { get; set; }
        public double Ico { get; set; }
        public int EssDokument { get; set; }
        public string FenixDokumentZdroj { get; set; }
        public string ZdrojNazev { get; set; }
        public int ZdrojTyp { get; set; }
        public int ZdrojId { get; set; }
        public string EssCisloJednaciId { get; set; }

        public DoslaPostaParametry()
        {
             Aplname=string.Empty;
             FenixDokumentZdroj = string.Empty;
             FenixDokumentId=0;
             Uzivatel=0;
             Ico=0;
             EssDokument=0;
             ZdrojTyp = 0;
             ZdrojId = 0;
             ZdrojNazev = string.Empty;
             EssCisloJednaciId = string.Empty;
        }
    }
    [ComVisible(true)]
    [Guid("a4b2bec5-4af0-4905-85d7-3a3a89f266b7")]
    [Microsoft.VisualBasic.ComClass("AD71D574-9510-4780-9A26-CE4880EF4E01", "062B2DDA-8617-4EE4-BA70-045DAC43BFA5", "59DED2E5-7A78-4214-B84D-6B42EA7EEABB")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IVysledekStatus))]
    public class VysledekStatus : Fenix.SpisovaSluzba.Konektor.Interfaces.IVysledekStatus
    {
        public VysledekStatus()
        {
            Zprava = "";
            Popis = "";
            Kod = "";
            EssCisloJednaciId = "";
            EssSpisovaZnacka = "";
            CestaSoubor = "";
            NazevSoubor = "";
        }
        public string Zprava { get; set; }
        public string Popis { get; set; }
        public string Kod { get; set; }
        public int EssDokumentId { get; set; }
        public string EssCisloJednaciId { get; set; }
        public string EssSpisovaZnacka { get; set; }
        public bool ZobrazitDokument { get; set; }
        public bool DokumentSeSpisem { get; set; }
        public int KdfEkosubId { get; set; }
        public string KdfEkosubNazev { get; set; }
        public decimal KdfEkosubIco { get; set; }
        public tIdentifikator Identifikator { get; set; }
        public EnStatus Status { get; set; }
        public Organization[] organization { get; set; }
        public string CestaSoubor { get; set; }
        public string NazevSoubor { get; set; }
        public NastaveniESSSParametry NastaveniESSSParametry { get; set; }

    }

    [ComVisible(true)]
    [Guid("2c7e2398-ae76-45ec-93e4-929a8d6cfbd5")]
    [Microsoft.VisualBasic.ComClass("DE22F101-FD1E-4D77-838E-D0115A0C25FF", "C9030B22-FDCD-4BBE-8A3D-48F28CE6899F", "CF9B2D11-491B-4B86-B268-3EB5BBACBC9F")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IOrganization))]
    public class Organization : Fenix.SpisovaSluzba.Konektor.Interfaces.IOrganization
    {
        public Organization()
        {
            Name = "";
            ModelId = "";
            RecordId = "";
        }

        public string Name { get; set; }
        public string ModelId { get; set; }
        public string RecordId { get; set; }
    }

    [ComVisible(true)]
    [Guid("6c85a0bf-6af3-47e2-9a6d-5b7d2aa74243")]
    [Microsoft.VisualBasic.ComClass("5D29E992-D432-41DC-ACDA-FA66F9ED6F21", "545195A9-4C67-4F37-9D81-5A30E416E2EA", "1D07888F-202A-44F1-8184-F7226AED080A")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IVysledekStatusEssForm))]
    public class VysledekStatusEssForm : Fenix.SpisovaSluzba.Konektor.Interfaces.IVysledekStatusEssForm
    {
        public VysledekStatusEssForm()
        {
            Zprava = "";
            Popis = "";
            Kod = "";
        }

        public string Zprava { get; set; }
        public string Popis { get; set; }
        public string Kod { get; set; }
        public tIdentifikator Identifikator { get; set; }
        public EnStatus Status { get; set; }
        public NastaveniESSSParametry NastaveniESSSParametry { get; set; }
        public tSubjekt Subjekt { get; set; }

    }

    [ComVisible(true)]
    [Guid("e9d2715d-fcca-41fb-a8db-19894d17c05b")]
    [Microsoft.VisualBasic.ComClass("C6925FA4-A48E-4F25-AB58-5539F1821F4B", "9464DF79-DB6E-4D46-804B-1550DB6BF4B6", "C783491E-1330-4420-AD97-EF7A64B2EEAB")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.ISpisZobrazeniParametry))]
    public class SpisZobrazeniParametry : Fenix.SpisovaSluzba.Konektor.Interfaces.ISpisZobrazeniParametry
    {
        public tIdSpisu IdSpis { get; set; }
        public tAutorizace Autorizace { get; set; }
    }

    [ComVisible(true)]
    [Guid("9af81da2-6325-4e01-9a22-076166a44291")]
    [Microsoft.VisualBasic.ComClass("D052D94D-5507-445D-8919-2B5311D44111", "30DD7837-9E54-475E-9391-61A76659B60A", "D84CF75C-D8BA-4C27-86BA-5EF788C58AD8")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.INastaveniESSSParametry))]
    public class NastaveniESSSParametry : Fenix.SpisovaSluzba.Konektor.Interfaces.INastaveniESSSParametry
    {
        public short PraceSeSpisem { get; set; }
        public short PrioritaDs { get; set; }
        public short PrioritaEl { get; set; }
        public short PrioritaTrvala { get; set; }
        public short Prioritadoruc { get; set; }
        public int TypDokumentuId { get; set; }
        public int SpisovyPlanId { get; set; }
        public int DruhPrilohId { get; set; }
        public int ZpusobVypDsId { get; set; }
        public int ZpusobVypElId { get; set; }
        public int ZpusobVypDorucId { get; set; }
        public int ZpusobVypPostovniId { get; set; }
        public int SpisovyUzelId { get; set; }
        public ObservableCollection<Prilohy> PrilohySouboru { get; set; }
        public bool EvidovatVeSpisoveSluzbe { get; set; }
        public bool ZalozitNovySpis { get; set; }
        public int? EssSpisId { get; set; }
        public bool ZobrazitDokument { get; set; }
        public string NazevDokumentu { get; set; }
        public string NazevSpisu { get; set; }
        public decimal IcoMajitele { get; set; }
        public short EssForma { get; set; }
        public EssSpis EssSpis { get; set; }
        public EssDokument EssDokument { get; set; }
        public ObservableCollection<AdresatSubjektu> Subjekty { get; set; }

    }

    [ComVisible(true)]
    [Guid("0b68d5f2-c43b-4ef8-a3c5-2e562085a0ff")]
    [Microsoft.VisualBasic.ComClass("617CF7F0-3FBA-49FE-9C12-245A2F8197D6", "68F7B36C-137E-402D-A03B-63BBDEC8602B", "C2F797F1-065E-4A23-9EDA-F9C14A5B9689")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.IVypraveniZalozeniParametry))]
    public class VypraveniZalozeniParametry : Fenix.SpisovaSluzba.Konektor.Interfaces.IVypraveniZalozeniParametry
    {
        public tIdDokument IdDokument { get; set; }
        public tVypraveni Vypraveni { get; set; }
        public tAutorizace Autorizace { get; set; }
    }

    [ComVisible(true)]
    [Guid("519f5e8d-6df4-4cb5-92bd-6856af8372d5")]
    [Microsoft.VisualBasic.ComClass("5DCA57F3-835E-49EB-ABF3-74C79BE079B3", "204C1B82-91BF-47D6-9E0F-F649B1A68BC9", "3BC3EF8B-4BAC-4C07-AEBC-6800775C021B")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.ItProfilDokumentu))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class tProfilDokumentu : Fenix.SpisovaSluzba.Konektor.Interfaces.ItProfilDokumentu
    {

        private tIdentifikator identifikatorField;

        private string barCodeField;

        private string nazevField;

        private string popisField;

        private string cisloJednaciField;

        private string spisovaZnackaField;

        private int podaciDenikPoradiField;

        private bool podaciDenikPoradiFieldSpecified;

        private string podaciDenikRokField;

        private string podaciDenikField;

        private System.DateTime datumCasVytvoreniField;

        private string typDokumentuField;

        private tVecnaSkupina vecnaSkupinaField;

        private tSkartacniRezim skartacniRezimField;

        private string poznamkaField;

        private tZmocneni zmocneniField;

        private tSouvisejiciSubjekt[] souvisejiciSubjektyField;

        private string cjOdesilatelField;

        private int pocetListuField;

        private int pocetPrilohField;

        private string druhPrilohField;

        private int pocetListuPrilohField;

        private tDoplnujiciDataDokument doplnujiciDataField;

        private tDoruceni doruceniField;

        private tVypraveni[] vypraveniField;

        private tFileLink[] odkazyNaSouboryField;

        private tSouvisejiciDokument[] souvisejiciDokumentField;

        private string vlastniKdoField;

        private tProfilDokumentuStavDokumentu stavDokumentuField;

        private tVyrizeni vyrizeniField;

        private System.DateTime datumCasUzavreniField;

        private bool datumCasUzavreniFieldSpecified;

        private System.DateTime datumCasPredaniDoSpisovnyField;

        private bool datumCasPredaniDoSpisovnyFieldSpecified;

        private System.DateTime datumCasPredaniDoArchivuNeboSkartaceField;

        private bool datumCasPredaniDoArchivuNeboSkartaceFieldSpecified;

        public tIdentifikator Identifikator
        {
            get
            {
                return this.identifikatorField;
            }
            set
            {
                this.identifikatorField = value;
            }
        }

        public string BarCode
        {
            get
            {
                return this.barCodeField;
            }
            set
            {
                this.barCodeField = value;
            }
        }

        public string Nazev
        {
            get
            {
                return this.nazevField;
            }
            set
            {
                this.nazevField = value;
            }
        }

        public string Popis
        {
            get
            {
                return this.popisField;
            }
            set
            {
                this.popisField = value;
            }
        }

        public string CisloJednaci
        {
            get
            {
                return this.cisloJednaciField;
            }
            set
            {
                this.cisloJednaciField = value;
            }
        }

        public string SpisovaZnacka
        {
            get
            {
                return this.spisovaZnackaField;
            }
            set
            {
                this.spisovaZnackaField = value;
            }
        }

        public int PodaciDenikPoradi
        {
            get
            {
                return this.podaciDenikPoradiField;
            }
            set
            {
                this.podaciDenikPoradiField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PodaciDenikPoradiSpecified
        {
            get
            {
                return this.podaciDenikPoradiFieldSpecified;
            }
            set
            {
                this.podaciDenikPoradiFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "gYear")]
        public string PodaciDenikRok
        {
            get
            {
                return this.podaciDenikRokField;
            }
            set
            {
                this.podaciDenikRokField = value;
            }
        }

        public string PodaciDenik
        {
            get
            {
                return this.podaciDenikField;
            }
            set
            {
                this.podaciDenikField = value;
            }
        }

        public System.DateTime DatumCasVytvoreni
        {
            get
            {
                return this.datumCasVytvoreniField;
            }
            set
            {
                this.datumCasVytvoreniField = value;
            }
        }

        public string TypDokumentu
        {
            get
            {
                return this.typDokumentuField;
            }
            set
            {
                this.typDokumentuField = value;
            }
        }

        public tVecnaSkupina VecnaSkupina
        {
            get
            {
                return this.vecnaSkupinaField;
            }
            set
            {
                this.vecnaSkupinaField = value;
            }
        }

        public tSkartacniRezim SkartacniRezim
        {
            get
            {
                return this.skartacniRezimField;
            }
            set
            {
                this.skartacniRezimField = value;
            }
        }

        public string Poznamka
        {
            get
            {
                return this.poznamkaField;
            }
            set
            {
                this.poznamkaField = value;
            }
        }

        public tZmocneni Zmocneni
        {
            get
            {
                return this.zmocneniField;
            }
            set
            {
                this.zmocneniField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("SouvisejiciSubjekt", IsNullable = false)]
        public tSouvisejiciSubjekt[] SouvisejiciSubjekty
        {
            get
            {
                return this.souvisejiciSubjektyField;
            }
            set
            {
                this.souvisejiciSubjektyField = value;
            }
        }

        public string CjOdesilatel
        {
            get
            {
                return this.cjOdesilatelField;
            }
            set
            {
                this.cjOdesilatelField = value;
            }
        }

        public int PocetListu
        {
            get
            {
                return this.pocetListuField;
            }
            set
            {
                this.pocetListuField = value;
            }
        }

        public int PocetPriloh
        {
            get
            {
                return this.pocetPrilohField;
            }
            set
            {
                this.pocetPrilohField = value;
            }
        }

        public string DruhPriloh
        {
            get
            {
                return this.druhPrilohField;
            }
            set
            {
                this.druhPrilohField = value;
            }
        }

        public int PocetListuPriloh
        {
            get
            {
                return this.pocetListuPrilohField;
            }
            set
            {
                this.pocetListuPrilohField = value;
            }
        }

        public tDoplnujiciDataDokument DoplnujiciData
        {
            get
            {
                return this.doplnujiciDataField;
            }
            set
            {
                this.doplnujiciDataField = value;
            }
        }

        public tDoruceni Doruceni
        {
            get
            {
                return this.doruceniField;
            }
            set
            {
                this.doruceniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("Vypraveni")]
        public tVypraveni[] Vypraveni
        {
            get
            {
                return this.vypraveniField;
            }
            set
            {
                this.vypraveniField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("dmFileLink", IsNullable = false)]
        public tFileLink[] OdkazyNaSoubory
        {
            get
            {
                return this.odkazyNaSouboryField;
            }
            set
            {
                this.odkazyNaSouboryField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("SouvisejiciDokument")]
        public tSouvisejiciDokument[] SouvisejiciDokument
        {
            get
            {
                return this.souvisejiciDokumentField;
            }
            set
            {
                this.souvisejiciDokumentField = value;
            }
        }

        public string VlastniKdo
        {
            get
            {
                return this.vlastniKdoField;
            }
            set
            {
                this.vlastniKdoField = value;
            }
        }

        public tProfilDokumentuStavDokumentu StavDokumentu
        {
            get
            {
                return this.stavDokumentuField;
            }
            set
            {
                this.stavDokumentuField = value;
            }
        }

        public tVyrizeni Vyrizeni
        {
            get
            {
                return this.vyrizeniField;
            }
            set
            {
                this.vyrizeniField = value;
            }
        }

        public System.DateTime DatumCasUzavreni
        {
            get
            {
                return this.datumCasUzavreniField;
            }
            set
            {
                this.datumCasUzavreniField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumCasUzavreniSpecified
        {
            get
            {
                return this.datumCasUzavreniFieldSpecified;
            }
            set
            {
                this.datumCasUzavreniFieldSpecified = value;
            }
        }

        public System.DateTime DatumCasPredaniDoSpisovny
        {
            get
            {
                return this.datumCasPredaniDoSpisovnyField;
            }
            set
            {
                this.datumCasPredaniDoSpisovnyField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumCasPredaniDoSpisovnySpecified
        {
            get
            {
                return this.datumCasPredaniDoSpisovnyFieldSpecified;
            }
            set
            {
                this.datumCasPredaniDoSpisovnyFieldSpecified = value;
            }
        }

        public System.DateTime DatumCasPredaniDoArchivuNeboSkartace
        {
            get
            {
                return this.datumCasPredaniDoArchivuNeboSkartaceField;
            }
            set
            {
                this.datumCasPredaniDoArchivuNeboSkartaceField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumCasPredaniDoArchivuNeboSkartaceSpecified
        {
            get
            {
                return this.datumCasPredaniDoArchivuNeboSkartaceFieldSpecified;
            }
            set
            {
                this.datumCasPredaniDoArchivuNeboSkartaceFieldSpecified = value;
            }
        }

        public tProfilDokumentu()
        {
            BarCode = "";
            CisloJednaci = "";
            CjOdesilatel = "";
            DruhPriloh = "";
            Nazev = "";
            PodaciDenik = "";
            PodaciDenikRok = "";
            Popis = "";
            Poznamka = "";
            SpisovaZnacka = "";
            TypDokumentu = "";
            VlastniKdo = "";
            this.odkazyNaSouboryField = new tFileLink[0];
            this.souvisejiciDokumentField = new tSouvisejiciDokument[0];
            this.souvisejiciSubjektyField = new tSouvisejiciSubjekt[0];
            this.vypraveniField = new tVypraveni[0];

        }
        public void AddOdkazyNaSoubory(tFileLink odkazyNaSoubory)
        {
            System.Array.Resize(ref this.odkazyNaSouboryField, this.odkazyNaSouboryField.Length + 1);
            this.odkazyNaSouboryField[this.odkazyNaSouboryField.Length - 1] = odkazyNaSoubory;
        }

        public void AddSouvisejiciDokument(tSouvisejiciDokument souvisejiciDokument)
        {
            System.Array.Resize(ref this.souvisejiciDokumentField, this.souvisejiciDokumentField.Length + 1);
            this.souvisejiciDokumentField[this.souvisejiciDokumentField.Length - 1] = souvisejiciDokument;
        }
        public void AddSouvisejiciSubjekty(tSouvisejiciSubjekt souvisejiciSubjekty)
        {
            System.Array.Resize(ref this.souvisejiciSubjektyField, this.souvisejiciSubjektyField.Length + 1);
            this.souvisejiciSubjektyField[this.souvisejiciSubjektyField.Length - 1] = souvisejiciSubjekty;
        }
        public void AddVypraveni(tVypraveni vypraveni)
        {
            System.Array.Resize(ref this.vypraveniField, this.vypraveniField.Length + 1);
            this.vypraveniField[this.vypraveniField.Length - 1] = vypraveni;
        }
    }

    [ComVisible(true)]
    [Guid("8f3a4daa-3e0c-4b3d-8aa8-c6628e6ada1a")]
    [Microsoft.VisualBasic.ComClass("4B426AFC-DA82-4C1E-BC9A-4C376207FE4D", "F3C53F8F-E591-4874-B3EB-9786ADC13480", "7F4B15F1-5FBA-4A72-8BDE-AFBD1F85BD4B")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.ItDoplnujiciDataDokument))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class tDoplnujiciDataDokument : Fenix.SpisovaSluzba.Konektor.Interfaces.ItDoplnujiciDataDokument
    {

        private System.Xml.XmlElement[] anyField;

        [System.Xml.Serialization.XmlAnyElementAttribute()]
        public System.Xml.XmlElement[] Any
        {
            get
            {
                return this.anyField;
            }
            set
            {
                this.anyField = value;
            }
        }
    }

    [ComVisible(true)]
    [Guid("fff40729-5061-4aab-9243-c4927f1d8ceb")]
    [Microsoft.VisualBasic.ComClass("D2FA51D6-64C6-4122-A99B-BB916F5F79F4", "A5654CC5-8D09-4DFA-850C-482D05D72925", "2AFCA1F5-C6CA-4DD3-8248-7A9080A7E771")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.ItDoruceni))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class tDoruceni : Fenix.SpisovaSluzba.Konektor.Interfaces.ItDoruceni
    {

        private tAdresat odesilatelField;

        private tZasilkaInfo zasilkaInfoField;

        public tAdresat Odesilatel
        {
            get
            {
                return this.odesilatelField;
            }
            set
            {
                this.odesilatelField = value;
            }
        }

        public tZasilkaInfo ZasilkaInfo
        {
            get
            {
                return this.zasilkaInfoField;
            }
            set
            {
                this.zasilkaInfoField = value;
            }
        }
    }

    [ComVisible(true)]
    [Guid("961f9866-94bb-4561-8da4-0f0efcda0244")]
    [Microsoft.VisualBasic.ComClass("5F207A0E-7A67-42A1-8A60-FD0297953B04", "6545DFD5-E7E1-43B6-AE7A-E509025E135C", "A19A79E2-3608-4D96-90DA-52D4918BA578")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.ItAdresat))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class tAdresat : Fenix.SpisovaSluzba.Konektor.Interfaces.ItAdresat
    {

        private tSubjekt subjektField;

        private tAdresa adresaField;

        public tSubjekt Subjekt
        {
            get
            {
                return this.subjektField;
            }
            set
            {
                this.subjektField = value;
            }
        }

        public tAdresa Adresa
        {
            get
            {
                return this.adresaField;
            }
            set
            {
                this.adresaField = value;
            }
        }
    }

    [ComVisible(true)]
    [Guid("9f0437a5-8b5c-48c0-8a24-d6e70460b345")]
    [Microsoft.VisualBasic.ComClass("82BC7A68-2496-4E9C-9D50-A3FFAC43F59C", "03B03D1B-7FF8-4B95-85BF-D6CE6B00F83C", "71A1FBD5-3429-45F1-A0F3-8F7D5140E9E6")]
    [ComDefaultInterface(typeof(Fenix.SpisovaSluzba.Konektor.Interfaces.ItAdresa))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class tAdresa : Fenix.SpisovaSluzba.Konektor.Interfaces.ItAdresa
    {

        private object itemField;

        [System.Xml.Serialization.XmlElementAttribute("AdresaDS", typeof(tAdresaDS))]
        [System.Xml.Serialization.XmlElementAttribute("AdresaElektronicka", typeof(tAdresaElektronicka))]
        [System.Xml.Serialization.XmlElementAttribute("AdresaPostovni", typeof(tAdresaPostovni))]
        public object Item
        {
            get
            {
                return this.itemField;
            }
            set
            {
                this.itemField = value;
            }
        }
    }

}
