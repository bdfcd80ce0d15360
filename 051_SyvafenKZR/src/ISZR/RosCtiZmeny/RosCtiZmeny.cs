using System;
using System.Xml.Serialization;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.ComponentModel;

namespace Syvafen.KZR.ISZR.RosCtiZmeny {
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UdajeZmenyType))]
    [GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosTypy:v2")]
    public partial class UdajeZmenyEditaceType {
        
        private System.DateTime casZmenyField;
        
        private long idZmenyField;

        public System.DateTime CasZmeny {
            get {
                return this.casZmenyField;
            }
            set {
                this.casZmenyField = value;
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
    }

    [GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyTypy:v1")]
    public partial class DatumZanikuOpravneniResponseType {
        
        private DatumZanikuOpravneniStavResponseType datumZanikuOpravneniUdajField;
        
        private UdajeZmenyType provozniUdajeField;

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public DatumZanikuOpravneniStavResponseType DatumZanikuOpravneniUdaj {
            get {
                return this.datumZanikuOpravneniUdajField;
            }
            set {
                this.datumZanikuOpravneniUdajField = value;
            }
        }
        
        public UdajeZmenyType ProvozniUdaje {
            get {
                return this.provozniUdajeField;
            }
            set {
                this.provozniUdajeField = value;
            }
        }
    }
}
