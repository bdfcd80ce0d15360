namespace Syvafen.Fenix.eMatKM
{
    // Classes of the marriage book that Syvafen.Fenix.eMatKM.cs and its interfaces use: the shared ones
    // have the shape of their namesakes in eMatKP, the marriage ones follow their interfaces.

    /// <summary>
    /// Kořen souboru: serializuje se jako element "knihyManzelstvi" bez jmenného prostoru.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlRootAttribute("knihyManzelstvi", Namespace = "", IsNullable = false)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Iknihymanzelstvitype))]
    [Microsoft.VisualBasic.ComClass("E3BDF025-A3A3-40A2-B46B-6F3D00A2B29B", "EE160B71-2C78-421B-90A4-9ECFB3B4CE59", "C19E85AF-FFBE-4E50-9457-B68319900238")]
    public class knihymanzelstvitype : Interfaces.Iknihymanzelstvitype
    {

        private knihamanzelstvitype[] knihaManzelstviField;

        private string matricniuradidField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("knihaManzelstvi", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihamanzelstvitype[] knihaManzelstvi
        {
            get { return this.knihaManzelstviField; }
            set { this.knihaManzelstviField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string matricniuradid
        {
            get { return this.matricniuradidField; }
            set { this.matricniuradidField = value; }
        }

        /// <remarks/>
        public void KnihaManzelstviFieldAdd(knihamanzelstvitype knihaManzelstvi)
        {
            if (this.knihaManzelstviField == null)
            {
                this.knihaManzelstviField = new knihamanzelstvitype[1];
                this.knihaManzelstviField[0] = knihaManzelstvi;
            }
            else
            {
                int vLength = this.knihaManzelstviField.Length;
                knihamanzelstvitype[] vArray = new knihamanzelstvitype[vLength + 1];
                System.Array.Copy(this.knihaManzelstviField, vArray, vLength);
                vArray[vLength] = knihaManzelstvi;
                this.knihaManzelstviField = vArray;
            }
        }

        /// <summary>
        /// Serializace do zadané cesty; pokud soubor existuje a je jen pro čtení nebo skrytý, vrátí false
        /// </summary>
        public bool SerializeToXml(string pathAndName, out string exMessage)
        {
            exMessage = string.Empty;
            if (System.IO.File.Exists(pathAndName))
            {
                System.IO.FileAttributes attributes = System.IO.File.GetAttributes(pathAndName);
                if (attributes.HasFlag(System.IO.FileAttributes.ReadOnly) || attributes.HasFlag(System.IO.FileAttributes.Hidden))
                {
                    exMessage = "Chyba při serializaci: Soubor " + pathAndName + " již existuje a nelze přepsat.";
                    return false;
                }
            }

            var serializer = new System.Xml.Serialization.XmlSerializer(typeof(knihymanzelstvitype));
            try
            {
                using (var stream = new System.IO.FileStream(pathAndName, System.IO.FileMode.Create))
                {
                    serializer.Serialize(stream, this);
                }
                return true;
            }
            catch (System.Exception ex)
            {
                exMessage = "Chyba při serializaci: " + ex.Message;
                return false;
            }
        }
    }

    /// <summary>
    /// Jedna kniha manželství: identifikace, záznamy a atribut "knihaid".
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Iknihamanzelstvitype))]
    [Microsoft.VisualBasic.ComClass("901A7D76-720B-4963-A14F-F1448C783BF7", "F017B551-C826-4352-AD3E-3CE408F6964C", "4400727C-E573-4158-9F1B-E23BD1757D05")]
    public class knihamanzelstvitype : Interfaces.Iknihamanzelstvitype
    {

        private knihaidentifikacetype knihaIdentifikaceField;

        private zaznamtype[] zaznamField;

        private string knihaidField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihaidentifikacetype knihaIdentifikace
        {
            get { return this.knihaIdentifikaceField; }
            set { this.knihaIdentifikaceField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("zaznam", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamtype[] zaznam
        {
            get { return this.zaznamField; }
            set { this.zaznamField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string knihaid
        {
            get { return this.knihaidField; }
            set { this.knihaidField = value; }
        }

        /// <remarks/>
        public string KnihaNewGuid(bool emptyGuid)
        {
            if (!emptyGuid)
                return System.Guid.NewGuid().ToString();
            else
            {
                return System.Guid.Empty.ToString();
            }
        }

        /// <remarks/>
        public void ZaznamFieldAdd(zaznamtype zaznam)
        {
            if (this.zaznamField == null)
            {
                this.zaznamField = new zaznamtype[1];
                this.zaznamField[0] = zaznam;
            }
            else
            {
                int vLength = this.zaznamField.Length;
                zaznamtype[] vArray = new zaznamtype[vLength + 1];
                System.Array.Copy(this.zaznamField, vArray, vLength);
                vArray[vLength] = zaznam;
                this.zaznamField = vArray;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Iknihaidentifikacetype))]
    [Microsoft.VisualBasic.ComClass("6C808BF4-E231-4BF7-BB57-68DBF2E05F76", "3356BB3E-946A-4634-AC74-882062FB37FF", "EAE53A15-1816-4519-B1B6-497D1DA44969")]
    public class knihaidentifikacetype : Interfaces.Iknihaidentifikacetype
    {

        private string druhField;

        private string nazevMatricnihoUraduField;

        private string okresField;

        private string vedenaProField;

        private string zujidField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string druh
        {
            get { return this.druhField; }
            set { this.druhField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string nazevMatricnihoUradu
        {
            get { return this.nazevMatricnihoUraduField; }
            set { this.nazevMatricnihoUraduField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public string okres
        {
            get { return this.okresField; }
            set { this.okresField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string vedenaPro
        {
            get { return this.vedenaProField; }
            set { this.vedenaProField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zujid
        {
            get { return this.zujidField; }
            set { this.zujidField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Idodatecnezaznamyaopravytype))]
    [Microsoft.VisualBasic.ComClass("885A46D4-A4BD-48C3-BFC8-8B74BCD51A50", "56769813-D95E-4146-BF8D-6927E529C871", "48204F83-9F71-4373-94C7-436EE11E65AC")]
    public class dodatecnezaznamyaopravytype : Interfaces.Idodatecnezaznamyaopravytype
    {

        private kvalitaudajetype textField;

        private System.DateTime datumField;

        private matrikartype matrikarField;

        private bool poznamkaField;

        private string poradoveCisloField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype text
        {
            get { return this.textField; }
            set { this.textField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "date")]
        public System.DateTime datum
        {
            get { return this.datumField; }
            set { this.datumField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar
        {
            get { return this.matrikarField; }
            set { this.matrikarField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool poznamka
        {
            get { return this.poznamkaField; }
            set { this.poznamkaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType = "integer")]
        public string poradoveCislo
        {
            get { return this.poradoveCisloField; }
            set { this.poradoveCisloField = value; }
        }
    }

    /// <summary>
    /// Dohoda manželů o příjmení.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Idohodamanzeluoprijmenitype))]
    [Microsoft.VisualBasic.ComClass("834336BE-A3ED-49D1-BCC3-21ACA911141A", "6BCD9BDE-86B3-44A2-8605-FCC836EF9AEE", "364BCBA6-6122-48E2-A987-D05A4CA7E6C1")]
    public class dohodamanzeluoprijmenitype : Interfaces.Idohodamanzeluoprijmenitype
    {

        private kvalitaudajetype muzField;

        private kvalitaudajetype zenaField;

        private kvalitaudajetype detiMuzField;

        private kvalitaudajetype detiZenaField;

        private kvalitaudajetype kolonkaSpolecneField;

        private kvalitaudajetype kolonkaKazdySveDosavadniADetiPrijmeniField;

        private kvalitaudajetype kolonkaSpoluSprijmenimSpolecnymBudeField;

        private kvalitaudajetype kolonkaToJestField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype muz
        {
            get { return this.muzField; }
            set { this.muzField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype zena
        {
            get { return this.zenaField; }
            set { this.zenaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype detiMuz
        {
            get { return this.detiMuzField; }
            set { this.detiMuzField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype detiZena
        {
            get { return this.detiZenaField; }
            set { this.detiZenaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype kolonkaSpolecne
        {
            get { return this.kolonkaSpolecneField; }
            set { this.kolonkaSpolecneField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype kolonkaKazdySveDosavadniADetiPrijmeni
        {
            get { return this.kolonkaKazdySveDosavadniADetiPrijmeniField; }
            set { this.kolonkaKazdySveDosavadniADetiPrijmeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype kolonkaSpoluSprijmenimSpolecnymBude
        {
            get { return this.kolonkaSpoluSprijmenimSpolecnymBudeField; }
            set { this.kolonkaSpoluSprijmenimSpolecnymBudeField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype kolonkaToJest
        {
            get { return this.kolonkaToJestField; }
            set { this.kolonkaToJestField = value; }
        }
    }

    /// <summary>
    /// Oba svědci sňatku.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Isvedkovetype))]
    [Microsoft.VisualBasic.ComClass("F345B85B-AC53-4F9A-80F8-81F1178063AC", "CDF12FEB-74DB-4795-ACE6-776407B299A4", "D2D8EC00-E912-4CE1-9A0F-504E05632C32")]
    public class svedkovetype : Interfaces.Isvedkovetype
    {

        private svedektype svedek1Field;

        private svedektype svedek2Field;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public svedektype svedek1
        {
            get { return this.svedek1Field; }
            set { this.svedek1Field = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public svedektype svedek2
        {
            get { return this.svedek2Field; }
            set { this.svedek2Field = value; }
        }
    }

    /// <summary>
    /// Jeden svědek: jméno a příjmení, k tomu rodné číslo nebo datum a místo narození.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Isvedektype))]
    [Microsoft.VisualBasic.ComClass("6F37E610-B702-4B8E-A090-6B4DDB20127E", "275CC2D5-F189-4B04-9CCC-70AD52B6161D", "6024CC91-26EF-401B-AF24-365C45F335DD")]
    public class svedektype : Interfaces.Isvedektype
    {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodneCisloField;

        private kvalitaudajetype datumNarozeniField;

        private adresatype mistoNarozeniField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype jmenoAJmena
        {
            get { return this.jmenoAJmenaField; }
            set { this.jmenoAJmenaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni
        {
            get { return this.prijmeniField; }
            set { this.prijmeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype rodneCislo
        {
            get { return this.rodneCisloField; }
            set { this.rodneCisloField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype datumNarozeni
        {
            get { return this.datumNarozeniField; }
            set { this.datumNarozeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public adresatype mistoNarozeni
        {
            get { return this.mistoNarozeniField; }
            set { this.mistoNarozeniField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(poznamkatype))]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Ikvalitaudajetype))]
    [Microsoft.VisualBasic.ComClass("AB86999D-86D3-490E-8DDC-27367A72CE7F", "1E59BFC4-054E-4DB3-9600-F1D4010C591A", "ECEE6BDE-C3F0-4F78-A688-F4691F71A635")]
    public class kvalitaudajetype : Interfaces.Ikvalitaudajetype
    {

        private bool platnostField;

        private bool vecnostField;

        private string ValueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool platnost
        {
            get { return this.platnostField; }
            set { this.platnostField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool vecnost
        {
            get { return this.vecnostField; }
            set { this.vecnostField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value
        {
            get { return this.ValueField; }
            set { this.ValueField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Ipoznamkatype))]
    [Microsoft.VisualBasic.ComClass("9DF15DCE-8283-4B28-918C-CAD7EB24E440", "034A2768-7A6A-40BB-919E-B98E45D36708", "7B152CBB-6FCB-4117-AFAB-13BCFEF5DFA9")]
    public class poznamkatype : kvalitaudajetype, Interfaces.Ipoznamkatype
    {

        private bool poznamkaField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool poznamka
        {
            get { return this.poznamkaField; }
            set { this.poznamkaField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Imatrikartype))]
    [Microsoft.VisualBasic.ComClass("3F724731-42E8-45CA-B878-478E08890132", "D581A2B5-9DFA-4B8E-8F83-9DAAAF92B124", "A33B37BA-D4FB-4FC2-91BC-47B936D5AAB7")]
    public class matrikartype : Interfaces.Imatrikartype
    {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype identifikacniCisloUrednikaField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype jmenoAJmena
        {
            get { return this.jmenoAJmenaField; }
            set { this.jmenoAJmenaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni
        {
            get { return this.prijmeniField; }
            set { this.prijmeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype identifikacniCisloUrednika
        {
            get { return this.identifikacniCisloUrednikaField; }
            set { this.identifikacniCisloUrednikaField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Irodicetype))]
    [Microsoft.VisualBasic.ComClass("971AA77A-EF76-4C67-9C57-477138480460", "1EDEA18B-2B90-455B-A1F8-739DCD9CCB43", "5318061C-6CD8-4216-A2F3-5786FF0EF1E7")]
    public class rodicetype : Interfaces.Irodicetype
    {

        private rodictype otecField;

        private rodictype matkaField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public rodictype otec
        {
            get { return this.otecField; }
            set { this.otecField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public rodictype matka
        {
            get { return this.matkaField; }
            set { this.matkaField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Irodictype))]
    [Microsoft.VisualBasic.ComClass("4933E221-4019-4A0A-881D-FDC99977FBF1", "C42F322C-9515-44CA-BB5B-D427EB955B89", "377C4255-2CA0-436A-978A-317E911F9A9B")]
    public class rodictype : Interfaces.Irodictype
    {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        private kvalitaudajetype datumNarozeniField;

        private adresatype mistoNarozeniField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype jmenoAJmena
        {
            get { return this.jmenoAJmenaField; }
            set { this.jmenoAJmenaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype prijmeni
        {
            get { return this.prijmeniField; }
            set { this.prijmeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype rodnePrijmeni
        {
            get { return this.rodnePrijmeniField; }
            set { this.rodnePrijmeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype datumNarozeni
        {
            get { return this.datumNarozeniField; }
            set { this.datumNarozeniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public adresatype mistoNarozeni
        {
            get { return this.mistoNarozeniField; }
            set { this.mistoNarozeniField = value; }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Iadresatype))]
    [Microsoft.VisualBasic.ComClass("9B2AC5ED-A520-4F30-9118-1559CC43BD32", "7D6A491B-E3A4-4A7C-A79D-20296B7CCA32", "ED6E83E5-6D51-499C-B535-65C9A9353542")]
    public class adresatype : Interfaces.Iadresatype
    {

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

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype celyText
        {
            get { return this.celyTextField; }
            set { this.celyTextField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype obec
        {
            get { return this.obecField; }
            set { this.obecField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype obvodPraha
        {
            get { return this.obvodPrahaField; }
            set { this.obvodPrahaField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype castObce
        {
            get { return this.castObceField; }
            set { this.castObceField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype katastralniUzemi
        {
            get { return this.katastralniUzemiField; }
            set { this.katastralniUzemiField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype cisloPopisneNeboEvidencni
        {
            get { return this.cisloPopisneNeboEvidencniField; }
            set { this.cisloPopisneNeboEvidencniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype ulice
        {
            get { return this.uliceField; }
            set { this.uliceField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype cisloOrientacni
        {
            get { return this.cisloOrientacniField; }
            set { this.cisloOrientacniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype okres
        {
            get { return this.okresField; }
            set { this.okresField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype blizsiUrceni
        {
            get { return this.blizsiUrceniField; }
            set { this.blizsiUrceniField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype stat
        {
            get { return this.statField; }
            set { this.statField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype wgsX
        {
            get { return this.wgsXField; }
            set { this.wgsXField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype wgsY
        {
            get { return this.wgsYField; }
            set { this.wgsYField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string adresniMistoRuian
        {
            get { return this.adresniMistoRuianField; }
            set { this.adresniMistoRuianField = value; }
        }
    }
}
