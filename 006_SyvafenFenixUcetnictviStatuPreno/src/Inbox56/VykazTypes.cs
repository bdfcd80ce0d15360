namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56;

using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml;
using System.Xml.Serialization;

[Serializable]
[XmlInclude(typeof(VykazUcetStatniZaverecnyHlavickaType))]
[XmlInclude(typeof(VykazKonsolidacniHlavickaType))]
[XmlInclude(typeof(VykazFin212M2026HlavickaType))]
[XmlInclude(typeof(VykazUcetniHlavickaType))]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class VykazHlavickaType
{
    private SubjektICOType? subjektICOField;
    private KapitolaType1? kapitolaField;
    private DatumSestaveniType? datumSestaveniField;
    private DatumVykazType? datumVykazField;
    private FinancniCastkaRadType? financniCastkaRadField;
    private MenaKodVycetType? financniCastkaMenaField;

    [XmlIgnore]
    public DateTime DatumSestaveniValue
    {
        get
        {
            if (DatumSestaveni != null)
            {
                return DatumSestaveni.Value;
            }

            return DateTime.Now;
        }
        set
        {
            DatumSestaveni ??= new DatumSestaveniType();
            DatumSestaveni.Value = value;
        }
    }

    [XmlIgnore]
    public DateTime DatumVykazValue
    {
        get
        {
            if (DatumVykaz != null)
            {
                return DatumVykaz.Value;
            }

            return DateTime.Now;
        }
        set
        {
            DatumVykaz ??= new DatumVykazType();
            DatumVykaz.Value = value;
        }
    }

    [XmlIgnore]
    public string? FinancniCastkaMenaValue
    {
        get
        {
            return FinancniCastkaMena?.Value;
        }
        set
        {
            if (value != null)
            {
                FinancniCastkaMena ??= new MenaKodVycetType();
                FinancniCastkaMena.Value = value;
                return;
            }

            FinancniCastkaMena = null;
        }
    }

    [XmlIgnore]
    public string? FinancniCastkaRadValue
    {
        get
        {
            return FinancniCastkaRad?.Value;
        }
        set
        {
            if (value != null)
            {
                FinancniCastkaRad ??= new FinancniCastkaRadType();
                FinancniCastkaRad.Value = value;
                return;
            }

            FinancniCastkaRad = null;
        }
    }

    [XmlIgnore]
    public string? KapitolaValue
    {
        get
        {
            return Kapitola?.Value;
        }
        set
        {
            if (value != null)
            {
                Kapitola ??= new KapitolaType1();
                Kapitola.Value = value;
                return;
            }

            Kapitola = null;
        }
    }

    [XmlIgnore]
    public string? SubjektICOValue
    {
        get
        {
            return SubjektICO?.Value;
        }
        set
        {
            if (value != null)
            {
                SubjektICO ??= new SubjektICOType();
                SubjektICO.Value = value;
                return;
            }

            SubjektICO = null;
        }
    }

    [XmlElement(Namespace = "urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
    public SubjektICOType? SubjektICO
    {
        get { return subjektICOField; }
        set { subjektICOField = value; }
    }

    public KapitolaType1? Kapitola
    {
        get { return kapitolaField; }
        set { kapitolaField = value; }
    }

    public DatumSestaveniType? DatumSestaveni
    {
        get { return datumSestaveniField; }
        set { datumSestaveniField = value; }
    }

    public DatumVykazType? DatumVykaz
    {
        get { return datumVykazField; }
        set { datumVykazField = value; }
    }

    public FinancniCastkaRadType? FinancniCastkaRad
    {
        get { return financniCastkaRadField; }
        set { financniCastkaRadField = value; }
    }

    public MenaKodVycetType? FinancniCastkaMena
    {
        get { return financniCastkaMenaField; }
        set { financniCastkaMenaField = value; }
    }
}

[Serializable]
[XmlInclude(typeof(VykazFin212M2026HlavickaType))]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class VykazKonsolidacniHlavickaType : VykazHlavickaType
{
    private OsobaKontaktniType? osobaKontaktniField;

    public OsobaKontaktniType? OsobaKontaktni
    {
        get { return osobaKontaktniField; }
        set { osobaKontaktniField = value; }
    }
}

[Serializable]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
public partial class VykazFin212M2026HlavickaType : VykazKonsolidacniHlavickaType
{
    private OsobaKontaktniType? osobaKontaktniRozpocetField;

    [XmlElement(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public OsobaKontaktniType? OsobaKontaktniRozpocet
    {
        get { return osobaKontaktniRozpocetField; }
        set { osobaKontaktniRozpocetField = value; }
    }
}

[Serializable]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class VykazUcetniHlavickaType : VykazHlavickaType
{
    private OsobaKontaktniType? osobaKontaktniField;

    public OsobaKontaktniType? OsobaKontaktni
    {
        get { return osobaKontaktniField; }
        set { osobaKontaktniField = value; }
    }
}

[Serializable]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class VykazUcetStatniZaverecnyHlavickaType : VykazHlavickaType
{
    private OsobaOdpovednaType? osobaVyplnujiciField;
    private OsobaOdpovednaType? osobaKontrolujiciField;

    public OsobaOdpovednaType? OsobaVyplnujici
    {
        get { return osobaVyplnujiciField; }
        set { osobaVyplnujiciField = value; }
    }

    public OsobaOdpovednaType? OsobaKontrolujici
    {
        get { return osobaKontrolujiciField; }
        set { osobaKontrolujiciField = value; }
    }
}

[Serializable]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class PartnerIdentifikaceType
{
    private object[]? itemsField;

    [XmlElement("PartnerIC", typeof(SubjektICOType))]
    [XmlElement("PartnerNazev", typeof(TextType))]
    [XmlElement("PartnerZeme", typeof(PartnerNerezidentVycetType))]
    public object[]? Items
    {
        get { return itemsField; }
        set { itemsField = value; }
    }
}

[Serializable]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class PartnerSubjektOsobaIdentifikaceType
{
    private object[]? itemsField;

    [XmlElement("PartnerIC", typeof(SubjektICOType))]
    [XmlElement("PartnerNazev", typeof(TextType))]
    [XmlElement("PartnerOsobaJmeno", typeof(OsobaFyzickaJmenoType))]
    [XmlElement("PartnerZeme", typeof(PartnerNerezidentVycetType))]
    public object[]? Items
    {
        get { return itemsField; }
        set { itemsField = value; }
    }
}

[Serializable]
[XmlInclude(typeof(UpominkaTypType))]
[XmlInclude(typeof(znakUcelovyType1))]
[XmlInclude(typeof(radekCisloCastVIIType))]
[XmlInclude(typeof(radekCisloCastVIType))]
[XmlInclude(typeof(radekCisloCastIVType1))]
[XmlInclude(typeof(radekCisloCastIIIType))]
[XmlInclude(typeof(ZmenaTypType2))]
[XmlInclude(typeof(VlivKodType1))]
[XmlInclude(typeof(VerejnaZakazkaCisloEvidencniVestnikType1))]
[XmlInclude(typeof(VerejnaZakazkaCisloEvidencniEtrzisteType))]
[XmlInclude(typeof(VerejnaZakazkaCisloEvidencniProfilType))]
[XmlInclude(typeof(RuceniZpusobVycetType))]
[XmlInclude(typeof(UverZapujckaNFVVycetType))]
[XmlInclude(typeof(PolozkaCisloType1))]
[XmlInclude(typeof(ucetCisloType))]
[XmlInclude(typeof(znakUcelovyType))]
[XmlInclude(typeof(radekCisloCastIVType))]
[XmlInclude(typeof(ZmenaTypType1))]
[XmlInclude(typeof(PolozkaCisloType))]
[XmlInclude(typeof(UcetPodrozvahovyType1))]
[XmlInclude(typeof(URLType))]
[XmlInclude(typeof(EmailType))]
[XmlInclude(typeof(BankaSWIFTkodType))]
[XmlInclude(typeof(UcetIBANcisloType))]
[XmlInclude(typeof(SpisCisloJednaciType))]
[XmlInclude(typeof(FaxTelefonCisloType))]
[XmlInclude(typeof(UcetCisloType))]
[XmlInclude(typeof(PlatbaSpecifickySymbolType))]
[XmlInclude(typeof(PlatbaVariabilniSymbolType))]
[XmlInclude(typeof(PlatbaKonstantniSymbolType))]
[XmlInclude(typeof(skpKodType))]
[XmlInclude(typeof(ZmenaTypType))]
[XmlInclude(typeof(NastrojDluhovyType1))]
[XmlInclude(typeof(ProjektDruhType1))]
[XmlInclude(typeof(NastrojDluhovyType))]
[XmlInclude(typeof(UcetSyntetickyCisloType))]
[XmlInclude(typeof(DICType))]
[XmlInclude(typeof(VykazKodType))]
[XmlInclude(typeof(PersonIdType))]
[XmlInclude(typeof(SubjectIdType))]
[XmlInclude(typeof(TransactionIdType))]
[XmlInclude(typeof(ModuleType))]
[XmlInclude(typeof(MessageIdType1))]
[XmlInclude(typeof(ZnakUcelovyType1))]
[XmlInclude(typeof(StavKRKType))]
[XmlInclude(typeof(StavJednoduchyType))]
[XmlInclude(typeof(RadekIdentifikaceType))]
[XmlInclude(typeof(ZadankaIdentifikaceType))]
[XmlInclude(typeof(ZaznamTypType))]
[XmlInclude(typeof(SynchronizaceDruhType))]
[XmlInclude(typeof(DruhReportuType))]
[XmlInclude(typeof(ModulType))]
[XmlInclude(typeof(StavIdType))]
[XmlInclude(typeof(MessageIdType))]
[XmlInclude(typeof(UcetPodrozvahovyType))]
[XmlInclude(typeof(OsobaDokladIDType))]
[XmlInclude(typeof(CizinecRodneCisloType))]
[XmlInclude(typeof(OsobaRodneCisloType))]
[XmlInclude(typeof(vykazCisloType))]
[XmlInclude(typeof(ZnakUcelovyType0))]
[XmlInclude(typeof(RadekCisloCastIIType))]
[XmlInclude(typeof(ProjektDruhType))]
[XmlInclude(typeof(PolozkaPKPCast6Type))]
[XmlInclude(typeof(SubjektPlatceDaneEUiDType))]
[XmlInclude(typeof(SubjektPlatceDaneIDType))]
[XmlInclude(typeof(SubjektICOType))]
[XmlInclude(typeof(VlivVycetType))]
[XmlInclude(typeof(SkladbaRozpoctovaPodseskupeniType))]
[XmlInclude(typeof(PolozkaFinType))]
[XmlInclude(typeof(PolozkaPAPType))]
[XmlInclude(typeof(PolozkaVykazUcetniType))]
[XmlInclude(typeof(PolozkaPKPType))]
[XmlInclude(typeof(KodVykazuPKPType))]
[XmlInclude(typeof(VerejnaZakazkaCisloEvidencniNENType))]
[XmlInclude(typeof(VerejnaZakazkaCisloEvidencniVestnikType))]
[XmlInclude(typeof(UcetAnalytickyCisloType))]
[XmlInclude(typeof(IdentifikatorGuidType))]
[XmlInclude(typeof(RadekCisloType1))]
[XmlInclude(typeof(PolozkaRozpoctovaSkladbaType))]
[XmlInclude(typeof(ParagrafRozpoctovaSkladbaType))]
[XmlInclude(typeof(IdentifikacniCisloType))]
[XmlInclude(typeof(ZdrojType))]
[XmlInclude(typeof(RadekCisloType))]
[XmlInclude(typeof(VlivKodType))]
[XmlInclude(typeof(CisloDomovniHodnotaType))]
[XmlInclude(typeof(ParcelaIDType))]
[XmlInclude(typeof(ObjektCisloOrientacniType))]
[XmlInclude(typeof(ObjektCisloEvidencniType))]
[XmlInclude(typeof(ObjektCisloPopisneType))]
[XmlInclude(typeof(partnerObchodniCisloType))]
[XmlInclude(typeof(ComponentNameType))]
[XmlInclude(typeof(SeverityType))]
[XmlInclude(typeof(ZpravaStatusType))]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
public partial class IdentifikatorType
{
    private string? schemaIDField;
    private string? schemaSpravceIDField;
    private jazykType jazykKodField;
    private bool jazykKodFieldSpecified;
    private string? objektIDField;
    private XmlAttribute[]? anyAttrField;
    private string? valueField;

    [XmlAttribute(DataType = "token")]
    public string? schemaID
    {
        get { return schemaIDField; }
        set { schemaIDField = value; }
    }

    [XmlAttribute(DataType = "token")]
    public string? schemaSpravceID
    {
        get { return schemaSpravceIDField; }
        set { schemaSpravceIDField = value; }
    }

    [XmlAttribute]
    public jazykType jazykKod
    {
        get { return jazykKodField; }
        set { jazykKodField = value; }
    }

    [XmlIgnore]
    public bool jazykKodSpecified
    {
        get { return jazykKodFieldSpecified; }
        set { jazykKodFieldSpecified = value; }
    }

    [XmlAttribute(DataType = "token")]
    public string? objektID
    {
        get { return objektIDField; }
        set { objektIDField = value; }
    }

    [XmlAnyAttribute]
    public XmlAttribute[]? AnyAttr
    {
        get { return anyAttrField; }
        set { anyAttrField = value; }
    }

    [XmlText]
    public string? Value
    {
        get { return valueField; }
        set { valueField = value; }
    }
}

[Serializable]
[GeneratedCode("System.Xml", "4.8.9032.0")]
[DebuggerStepThrough]
[DesignerCategory("code")]
[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public partial class OsobaFyzickaJmenoType : TextType
{
}
