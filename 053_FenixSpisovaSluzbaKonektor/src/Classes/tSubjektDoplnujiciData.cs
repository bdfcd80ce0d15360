#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("CB2F66A0-A68A-4066-BED2-2F9EB1C067CD", "FB4A76FA-5615-416C-818B-896945D0D27C", "A4E983E8-49C3-43BA-A305-06007D88C3DE")]
    [System.Runtime.InteropServices.Guid("39dfcc25-75f1-4d8c-99e5-6065e09a27ff")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItSubjektDoplnujiciData))]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tSubjektDoplnujiciData : Interfaces.ItSubjektDoplnujiciData {

        private System.Xml.XmlElement[] anyField;

        [System.Xml.Serialization.XmlAnyElementAttribute()]
        public System.Xml.XmlElement[] Any {
            get {
                return this.anyField;
            }
            set {
                this.anyField = value;
            }
        }
    }
}

#pragma warning restore 1591
