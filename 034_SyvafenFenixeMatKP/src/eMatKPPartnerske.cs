namespace Syvafen.Fenix.eMatKP {
    using Syvafen.Fenix.eMatKP.Interfaces;
    using System.Xml.Serialization;
    using System;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("0515F726-E71B-4A27-B91B-B02CDCD449CA", "32EE93C9-73C4-466F-8A8F-9729DAC6B725", "B807A172-C72F-4559-B458-F3A600535EB2")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Iknihypartnerstvitype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlRootAttribute("knihyPartnerstvi", Namespace="", IsNullable=false)]
    public class knihypartnerstvitype : Iknihypartnerstvitype {

        private knihapartnerstvitype[] knihaPartnerstviField;

        private string matricniuradidField;

        public knihypartnerstvitype() {}

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("knihaPartnerstvi", Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihapartnerstvitype[] knihaPartnerstvi {
            get {
                return knihaPartnerstviField;
            }
            set {
                knihaPartnerstviField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string matricniuradid {
            get {
                return matricniuradidField;
            }
            set {
                matricniuradidField = value;
            }
        }

        public void KnihaPartnerstviFieldAdd(knihapartnerstvitype knihaPartnerstvi) {
            if ((this.knihaPartnerstviField == null)) {
                this.knihaPartnerstviField = new knihapartnerstvitype[1];
                this.knihaPartnerstviField[0] = knihaPartnerstvi;
            }
            else {
                int arrayLength = this.knihaPartnerstviField.Length;
                knihapartnerstvitype[] arrayNew = new knihapartnerstvitype[(arrayLength + 1)];
                System.Array.Copy(this.knihaPartnerstviField, arrayNew, arrayLength);
                arrayNew[arrayLength] = knihaPartnerstvi;
                this.knihaPartnerstviField = arrayNew;
            }
        }

        public bool SerializeToXml(string pathAndName, out string exMessage) {
            exMessage = string.Empty;

            if (System.IO.File.Exists(pathAndName)) {
                System.IO.FileAttributes attributes = System.IO.File.GetAttributes(pathAndName);
                if (attributes.HasFlag(System.IO.FileAttributes.ReadOnly) ||
                    attributes.HasFlag(System.IO.FileAttributes.Hidden)) {
                    exMessage = "Chyba při serializaci: Soubor " + pathAndName + " již existuje a nelze přepsat.";
                    return false;
                }
            }

            // Serializace do souboru
            var serializer = new System.Xml.Serialization.XmlSerializer(typeof(Syvafen.Fenix.eMatKP.knihypartnerstvitype));

            try {
                using (var stream = new System.IO.FileStream(pathAndName, System.IO.FileMode.Create)) {
                    serializer.Serialize(stream, this);
                }
                return true;
            }
            catch (Exception ex) {
                exMessage = "Chyba při serializaci: " + ex.Message;
                return false;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("F725285C-F6D0-4AEA-B6E5-A9C09A476898", "8ED3E69D-DAAB-4D38-9DF7-5D0901BF7541", "2DC65F48-B15C-4638-BDB9-83D05A52973F")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Iknihapartnerstvitype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class knihapartnerstvitype : Iknihapartnerstvitype {

        private knihaidentifikacetype knihaIdentifikaceField;

        private zaznamtype[] zaznamField;

        private string knihaidField;

        public knihapartnerstvitype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihaidentifikacetype knihaIdentifikace {
            get {
                return this.knihaIdentifikaceField;
            }
            set {
                this.knihaIdentifikaceField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("zaznam", Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamtype[] zaznam {
            get {
                return this.zaznamField;
            }
            set {
                this.zaznamField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute]
        public string knihaid {
            get {
                return this.knihaidField;
            }
            set {
                this.knihaidField = value;
            }
        }

        public string KnihaNewGuid(bool emptyGuid) {
            if (!emptyGuid)
                return System.Guid.NewGuid().ToString();
            else {
                return Guid.Empty.ToString();
            }
        }

        public void ZaznamFieldAdd(zaznamtype zaznam) {
            if ((this.zaznamField == null)) {
                this.zaznamField = new zaznamtype[1];
                this.zaznamField[0] = zaznam;
            }
            else {
                int arrayLength = this.zaznamField.Length;
                zaznamtype[] arrayNew = new zaznamtype[(arrayLength + 1)];
                System.Array.Copy(this.zaznamField, arrayNew, arrayLength);
                arrayNew[arrayLength] = zaznam;
                this.zaznamField = arrayNew;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("BF966043-7392-432C-84C4-C2EEA645D72B", "EC285F9B-17CE-40DF-B24C-D851EC96992A", "E62AED54-C542-48D0-B70F-FEF32762367C")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Iknihaidentifikacetype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class knihaidentifikacetype : Iknihaidentifikacetype {

        private string druhField;

        private string nazevMatricnihoUraduField;

        private string okresField;

        private string vedenaProField;

        private string zujidField;

        public knihaidentifikacetype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string druh {
            get {
                return this.druhField;
            }
            set {
                this.druhField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string nazevMatricnihoUradu {
            get {
                return this.nazevMatricnihoUraduField;
            }
            set {
                this.nazevMatricnihoUraduField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public string okres {
            get {
                return this.okresField;
            }
            set {
                this.okresField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string vedenaPro {
            get {
                return this.vedenaProField;
            }
            set {
                this.vedenaProField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute]
        public string zujid {
            get {
                return this.zujidField;
            }
            set {
                this.zujidField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("8A1DC817-E652-4C35-80D9-36698C75754F", "ADA4A33A-2CC0-482B-98F8-180BD320F3B6", "078E4A1F-9E5A-49FE-B96E-71D715CF74F1")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Idodatecnezaznamyaopravytype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class dodatecnezaznamyaopravytype : Idodatecnezaznamyaopravytype {

        private kvalitaudajetype textField;

        private System.DateTime datumField;

        private matrikartype matrikarField;

        private bool poznamkaField;

        private string poradoveCisloField;

        public dodatecnezaznamyaopravytype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType="date")]
        public System.DateTime datum {
            get {
                return this.datumField;
            }
            set {
                this.datumField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar {
            get {
                return this.matrikarField;
            }
            set {
                this.matrikarField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="integer")]
        public string poradoveCislo {
            get {
                return this.poradoveCisloField;
            }
            set {
                this.poradoveCisloField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(poznamkatype))]
    [Microsoft.VisualBasic.ComClass("08195286-C1FC-4221-8EF8-FA722835CFC5", "0BB6729A-7A77-4B18-95A6-518296BF6507", "924AD0D4-48B0-47D2-99F6-B23B957E2572")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Ikvalitaudajetype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class kvalitaudajetype : Ikvalitaudajetype {

        private bool platnostField;

        private bool vecnostField;

        private string valueField;

        public kvalitaudajetype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool platnost {
            get {
                return this.platnostField;
            }
            set {
                this.platnostField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool vecnost {
            get {
                return this.vecnostField;
            }
            set {
                this.vecnostField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("ED40C0B1-B657-4778-BCFB-D3A33AAA69AC", "57542DDF-04EE-4B16-A100-354EC794B26B", "9D9B87AD-F346-4BDF-B8B5-C318E7AAAB1C")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Ipoznamkatype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class poznamkatype : kvalitaudajetype, Ipoznamkatype {

        private bool poznamkaField;

        public poznamkatype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("84AA5540-9E17-442F-AF5D-005DDF9A5B7A", "4D305B17-ABB9-4EBD-A35D-8E14101308F2", "0802ED40-BBD5-4F03-8973-D9BA4962CEDD")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Imatrikartype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class matrikartype : Imatrikartype {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype identifikacniCisloUrednikaField;

        public matrikartype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype jmenoAJmena {
            get {
                return this.jmenoAJmenaField;
            }
            set {
                this.jmenoAJmenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni {
            get {
                return this.prijmeniField;
            }
            set {
                this.prijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype identifikacniCisloUrednika {
            get {
                return this.identifikacniCisloUrednikaField;
            }
            set {
                this.identifikacniCisloUrednikaField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("9D46CA03-EFB5-40CB-B2FE-26613FEA54BA", "F7F40DEB-50F4-4A83-A95F-9AC3E41592DD", "ADB1C5C0-415D-457D-901C-426E35A60029")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Irodictype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class rodictype : Irodictype {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        private kvalitaudajetype datumNarozeniField;

        private adresatype mistoNarozeniField;

        public rodictype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype jmenoAJmena {
            get {
                return this.jmenoAJmenaField;
            }
            set {
                this.jmenoAJmenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype prijmeni {
            get {
                return this.prijmeniField;
            }
            set {
                this.prijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype rodnePrijmeni {
            get {
                return this.rodnePrijmeniField;
            }
            set {
                this.rodnePrijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype datumNarozeni {
            get {
                return this.datumNarozeniField;
            }
            set {
                this.datumNarozeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public adresatype mistoNarozeni {
            get {
                return this.mistoNarozeniField;
            }
            set {
                this.mistoNarozeniField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("FC03C153-A608-4FA0-B3DF-F1C46F890C94", "0F9FF705-C8A0-4806-8684-B22C6115CF2D", "5460A52F-A278-4AE6-8B1D-F1A9A71F7A76")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Iadresatype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class adresatype : Iadresatype {

        private kvalitaudajetype celyTextField;

        private kvalitaudajetype obecField;

        private kvalitaudajetype obvodPrahaField;

        private kvalitaudajetype castObceField;

        private kvalitaudajetype katastralniUzemiField;

        private kvalitaudajetype cisloPopisneNeboEvidencniField;

        private kvalitaudajetype uliceField;

        private kvalitaudajetype cisloOrientacniField;

        private kvalitaudajetype okresField;

        private kvalitaudajetype blizsiUrceniField;

        private kvalitaudajetype statField;

        private kvalitaudajetype wgsXField;

        private kvalitaudajetype wgsYField;

        private string adresniMistoRuianField;

        public adresatype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype celyText {
            get {
                return this.celyTextField;
            }
            set {
                this.celyTextField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype obec {
            get {
                return this.obecField;
            }
            set {
                this.obecField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype obvodPraha {
            get {
                return this.obvodPrahaField;
            }
            set {
                this.obvodPrahaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype castObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype katastralniUzemi {
            get {
                return this.katastralniUzemiField;
            }
            set {
                this.katastralniUzemiField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype cisloPopisneNeboEvidencni {
            get {
                return this.cisloPopisneNeboEvidencniField;
            }
            set {
                this.cisloPopisneNeboEvidencniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype cisloOrientacni {
            get {
                return this.cisloOrientacniField;
            }
            set {
                this.cisloOrientacniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype okres {
            get {
                return this.okresField;
            }
            set {
                this.okresField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype blizsiUrceni {
            get {
                return this.blizsiUrceniField;
            }
            set {
                this.blizsiUrceniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype stat {
            get {
                return this.statField;
            }
            set {
                this.statField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype wgsX {
            get {
                return this.wgsXField;
            }
            set {
                this.wgsXField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype wgsY {
            get {
                return this.wgsYField;
            }
            set {
                this.wgsYField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string adresniMistoRuian {
            get {
                return this.adresniMistoRuianField;
            }
            set {
                this.adresniMistoRuianField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("30FFF9BF-144F-455D-A299-98A04DF5FBA9", "C217670D-F334-4167-99E9-D920B9B42897", "1AAEB7D0-EEAF-406F-B782-52BE671A2ABF")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Irodicetype))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class rodicetype : Irodicetype {

        private rodictype otecField;

        private rodictype matkaField;

        public rodicetype() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public rodictype otec {
            get {
                return this.otecField;
            }
            set {
                this.otecField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public rodictype matka {
            get {
                return this.matkaField;
            }
            set {
                this.matkaField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("0ACDE74E-92FB-4636-BB2F-0B3C95765D73", "15E8F43A-5B7F-4725-B0D6-2946D5C72F6C", "1817ADA9-DD38-4157-8487-2DB4CF973A44")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Ipartner))]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class partner : Ipartner {
        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        private kvalitaudajetype datumNarozeniField;

        private adresatype mistoNarozeniField;

        private kvalitaudajetype rodneCisloField;

        private kvalitaudajetype osobniStavField;

        private kvalitaudajetype statniObcanstviField;

        public partner() {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype jmenoAJmena {
            get {
                return this.jmenoAJmenaField;
            }
            set {
                this.jmenoAJmenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni {
            get {
                return this.prijmeniField;
            }
            set {
                this.prijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype rodnePrijmeni {
            get {
                return this.rodnePrijmeniField;
            }
            set {
                this.rodnePrijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype datumNarozeni {
            get {
                return this.datumNarozeniField;
            }
            set {
                this.datumNarozeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public adresatype mistoNarozeni {
            get {
                return this.mistoNarozeniField;
            }
            set {
                this.mistoNarozeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype rodneCislo {
            get {
                return this.rodneCisloField;
            }
            set {
                this.rodneCisloField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype osobniStav {
            get {
                return this.osobniStavField;
            }
            set {
                this.osobniStavField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype statniObcanstvi {
            get {
                return this.statniObcanstviField;
            }
            set {
                this.statniObcanstviField = value;
            }
        }
    }
}
