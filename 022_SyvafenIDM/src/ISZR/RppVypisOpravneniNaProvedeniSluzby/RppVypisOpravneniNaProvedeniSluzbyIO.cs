using System;
using System.Xml.Serialization;
using System.Xml;
using System.Web;
using Syvafen.IDM.ISZR;
using System.DirectoryServices;
using System.Security.Principal;
using Syvafen.IDM.ISZR.CtiInformaci;
using Syvafen.IDM.ISZR.CtiEditoraOvm;
using Syvafen.IDM.ISZR.CtiFunkciISZR;
using Syvafen.IDM.ISZR.SeznamUdajuProHromadnyPristup;
using Syvafen.IDM.ISZR.RppVypisOvmSpuu;
using Syvafen.IDM.ISZR.RppVypisAgendu;
using Syvafen.IDM.ISZR.RppVypisUkonu;
using Syvafen.IDM.ISZR.RppVypisPusobnostOvm;
using Syvafen.IDM.ISZR.RppVypisAgendyData;
using Syvafen.IDM.ISZR.RppVypisOpravneniNaProvedeniSluzby;
using Syvafen.IDM.ISZR.RppCtiOpravneniNaProvedeniSluzby;
using Syvafen.IDM.ISZR.RppVypisSluzbyVS;
using Syvafen.IDM.ISZR.RppCtiZmenySluzebVS;
using Syvafen.IDM.ISZR.RppCtiSeznamSluzebVS;
using Syvafen.IDM.ISZR.RppVypisOpravneni;
using Syvafen.IDM.ISZR.RppCtiEditoraOvmSpuu;
using Syvafen.IDM.ISZR.RppVypisSeznamOvmSpuu;
using Syvafen.IDM.ISZR.RppOvereniPriradAgenduAisDoProvedeniSluzby;

