#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("22F7C43F-9A8E-4D8C-BD69-4531E11C1175", "00FBA82D-0512-482A-950C-FBA58FABA24E", "F863DA20-E115-4D11-A6C6-F89633A4637E")]
    [System.Runtime.InteropServices.Guid("a51bdc15-8890-4307-847b-bbaf9f3b9080")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItAdresaDS))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tAdresaDS : Interfaces.ItAdresaDS {

        private string idDbField;

        private string orgUnitNumField;

        private string orgUnitField;

        public tAdresaDS() {
            this.IdDb = "";
            this.OrgUnit = "";
            this.OrgUnitNum = "";
        }
        
        public string IdDb {
            get {
                return this.idDbField;
            }
            set {
                this.idDbField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string OrgUnitNum {
            get {
                return this.orgUnitNumField;
            }
            set {
                this.orgUnitNumField = value;
            }
        }

        public string OrgUnit {
            get {
                return this.orgUnitField;
            }
            set {
                this.orgUnitField = value;
            }
        }
    }
}

#pragma warning restore 1591
