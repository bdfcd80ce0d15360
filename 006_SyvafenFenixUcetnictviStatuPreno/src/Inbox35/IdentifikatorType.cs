using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox35
{
    /// <remarks/>
    [Serializable]
    [XmlInclude(typeof(UcetPodrozvahovyType1))]
    [XmlInclude(typeof(OsobaDokladIDType))]
    [XmlInclude(typeof(CizinecRodneCisloType))]
    [XmlInclude(typeof(OsobaRodneCisloType))]
    [XmlInclude(typeof(PolozkaCisloType1))]
    [XmlInclude(typeof(partnerObchodniCisloType))]
    [XmlInclude(typeof(vykazCisloType))]
    [XmlInclude(typeof(znakUcelovyType1))]
    [XmlInclude(typeof(radekCisloCastIVType1))]
    [XmlInclude(typeof(VlivKodType1))]
    [XmlInclude(typeof(ZaznamTypType))]
    [XmlInclude(typeof(SynchronizaceDruhType))]
    [XmlInclude(typeof(DruhReportuType))]
    [XmlInclude(typeof(ModulType))]
    [XmlInclude(typeof(StavIdType))]
    [XmlInclude(typeof(MessageIdType1))]
    [XmlInclude(typeof(VerejnaZakazkaCisloEvidencniVestnikType1))]
    [XmlInclude(typeof(VerejnaZakazkaCisloEvidencniEtrzisteType))]
    [XmlInclude(typeof(VerejnaZakazkaCisloEvidencniProfilType))]
    [XmlInclude(typeof(PolozkaCisloType))]
    [XmlInclude(typeof(VykazKodType))]
    [XmlInclude(typeof(PersonIdType))]
    [XmlInclude(typeof(SubjectIdType))]
    [XmlInclude(typeof(TransactionIdType))]
    [XmlInclude(typeof(ModuleType))]
    [XmlInclude(typeof(MessageIdType))]
    [XmlInclude(typeof(UpominkaTypType))]
    [XmlInclude(typeof(CisloDomovniHodnotaType))]
    [XmlInclude(typeof(ParcelaIDType))]
    [XmlInclude(typeof(ObjektCisloOrientacniType))]
    [XmlInclude(typeof(ObjektCisloEvidencniType))]
    [XmlInclude(typeof(ObjektCisloPopisneType))]
    [XmlInclude(typeof(UcetSyntetickyCisloType))]
    [XmlInclude(typeof(StavKRKType))]
    [XmlInclude(typeof(StavJednoduchyType))]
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
    [XmlInclude(typeof(ucetCisloType))]
    [XmlInclude(typeof(SubjektPlatceDaneEUiDType))]
    [XmlInclude(typeof(SubjektPlatceDaneIDType))]
    [XmlInclude(typeof(SubjektICOType))]
    [XmlInclude(typeof(znakUcelovyType))]
    [XmlInclude(typeof(radekCisloCastVIIType))]
    [XmlInclude(typeof(radekCisloCastVIType))]
    [XmlInclude(typeof(radekCisloCastIVType))]
    [XmlInclude(typeof(radekCisloCastIIIType))]
    [XmlInclude(typeof(FondPrivatizacePolozkaCisloType))]
    [XmlInclude(typeof(ProjektDruhType))]
    [XmlInclude(typeof(NastrojDluhovyType))]
    [XmlInclude(typeof(PolozkaPKPCast6Type))]
    [XmlInclude(typeof(UcetPodrozvahovyType))]
    [XmlInclude(typeof(VlivKodType))]
    [XmlInclude(typeof(ZmenaTypType2))]
    [XmlInclude(typeof(VlivVycetType))]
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
    [XmlInclude(typeof(ZdrojType))]
    [XmlInclude(typeof(RadekCisloType))]
    [XmlInclude(typeof(ZmenaTypType1))]
    [XmlInclude(typeof(RadekIdentifikaceType))]
    [XmlInclude(typeof(ZadankaIdentifikaceType))]
    [XmlInclude(typeof(skpKodType))]
    [XmlInclude(typeof(ZmenaTypType))]
    [XmlInclude(typeof(ComponentNameType))]
    [XmlInclude(typeof(SeverityType))]
    [XmlInclude(typeof(ZpravaStatusType))]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public class IdentifikatorType : IIdentifikatorType, IValueString
    {
        private string schemaIDField;

        private string schemaSpravceIDField;

        private jazykType jazykKodField;

        private bool jazykKodFieldSpecified;

        private string objektIDField;

        private System.Xml.XmlAttribute[] anyAttrField;

        private string valueField;

        /// <remarks/>
        [XmlAttribute(DataType = "token")]
        public string schemaID
        {
            get
            {
                return schemaIDField;
            }
            set
            {
                schemaIDField = value;
            }
        }

        /// <remarks/>
        [XmlAttribute(DataType = "token")]
        public string schemaSpravceID
        {
            get
            {
                return schemaSpravceIDField;
            }
            set
            {
                schemaSpravceIDField = value;
            }
        }

        /// <remarks/>
        [XmlAttribute]
        public jazykType jazykKod
        {
            get
            {
                return jazykKodField;
            }
            set
            {
                jazykKodField = value;
            }
        }

        /// <remarks/>
        [XmlIgnore]
        public bool jazykKodSpecified
        {
            get
            {
                return jazykKodFieldSpecified;
            }
            set
            {
                jazykKodFieldSpecified = value;
            }
        }

        /// <remarks/>
        [XmlAttribute(DataType = "token")]
        public string objektID
        {
            get
            {
                return objektIDField;
            }
            set
            {
                objektIDField = value;
            }
        }

        /// <remarks/>
        [XmlAnyAttribute]
        public System.Xml.XmlAttribute[] AnyAttr
        {
            get
            {
                return anyAttrField;
            }
            set
            {
                anyAttrField = value;
            }
        }

        /// <remarks/>
        [XmlText]
        public string Value
        {
            get
            {
                return valueField;
            }
            set
            {
                valueField = value;
            }
        }
    }
}