namespace Syvafen.IDM.ISZR.RppVypisOpravneniNaProvedeniSluzby
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisPusobnostOvm5DataType {
        
        private string itemField;
        
        private ItemChoiceType9 itemElementNameField;
        
        private object item1Field;
        
        private System.DateTime pusobnostOdField;
        
        private bool pusobnostOdFieldSpecified;
        
        private TypPusobnostiType typPusobnostiField;
        
        private bool typPusobnostiFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute("KodOvm", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlElementAttribute("KodSpuu", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType9 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Agenda", typeof(VerzeAgendyType))]
        [System.Xml.Serialization.XmlElementAttribute("KodAgendy", typeof(string), DataType="NMTOKEN")]
        public object Item1 {
            get {
                return this.item1Field;
            }
            set {
                this.item1Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PusobnostOd {
            get {
                return this.pusobnostOdField;
            }
            set {
                this.pusobnostOdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PusobnostOdSpecified {
            get {
                return this.pusobnostOdFieldSpecified;
            }
            set {
                this.pusobnostOdFieldSpecified = value;
            }
        }
        
        public TypPusobnostiType TypPusobnosti {
            get {
                return this.typPusobnostiField;
            }
            set {
                this.typPusobnostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypPusobnostiSpecified {
            get {
                return this.typPusobnostiFieldSpecified;
            }
            set {
                this.typPusobnostiFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public class VerzeAgendyType {
        
        private string agendaField;
        
        private System.DateTime datumPlatnostiOdField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Agenda {
            get {
                return this.agendaField;
            }
            set {
                this.agendaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumPlatnostiOd {
            get {
                return this.datumPlatnostiOdField;
            }
            set {
                this.datumPlatnostiOdField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisAgendu5DataType {
        
        private string kodAgendyField;
        
        private System.DateTime datumField;
        
        private bool datumFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Datum {
            get {
                return this.datumField;
            }
            set {
                this.datumField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumSpecified {
            get {
                return this.datumFieldSpecified;
            }
            set {
                this.datumFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppCtiZmenySluzebVsDataType {
        
        private System.DateTime casZmenyOdField;
        
        private bool casZmenyOdFieldSpecified;
        
        private System.DateTime casZmenyDoField;
        
        private bool casZmenyDoFieldSpecified;
        
        private long idZmenyField;
        
        private bool idZmenyFieldSpecified;
        
        private TypZmenySluzbyType typZmenyField;
        
        private bool typZmenyFieldSpecified;
        
        private int pocetField;
        
        private bool pocetFieldSpecified;
        
        public System.DateTime CasZmenyOd {
            get {
                return this.casZmenyOdField;
            }
            set {
                this.casZmenyOdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CasZmenyOdSpecified {
            get {
                return this.casZmenyOdFieldSpecified;
            }
            set {
                this.casZmenyOdFieldSpecified = value;
            }
        }
        
        public System.DateTime CasZmenyDo {
            get {
                return this.casZmenyDoField;
            }
            set {
                this.casZmenyDoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CasZmenyDoSpecified {
            get {
                return this.casZmenyDoFieldSpecified;
            }
            set {
                this.casZmenyDoFieldSpecified = value;
            }
        }
        
        public long IdZmeny {
            get {
                return this.idZmenyField;
            }
            set {
                this.idZmenyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IdZmenySpecified {
            get {
                return this.idZmenyFieldSpecified;
            }
            set {
                this.idZmenyFieldSpecified = value;
            }
        }
        
        public TypZmenySluzbyType TypZmeny {
            get {
                return this.typZmenyField;
            }
            set {
                this.typZmenyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypZmenySpecified {
            get {
                return this.typZmenyFieldSpecified;
            }
            set {
                this.typZmenyFieldSpecified = value;
            }
        }
        
        public int Pocet {
            get {
                return this.pocetField;
            }
            set {
                this.pocetField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PocetSpecified {
            get {
                return this.pocetFieldSpecified;
            }
            set {
                this.pocetFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisSeznamSluzebVsDataType {
        
        private string identifikatorSluzbyVsField;
        
        private string identifikatorOvmField;
        
        private string identifikatorKategorieOvmField;
        
        private string agendaField;
        
        private VerzeAgendyType verzeAgendyField;
        
        private string kodCinnostiField;
        
        private System.DateTime kDatuField;
        
        private bool kDatuFieldSpecified;
        
        private string typSluzbyField;
        
        private string typSubjektuField;
        
        private string typKanaluField;
        
        private string mistniPrislusnostField;
        
        private string relevanceField;
        
        private bool jeDigitalniField;
        
        private bool jeDigitalniFieldSpecified;
        
        private int pocetField;
        
        private bool pocetFieldSpecified;
        
        public string IdentifikatorSluzbyVs {
            get {
                return this.identifikatorSluzbyVsField;
            }
            set {
                this.identifikatorSluzbyVsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorKategorieOvm {
            get {
                return this.identifikatorKategorieOvmField;
            }
            set {
                this.identifikatorKategorieOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Agenda {
            get {
                return this.agendaField;
            }
            set {
                this.agendaField = value;
            }
        }
        
        public VerzeAgendyType VerzeAgendy {
            get {
                return this.verzeAgendyField;
            }
            set {
                this.verzeAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnosti {
            get {
                return this.kodCinnostiField;
            }
            set {
                this.kodCinnostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime KDatu {
            get {
                return this.kDatuField;
            }
            set {
                this.kDatuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KDatuSpecified {
            get {
                return this.kDatuFieldSpecified;
            }
            set {
                this.kDatuFieldSpecified = value;
            }
        }
        
        public string TypSluzby {
            get {
                return this.typSluzbyField;
            }
            set {
                this.typSluzbyField = value;
            }
        }
        
        public string TypSubjektu {
            get {
                return this.typSubjektuField;
            }
            set {
                this.typSubjektuField = value;
            }
        }
        
        public string TypKanalu {
            get {
                return this.typKanaluField;
            }
            set {
                this.typKanaluField = value;
            }
        }
        
        public string MistniPrislusnost {
            get {
                return this.mistniPrislusnostField;
            }
            set {
                this.mistniPrislusnostField = value;
            }
        }
        
        public string Relevance {
            get {
                return this.relevanceField;
            }
            set {
                this.relevanceField = value;
            }
        }
        
        public bool JeDigitalni {
            get {
                return this.jeDigitalniField;
            }
            set {
                this.jeDigitalniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool JeDigitalniSpecified {
            get {
                return this.jeDigitalniFieldSpecified;
            }
            set {
                this.jeDigitalniFieldSpecified = value;
            }
        }
        
        public int Pocet {
            get {
                return this.pocetField;
            }
            set {
                this.pocetField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PocetSpecified {
            get {
                return this.pocetFieldSpecified;
            }
            set {
                this.pocetFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisSluzbuVsDataType {
        
        private string identifikatorField;
        
        private System.DateTime kDatuField;
        
        private bool kDatuFieldSpecified;
        
        public string Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime KDatu {
            get {
                return this.kDatuField;
            }
            set {
                this.kDatuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KDatuSpecified {
            get {
                return this.kDatuFieldSpecified;
            }
            set {
                this.kDatuFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisSeznamUdajuAgendyDataType {
        
        private string kodAgendyField;
        
        private System.DateTime datumField;
        
        private bool datumFieldSpecified;
        
        private int kodAisField;
        
        private bool kodAisFieldSpecified;

        private string kodObjektuSubjektuField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Datum {
            get {
                return this.datumField;
            }
            set {
                this.datumField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumSpecified {
            get {
                return this.datumFieldSpecified;
            }
            set {
                this.datumFieldSpecified = value;
            }
        }
        
        public int KodAis {
            get {
                return this.kodAisField;
            }
            set {
                this.kodAisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodAisSpecified {
            get {
                return this.kodAisFieldSpecified;
            }
            set {
                this.kodAisFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodObjektuSubjektu {
            get {
                return this.kodObjektuSubjektuField;
            }
            set {
                this.kodObjektuSubjektuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisAgendu3DataType {
        
        private string kodAgendyField;
        
        private System.DateTime datumPlatnostiOdField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumPlatnostiOd {
            get {
                return this.datumPlatnostiOdField;
            }
            set {
                this.datumPlatnostiOdField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisUkonNaZadostDataType {
        
        private string identifikatorUkonuField;
        
        private System.DateTime kDatuField;
        
        private bool kDatuFieldSpecified;
        
        public string IdentifikatorUkonu {
            get {
                return this.identifikatorUkonuField;
            }
            set {
                this.identifikatorUkonuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime KDatu {
            get {
                return this.kDatuField;
            }
            set {
                this.kDatuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KDatuSpecified {
            get {
                return this.kDatuFieldSpecified;
            }
            set {
                this.kDatuFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisOvmSpuu2DataType {
        
        private string itemField;
        
        private ItemChoiceType8 itemElementNameField;
        
        [System.Xml.Serialization.XmlElementAttribute("KodOvm", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlElementAttribute("KodSpuu", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType8 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisSeznamPusobnostiOvm2DataType {
        
        private string kodAgendyField;
        
        private System.DateTime platnostOdField;
        
        private string kodOvmField;
        
        private string kodSpuuField;
        
        private TypVypisuSeznamuPusobnostiOvmType typVypisuField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PlatnostOd {
            get {
                return this.platnostOdField;
            }
            set {
                this.platnostOdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodOvm {
            get {
                return this.kodOvmField;
            }
            set {
                this.kodOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodSpuu {
            get {
                return this.kodSpuuField;
            }
            set {
                this.kodSpuuField = value;
            }
        }
        
        public TypVypisuSeznamuPusobnostiOvmType TypVypisu {
            get {
                return this.typVypisuField;
            }
            set {
                this.typVypisuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisOpravneniPoskytovaniDataType {
        
        private string kodAgendyPoskytujiciUdajeField;
        
        private string kodAgendyCerpajiciUdajeField;
        
        private bool vypisBudouciField;
        
        private string itemField;
        
        private ItemChoiceType7 itemElementNameField;
        
        public RppVypisOpravneniPoskytovaniDataType() {
            this.vypisBudouciField = false;
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyPoskytujiciUdaje {
            get {
                return this.kodAgendyPoskytujiciUdajeField;
            }
            set {
                this.kodAgendyPoskytujiciUdajeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyCerpajiciUdaje {
            get {
                return this.kodAgendyCerpajiciUdajeField;
            }
            set {
                this.kodAgendyCerpajiciUdajeField = value;
            }
        }
        
        public bool VypisBudouci {
            get {
                return this.vypisBudouciField;
            }
            set {
                this.vypisBudouciField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("KodOvm", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlElementAttribute("KodSpuu", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType7 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisOpravneniKonzumaceDataType {
        
        private string kodAgendyField;
        
        private System.DateTime datumPlatnostiAgendyOdField;
        
        private string itemField;
        
        private ItemChoiceType6 itemElementNameField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumPlatnostiAgendyOd {
            get {
                return this.datumPlatnostiAgendyOdField;
            }
            set {
                this.datumPlatnostiAgendyOdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("KodOvm", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlElementAttribute("KodSpuu", typeof(string), DataType="NMTOKEN")]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType6 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisSeznamZmenOpravneniDataType {
        
        private string kodAgendyPoskytujiciField;
        
        private string kodAgendyCerpajiciField;
        
        private System.DateTime casZmenyOdField;
        
        private System.DateTime casZmenyDoField;
        
        private bool casZmenyDoFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyPoskytujici {
            get {
                return this.kodAgendyPoskytujiciField;
            }
            set {
                this.kodAgendyPoskytujiciField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyCerpajici {
            get {
                return this.kodAgendyCerpajiciField;
            }
            set {
                this.kodAgendyCerpajiciField = value;
            }
        }
        
        public System.DateTime CasZmenyOd {
            get {
                return this.casZmenyOdField;
            }
            set {
                this.casZmenyOdField = value;
            }
        }
        
        public System.DateTime CasZmenyDo {
            get {
                return this.casZmenyDoField;
            }
            set {
                this.casZmenyDoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CasZmenyDoSpecified {
            get {
                return this.casZmenyDoFieldSpecified;
            }
            set {
                this.casZmenyDoFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppCtiEditoraOvmSpuuDataType {
        
        private string kodOvmField;
        
        private string kodSpuuField;
        
        private string kodKategorieOvmField;
        
        private string kodKategorieSpuuField;
        
        private string nazevUdajeField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodOvm {
            get {
                return this.kodOvmField;
            }
            set {
                this.kodOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodSpuu {
            get {
                return this.kodSpuuField;
            }
            set {
                this.kodSpuuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodKategorieOvm {
            get {
                return this.kodKategorieOvmField;
            }
            set {
                this.kodKategorieOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodKategorieSpuu {
            get {
                return this.kodKategorieSpuuField;
            }
            set {
                this.kodKategorieSpuuField = value;
            }
        }
        
        public string NazevUdaje {
            get {
                return this.nazevUdajeField;
            }
            set {
                this.nazevUdajeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public class RppVypisSeznamOvmSpuuDataType {
        
        private object itemField;
        
        private int maximalniPocetField;
        
        private bool maximalniPocetFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute("VyberOvm", typeof(OvmVyberType))]
        [System.Xml.Serialization.XmlElementAttribute("VyberSpuu", typeof(SpuuVyberType))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        public int MaximalniPocet {
            get {
                return this.maximalniPocetField;
            }
            set {
                this.maximalniPocetField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MaximalniPocetSpecified {
            get {
                return this.maximalniPocetFieldSpecified;
            }
            set {
                this.maximalniPocetFieldSpecified = value;
            }
        }        
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public class OvmVyberType
    {

        private string kodOvmField;

        private string nazevOvmField;

        private System.DateTime pusobnostOdField;

        private bool pusobnostOdFieldSpecified;

        private System.DateTime pusobnostDoField;

        private bool pusobnostDoFieldSpecified;

        private LokalniAifoType aifoField;

        private int icoField;

        private bool icoFieldSpecified;

        private int sidloRuianField;

        private bool sidloRuianFieldSpecified;

        private string sidloTextemField;

        private int typDsField;

        private bool typDsFieldSpecified;

        private string identifikatorDsField;

        private UstanoveniPpVyberType pravniPredpisField;

        private string identifikatorKategorieOvmField;

        private string kodAgendyEditoraField;

        private string kodOvmEditoraField;

        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodOvm
        {
            get
            {
                return this.kodOvmField;
            }
            set
            {
                this.kodOvmField = value;
            }
        }

        public string NazevOvm
        {
            get
            {
                return this.nazevOvmField;
            }
            set
            {
                this.nazevOvmField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime PusobnostOd
        {
            get
            {
                return this.pusobnostOdField;
            }
            set
            {
                this.pusobnostOdField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PusobnostOdSpecified
        {
            get
            {
                return this.pusobnostOdFieldSpecified;
            }
            set
            {
                this.pusobnostOdFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime PusobnostDo
        {
            get
            {
                return this.pusobnostDoField;
            }
            set
            {
                this.pusobnostDoField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PusobnostDoSpecified
        {
            get
            {
                return this.pusobnostDoFieldSpecified;
            }
            set
            {
                this.pusobnostDoFieldSpecified = value;
            }
        }

        public LokalniAifoType Aifo
        {
            get
            {
                return this.aifoField;
            }
            set
            {
                this.aifoField = value;
            }
        }

        public int Ico
        {
            get
            {
                return this.icoField;
            }
            set
            {
                this.icoField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IcoSpecified
        {
            get
            {
                return this.icoFieldSpecified;
            }
            set
            {
                this.icoFieldSpecified = value;
            }
        }

        public int SidloRuian
        {
            get
            {
                return this.sidloRuianField;
            }
            set
            {
                this.sidloRuianField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SidloRuianSpecified
        {
            get
            {
                return this.sidloRuianFieldSpecified;
            }
            set
            {
                this.sidloRuianFieldSpecified = value;
            }
        }

        public string SidloTextem
        {
            get
            {
                return this.sidloTextemField;
            }
            set
            {
                this.sidloTextemField = value;
            }
        }

        public int TypDs
        {
            get
            {
                return this.typDsField;
            }
            set
            {
                this.typDsField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypDsSpecified
        {
            get
            {
                return this.typDsFieldSpecified;
            }
            set
            {
                this.typDsFieldSpecified = value;
            }
        }

        public string IdentifikatorDs
        {
            get
            {
                return this.identifikatorDsField;
            }
            set
            {
                this.identifikatorDsField = value;
            }
        }

        public UstanoveniPpVyberType PravniPredpis
        {
            get
            {
                return this.pravniPredpisField;
            }
            set
            {
                this.pravniPredpisField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string IdentifikatorKategorieOvm
        {
            get
            {
                return this.identifikatorKategorieOvmField;
            }
            set
            {
                this.identifikatorKategorieOvmField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodAgendyEditora
        {
            get
            {
                return this.kodAgendyEditoraField;
            }
            set
            {
                this.kodAgendyEditoraField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodOvmEditora
        {
            get
            {
                return this.kodOvmEditoraField;
            }
            set
            {
                this.kodOvmEditoraField = value;
            }
        }
    }
}
