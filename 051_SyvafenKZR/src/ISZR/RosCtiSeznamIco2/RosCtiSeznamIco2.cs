using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.Services.Interfaces;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco2
{
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class RodinnyStavPartnerstviStavType : IRodinnyStavPartnerstviStavType
    {
        private StavType stavField;
        private bool stavFieldSpecified;
        private System.DateTime zmenaCasField;
        private bool zmenaCasFieldSpecified;
        private RodinnyStavPartnerstviType valueField;

        Syvafen.IDM.ISZR.StavType IRodinnyStavPartnerstviStavType.stav { get => (Syvafen.IDM.ISZR.StavType)stav; set => stav = (StavType)value; }

        [System.Xml.Serialization.XmlAttribute]
        public StavType stav { get => stavField; set => stavField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool stavSpecified { get => stavFieldSpecified; set => stavFieldSpecified = value; }

        [System.Xml.Serialization.XmlAttribute]
        public System.DateTime zmenaCas { get => zmenaCasField; set => zmenaCasField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool zmenaCasSpecified { get => zmenaCasFieldSpecified; set => zmenaCasFieldSpecified = value; }

        [System.Xml.Serialization.XmlText]
        public RodinnyStavPartnerstviType Value { get => valueField; set => valueField = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class EmailStavType : IEmailStavType
    {
        private StavType stavField;
        private bool stavFieldSpecified;
        private System.DateTime zmenaCasField;
        private bool zmenaCasFieldSpecified;
        private string valueField;

        Syvafen.IDM.ISZR.StavType IEmailStavType.stav { get => (Syvafen.IDM.ISZR.StavType)stav; set => stav = (StavType)value; }

        [System.Xml.Serialization.XmlAttribute]
        public StavType stav { get => stavField; set => stavField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool stavSpecified { get => stavFieldSpecified; set => stavFieldSpecified = value; }

        [System.Xml.Serialization.XmlAttribute]
        public System.DateTime zmenaCas { get => zmenaCasField; set => zmenaCasField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool zmenaCasSpecified { get => zmenaCasFieldSpecified; set => zmenaCasFieldSpecified = value; }

        [System.Xml.Serialization.XmlText]
        public string Value { get => valueField; set => valueField = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class TelefonStavType : ITelefonStavType
    {
        private StavType stavField;
        private bool stavFieldSpecified;
        private System.DateTime zmenaCasField;
        private bool zmenaCasFieldSpecified;
        private string valueField;

        Syvafen.IDM.ISZR.StavType ITelefonStavType.stav { get => (Syvafen.IDM.ISZR.StavType)stav; set => stav = (StavType)value; }

        [System.Xml.Serialization.XmlAttribute]
        public StavType stav { get => stavField; set => stavField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool stavSpecified { get => stavFieldSpecified; set => stavFieldSpecified = value; }

        [System.Xml.Serialization.XmlAttribute]
        public System.DateTime zmenaCas { get => zmenaCasField; set => zmenaCasField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool zmenaCasSpecified { get => zmenaCasFieldSpecified; set => zmenaCasFieldSpecified = value; }

        [System.Xml.Serialization.XmlText]
        public string Value { get => valueField; set => valueField = value; }
    }

    [System.Serializable]
    [System.Xml.Serialization.XmlInclude(typeof(CertifikatStavType))]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class CertifikatType : ICertifikatType
    {
        private long serioveCisloField;
        private string vydavatelField;
        private System.DateTime platnostDoField;
        private System.DateTime odvolanoOdField;
        private bool odvolanoOdFieldSpecified;

        public long SerioveCislo { get => serioveCisloField; set => serioveCisloField = value; }

        public string Vydavatel { get => vydavatelField; set => vydavatelField = value; }

        public System.DateTime PlatnostDo { get => platnostDoField; set => platnostDoField = value; }

        public System.DateTime OdvolanoOd { get => odvolanoOdField; set => odvolanoOdField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool OdvolanoOdSpecified { get => odvolanoOdFieldSpecified; set => odvolanoOdFieldSpecified = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class CertifikatStavType : CertifikatType, ICertifikatStavType, ICertifikatType
    {
        private StavType stavField;
        private bool stavFieldSpecified;
        private System.DateTime zmenaCasField;
        private bool zmenaCasFieldSpecified;

        Syvafen.IDM.ISZR.StavType ICertifikatStavType.stav { get => (Syvafen.IDM.ISZR.StavType)stav; set => stav = (StavType)value; }

        [System.Xml.Serialization.XmlAttribute]
        public StavType stav { get => stavField; set => stavField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool stavSpecified { get => stavFieldSpecified; set => stavFieldSpecified = value; }

        [System.Xml.Serialization.XmlAttribute]
        public System.DateTime zmenaCas { get => zmenaCasField; set => zmenaCasField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool zmenaCasSpecified { get => zmenaCasFieldSpecified; set => zmenaCasFieldSpecified = value; }
    }
        
    /// <summary>
    ///      Stáhnout subjekt z RES
    /// </summary>
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiSeznamIco2:v1")]
    public partial class RosCtiSeznamIco2Type : IszrZadostAbstractType
    {
        private RosCtiSeznamIco2TypeZadost zadostField;

        public RosCtiSeznamIco2TypeZadost Zadost { get => zadostField; set => zadostField = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiSeznamIco2:v1")]
    public partial class RosCtiSeznamIco2TypeZadost
    {
        private RosCtiSeznamIco2DataType rosCtiSeznamIco2DataField;

        public RosCtiSeznamIco2DataType RosCtiSeznamIco2Data { get => rosCtiSeznamIco2DataField; set => rosCtiSeznamIco2DataField = value; }
    }
        
    /// <summary>
    ///      Stáhnout subjekt z RES
    /// </summary>
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:ros:schemas:RosDotazyData:v2")]
    public partial class RosCtiSeznamIco2DataType
    {
        private bool nacistProvozniUdajeField;
        private int[] icoField;
        private bool znepristupniLogField;
        private bool znepristupniLogFieldSpecified;

        public bool NacistProvozniUdaje { get => nacistProvozniUdajeField; set => nacistProvozniUdajeField = value; }

        [System.Xml.Serialization.XmlElement("Ico")]
        public int[] Ico { get => icoField; set => icoField = value; }

        [System.Xml.Serialization.XmlAttribute]
        public bool znepristupniLog { get => znepristupniLogField; set => znepristupniLogField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool znepristupniLogSpecified { get => znepristupniLogFieldSpecified; set => znepristupniLogFieldSpecified = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "LokalitaType", Namespace = "urn:cz:isvs:ruian:schemas:CtiProRob:v2")]
    public partial class LokalitaType1
    {
        private int kodField;
        private string nazevField;
        private TypAdresniLokalityType typPrvkuField;

        public LokalitaType1()
        {
            typPrvkuField = TypAdresniLokalityType.OB;
        }

        public int Kod { get => kodField; set => kodField = value; }

        public string Nazev { get => nazevField; set => nazevField = value; }

        [System.Xml.Serialization.XmlAttribute]
        [System.ComponentModel.DefaultValue(TypAdresniLokalityType.OB)]
        public TypAdresniLokalityType TypPrvku { get => typPrvkuField; set => typPrvkuField = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "AdresaPolozkovaType", Namespace = "urn:cz:isvs:ruian:schemas:CtiAdresa:v2")]
    public partial class AdresaPolozkovaType1
    {
        private int okresKodField;
        private bool okresKodFieldSpecified;
        private string okresNazevField;
        private int obecKodField;
        private bool obecKodFieldSpecified;
        private string obecNazevField;
        private int castObceKodField;
        private bool castObceKodFieldSpecified;
        private string castObceNazevField;
        private int uliceKodField;
        private bool uliceKodFieldSpecified;
        private string uliceNazevField;
        private int postaKodField;
        private bool postaKodFieldSpecified;
        private string postaNazevField;
        private int stavebniObjektKodField;
        private bool stavebniObjektKodFieldSpecified;
        private int adresniMistoKodField;
        private bool adresniMistoKodFieldSpecified;
        private int typCislaDomovnihoKodField;
        private bool typCislaDomovnihoKodFieldSpecified;
        private int cisloDomovniField;
        private bool cisloDomovniFieldSpecified;
        private int cisloOrientacniField;
        private bool cisloOrientacniFieldSpecified;
        private string cisloOrientacniPismenoField;
        private int obvodPrahyKodField;
        private bool obvodPrahyKodFieldSpecified;
        private string obvodPrahyNazevField;

        public int OkresKod { get => okresKodField; set => okresKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool OkresKodSpecified { get => okresKodFieldSpecified; set => okresKodFieldSpecified = value; }

        public string OkresNazev { get => okresNazevField; set => okresNazevField = value; }

        public int ObecKod { get => obecKodField; set => obecKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool ObecKodSpecified { get => obecKodFieldSpecified; set => obecKodFieldSpecified = value; }

        public string ObecNazev { get => obecNazevField; set => obecNazevField = value; }

        public int CastObceKod { get => castObceKodField; set => castObceKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool CastObceKodSpecified { get => castObceKodFieldSpecified; set => castObceKodFieldSpecified = value; }

        public string CastObceNazev { get => castObceNazevField; set => castObceNazevField = value; }

        public int UliceKod { get => uliceKodField; set => uliceKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool UliceKodSpecified { get => uliceKodFieldSpecified; set => uliceKodFieldSpecified = value; }

        public string UliceNazev { get => uliceNazevField; set => uliceNazevField = value; }

        public int PostaKod { get => postaKodField; set => postaKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool PostaKodSpecified { get => postaKodFieldSpecified; set => postaKodFieldSpecified = value; }

        public string PostaNazev { get => postaNazevField; set => postaNazevField = value; }

        public int StavebniObjektKod { get => stavebniObjektKodField; set => stavebniObjektKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool StavebniObjektKodSpecified { get => stavebniObjektKodFieldSpecified; set => stavebniObjektKodFieldSpecified = value; }

        public int AdresniMistoKod { get => adresniMistoKodField; set => adresniMistoKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool AdresniMistoKodSpecified { get => adresniMistoKodFieldSpecified; set => adresniMistoKodFieldSpecified = value; }

        public int TypCislaDomovnihoKod { get => typCislaDomovnihoKodField; set => typCislaDomovnihoKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool TypCislaDomovnihoKodSpecified { get => typCislaDomovnihoKodFieldSpecified; set => typCislaDomovnihoKodFieldSpecified = value; }

        public int CisloDomovni { get => cisloDomovniField; set => cisloDomovniField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool CisloDomovniSpecified { get => cisloDomovniFieldSpecified; set => cisloDomovniFieldSpecified = value; }

        public int CisloOrientacni { get => cisloOrientacniField; set => cisloOrientacniField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool CisloOrientacniSpecified { get => cisloOrientacniFieldSpecified; set => cisloOrientacniFieldSpecified = value; }

        public string CisloOrientacniPismeno { get => cisloOrientacniPismenoField; set => cisloOrientacniPismenoField = value; }

        public int ObvodPrahyKod { get => obvodPrahyKodField; set => obvodPrahyKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool ObvodPrahyKodSpecified { get => obvodPrahyKodFieldSpecified; set => obvodPrahyKodFieldSpecified = value; }

        public string ObvodPrahyNazev { get => obvodPrahyNazevField; set => obvodPrahyNazevField = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:ruian:schemas:CtiProRob:v1")]
    public partial class LokalitaType
    {
        private int kodField;
        private string nazevField;
        private TypAdresniLokalityType typPrvkuField;

        public LokalitaType()
        {
            typPrvkuField = TypAdresniLokalityType.OB;
        }

        public int Kod { get => kodField; set => kodField = value; }

        public string Nazev { get => nazevField; set => nazevField = value; }

        [System.Xml.Serialization.XmlAttribute]
        [System.ComponentModel.DefaultValue(TypAdresniLokalityType.OB)]
        public TypAdresniLokalityType TypPrvku { get => typPrvkuField; set => typPrvkuField = value; }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:ruian:schemas:CtiAdresa:v1")]
    public partial class AdresaPolozkovaType
    {
        private int okresKodField;
        private bool okresKodFieldSpecified;
        private string okresNazevField;
        private int obecKodField;
        private bool obecKodFieldSpecified;
        private string obecNazevField;
        private int castObceKodField;
        private bool castObceKodFieldSpecified;
        private string castObceNazevField;
        private int uliceKodField;
        private bool uliceKodFieldSpecified;
        private string uliceNazevField;
        private int postaKodField;
        private bool postaKodFieldSpecified;
        private string postaNazevField;
        private int stavebniObjektKodField;
        private bool stavebniObjektKodFieldSpecified;
        private int adresniMistoKodField;
        private bool adresniMistoKodFieldSpecified;
        private int typCislaDomovnihoKodField;
        private bool typCislaDomovnihoKodFieldSpecified;
        private int cisloDomovniField;
        private bool cisloDomovniFieldSpecified;
        private int cisloOrientacniField;
        private bool cisloOrientacniFieldSpecified;
        private string cisloOrientacniPismenoField;
        private int mopKodField;
        private bool mopKodFieldSpecified;
        private string mopNazevField;

        public int OkresKod { get => okresKodField; set => okresKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool OkresKodSpecified { get => okresKodFieldSpecified; set => okresKodFieldSpecified = value; }

        public string OkresNazev { get => okresNazevField; set => okresNazevField = value; }

        public int ObecKod { get => obecKodField; set => obecKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool ObecKodSpecified { get => obecKodFieldSpecified; set => obecKodFieldSpecified = value; }

        public string ObecNazev { get => obecNazevField; set => obecNazevField = value; }

        public int CastObceKod { get => castObceKodField; set => castObceKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool CastObceKodSpecified { get => castObceKodFieldSpecified; set => castObceKodFieldSpecified = value; }

        public string CastObceNazev { get => castObceNazevField; set => castObceNazevField = value; }

        public int UliceKod { get => uliceKodField; set => uliceKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool UliceKodSpecified { get => uliceKodFieldSpecified; set => uliceKodFieldSpecified = value; }

        public string UliceNazev { get => uliceNazevField; set => uliceNazevField = value; }

        public int PostaKod { get => postaKodField; set => postaKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool PostaKodSpecified { get => postaKodFieldSpecified; set => postaKodFieldSpecified = value; }

        public string PostaNazev { get => postaNazevField; set => postaNazevField = value; }

        public int StavebniObjektKod { get => stavebniObjektKodField; set => stavebniObjektKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool StavebniObjektKodSpecified { get => stavebniObjektKodFieldSpecified; set => stavebniObjektKodFieldSpecified = value; }

        public int AdresniMistoKod { get => adresniMistoKodField; set => adresniMistoKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool AdresniMistoKodSpecified { get => adresniMistoKodFieldSpecified; set => adresniMistoKodFieldSpecified = value; }

        public int TypCislaDomovnihoKod { get => typCislaDomovnihoKodField; set => typCislaDomovnihoKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool TypCislaDomovnihoKodSpecified { get => typCislaDomovnihoKodFieldSpecified; set => typCislaDomovnihoKodFieldSpecified = value; }

        public int CisloDomovni { get => cisloDomovniField; set => cisloDomovniField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool CisloDomovniSpecified { get => cisloDomovniFieldSpecified; set => cisloDomovniFieldSpecified = value; }

        public int CisloOrientacni { get => cisloOrientacniField; set => cisloOrientacniField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool CisloOrientacniSpecified { get => cisloOrientacniFieldSpecified; set => cisloOrientacniFieldSpecified = value; }

        public string CisloOrientacniPismeno { get => cisloOrientacniPismenoField; set => cisloOrientacniPismenoField = value; }

        public int MopKod { get => mopKodField; set => mopKodField = value; }

        [System.Xml.Serialization.XmlIgnore]
        public bool MopKodSpecified { get => mopKodFieldSpecified; set => mopKodFieldSpecified = value; }

        public string MopNazev { get => mopNazevField; set => mopNazevField = value; }
    }

    /// <summary>
    /// Nalezene lokality v uspesnem pripade
    /// </summary>
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:isvs:ruian:schemas:CtiProRob:v2")]
    public partial class RuianCtiProRobDataResponseType
    {
        private AdresaPolozkovaType[] seznamAdresField;
        private LokalitaType[] seznamLokalitField;
        private AdresaPolozkovaType1[] seznamAdres1Field;
        private LokalitaType1[] seznamLokalit1Field;

        [System.Xml.Serialization.XmlArray(Namespace = "urn:cz:isvs:ruian:schemas:CtiProRob:v1")]
        [System.Xml.Serialization.XmlArrayItem("PolozkovaAdresa", IsNullable = false)]
        public AdresaPolozkovaType[] SeznamAdres { get => seznamAdresField; set => seznamAdresField = value; }

        [System.Xml.Serialization.XmlArray(Namespace = "urn:cz:isvs:ruian:schemas:CtiProRob:v1")]
        [System.Xml.Serialization.XmlArrayItem("Lokalita", IsNullable = false)]
        public LokalitaType[] SeznamLokalit { get => seznamLokalitField; set => seznamLokalitField = value; }

        [System.Xml.Serialization.XmlArray("SeznamAdres")]
        [System.Xml.Serialization.XmlArrayItem("PolozkovaAdresa", IsNullable = false)]
        public AdresaPolozkovaType1[] SeznamAdres1 { get => seznamAdres1Field; set => seznamAdres1Field = value; }

        [System.Xml.Serialization.XmlArray("SeznamLokalit")]
        [System.Xml.Serialization.XmlArrayItem("Lokalita", IsNullable = false)]
        public LokalitaType1[] SeznamLokalit1 { get => seznamLokalit1Field; set => seznamLokalit1Field = value; }
    }
}
