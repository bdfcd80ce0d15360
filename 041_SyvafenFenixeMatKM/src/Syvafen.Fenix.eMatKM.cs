namespace Syvafen.Fenix.eMatKM
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Imanzel))]
    [Microsoft.VisualBasic.ComClass("4795CBA1-002D-46B8-9668-25E4851080EA", "BFCE9C41-8AB7-447B-A5F3-4C4376686A82", "C621B856-A652-4095-8445-7B9F5F187387")]
    public class manzel : Interfaces.Imanzel
    {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        private kvalitaudajetype datumNarozeniField;

        private adresatype mistoNarozeniField;

        private kvalitaudajetype rodneCisloField;

        private kvalitaudajetype osobniStavField;

        private kvalitaudajetype statniObcanstviField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype jmenoAJmena
        {
            get
            {
                return this.jmenoAJmenaField;
            }
            set
            {
                this.jmenoAJmenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni
        {
            get
            {
                return this.prijmeniField;
            }
            set
            {
                this.prijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype rodnePrijmeni
        {
            get
            {
                return this.rodnePrijmeniField;
            }
            set
            {
                this.rodnePrijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype datumNarozeni
        {
            get
            {
                return this.datumNarozeniField;
            }
            set
            {
                this.datumNarozeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public adresatype mistoNarozeni
        {
            get
            {
                return this.mistoNarozeniField;
            }
            set
            {
                this.mistoNarozeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype rodneCislo
        {
            get
            {
                return this.rodneCisloField;
            }
            set
            {
                this.rodneCisloField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype osobniStav
        {
            get
            {
                return this.osobniStavField;
            }
            set
            {
                this.osobniStavField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype statniObcanstvi
        {
            get
            {
                return this.statniObcanstviField;
            }
            set
            {
                this.statniObcanstviField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Iverzetype))]
    [Microsoft.VisualBasic.ComClass("58420918-F99E-4CC0-8A53-E83020230391", "412B2C2A-7B47-4E92-A9BB-26EE1737F27E", "58C6B472-5C90-413D-AC87-A79C696EB193")]
    public class verzetype : Interfaces.Iverzetype
    {

        private adresatype mistoUzavreniManzelstviField;

        private kvalitaudajetype datumUzavreniManzelstviField;

        private manzel muzField;

        private rodicetype rodiceMuzeField;

        private manzel zenaField;

        private rodicetype rodiceZenyField;

        private dohodamanzeluoprijmenitype dohodaManzeluOPrijmeniField;

        private svedkovetype svedkoveField;

        private poznamkatype[] zaznamyAOpravyPredPodpisemField;

        private System.DateTime datumProvedeniZapisuField;

        private matrikartype matrikarField;

        private dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravyField;

        private string cisloVerzeField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public adresatype mistoUzavreniManzelstvi
        {
            get
            {
                return this.mistoUzavreniManzelstviField;
            }
            set
            {
                this.mistoUzavreniManzelstviField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype datumUzavreniManzelstvi
        {
            get
            {
                return this.datumUzavreniManzelstviField;
            }
            set
            {
                this.datumUzavreniManzelstviField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public manzel muz
        {
            get
            {
                return this.muzField;
            }
            set
            {
                this.muzField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public rodicetype rodiceMuze
        {
            get
            {
                return this.rodiceMuzeField;
            }
            set
            {
                this.rodiceMuzeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public manzel zena
        {
            get
            {
                return this.zenaField;
            }
            set
            {
                this.zenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public rodicetype rodiceZeny
        {
            get
            {
                return this.rodiceZenyField;
            }
            set
            {
                this.rodiceZenyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public dohodamanzeluoprijmenitype dohodaManzeluOPrijmeni
        {
            get
            {
                return this.dohodaManzeluOPrijmeniField;
            }
            set
            {
                this.dohodaManzeluOPrijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public svedkovetype svedkove
        {
            get
            {
                return this.svedkoveField;
            }
            set
            {
                this.svedkoveField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("zaznamyAOpravyPredPodpisem", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public poznamkatype[] zaznamyAOpravyPredPodpisem
        {
            get
            {
                return this.zaznamyAOpravyPredPodpisemField;
            }
            set
            {
                this.zaznamyAOpravyPredPodpisemField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "date")]
        public System.DateTime datumProvedeniZapisu
        {
            get
            {
                return this.datumProvedeniZapisuField;
            }
            set
            {
                this.datumProvedeniZapisuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar
        {
            get
            {
                return this.matrikarField;
            }
            set
            {
                this.matrikarField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("dodatecneZaznamyAOpravy", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy
        {
            get
            {
                return this.dodatecneZaznamyAOpravyField;
            }
            set
            {
                this.dodatecneZaznamyAOpravyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType = "integer")]
        public string cisloVerze
        {
            get
            {
                return this.cisloVerzeField;
            }
            set
            {
                this.cisloVerzeField = value;
            }
        }

        /// <remarks/>
        public void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka)
        {
            if (this.zaznamyAOpravyPredPodpisemField == null)
            {
                this.zaznamyAOpravyPredPodpisemField = new poznamkatype[1];
                this.zaznamyAOpravyPredPodpisemField[0] = poznamka;
            }
            else
            {
                int vLength = this.zaznamyAOpravyPredPodpisemField.Length;
                poznamkatype[] vArray = new poznamkatype[vLength + 1];
                System.Array.Copy(this.zaznamyAOpravyPredPodpisemField, vArray, vLength);
                vArray[vLength] = poznamka;
                this.zaznamyAOpravyPredPodpisemField = vArray;
            }
        }

        /// <remarks/>
        public void DodatecneZaznamyAOpravyFieldAdd(dodatecnezaznamyaopravytype dodatecnezaznamy)
        {
            if (this.dodatecneZaznamyAOpravyField == null)
            {
                this.dodatecneZaznamyAOpravyField = new dodatecnezaznamyaopravytype[1];
                this.dodatecneZaznamyAOpravyField[0] = dodatecnezaznamy;
            }
            else
            {
                int vLength = this.dodatecneZaznamyAOpravyField.Length;
                dodatecnezaznamyaopravytype[] vArray = new dodatecnezaznamyaopravytype[vLength + 1];
                System.Array.Copy(this.dodatecneZaznamyAOpravyField, vArray, vLength);
                vArray[vLength] = dodatecnezaznamy;
                this.dodatecneZaznamyAOpravyField = vArray;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Izaznamidentifikacetype))]
    [Microsoft.VisualBasic.ComClass("DF0DE45B-81B6-4FB1-88A4-ECBB5E00DA45", "49033AE9-8D80-474D-BD3A-CCCA0AFA941A", "6C59A5DC-EB2E-4FC2-B3FE-6C296C281479")]
    public class zaznamidentifikacetype : Interfaces.Izaznamidentifikacetype
    {

        private string cisloSvazkuField;

        private string rocnikField;

        private string listField;

        private string poradoveCisloField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string cisloSvazku
        {
            get
            {
                return this.cisloSvazkuField;
            }
            set
            {
                this.cisloSvazkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string rocnik
        {
            get
            {
                return this.rocnikField;
            }
            set
            {
                this.rocnikField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string list
        {
            get
            {
                return this.listField;
            }
            set
            {
                this.listField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string poradoveCislo
        {
            get
            {
                return this.poradoveCisloField;
            }
            set
            {
                this.poradoveCisloField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    public enum udalosttype
    {

        /// <remarks/>
        manželství,

        /// <remarks/>
        partnerství,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Syvafen.Fenix.eMatKM.Interfaces.Izaznamtype))]
    [Microsoft.VisualBasic.ComClass("38087D69-5B53-4A93-9572-E520717A1DB8", "A6F6ED48-79B2-4263-A86D-C3904DF56895", "874BBF01-FB96-4F3C-A98F-1291D3ACED25")]
    public class zaznamtype : Interfaces.Izaznamtype
    {

        private zaznamidentifikacetype zaznamIdentifikaceField;

        private verzetype[] verzeField;

        private string zaznamidField;

        private udalosttype udalostField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamidentifikacetype zaznamIdentifikace
        {
            get
            {
                return this.zaznamIdentifikaceField;
            }
            set
            {
                this.zaznamIdentifikaceField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("verze", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public verzetype[] verze
        {
            get
            {
                return this.verzeField;
            }
            set
            {
                this.verzeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zaznamid
        {
            get
            {
                return this.zaznamidField;
            }
            set
            {
                this.zaznamidField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public udalosttype udalost
        {
            get
            {
                return this.udalostField;
            }
            set
            {
                this.udalostField = value;
            }
        }

        /// <remarks/>
        public void VerzeFieldAdd(verzetype verze)
        {
            if (this.verzeField == null)
            {
                this.verzeField = new verzetype[1];
                this.verzeField[0] = verze;
            }
            else
            {
                int vLength = this.verzeField.Length;
                verzetype[] vArray = new verzetype[vLength + 1];
                System.Array.Copy(this.verzeField, vArray, vLength);
                vArray[vLength] = verze;
                this.verzeField = vArray;
            }
        }

        /// <remarks/>
        public string ZaznamNewGuid(bool emptyGuid)
        {
            if (!emptyGuid)
                return System.Guid.NewGuid().ToString();
            else
            {
                return System.Guid.Empty.ToString();
            }
        }
    }

    /// <summary>
    /// Třída pro ověření validity XML souboru (kontrola proti XSD schématu)
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.IXmlValidator))]
    [Microsoft.VisualBasic.ComClass("1008EA94-DB99-48C8-8202-186CFC334BC3", "5EB14590-12E8-4C34-823B-72AAEB1A5ED4", "6004B279-0EEB-4B71-8D80-4A854D56C833")]
    public class XmlValidator : Interfaces.IXmlValidator
    {

        private string validateErrorString;

        /// <remarks/>
        public XmlValidator()
        {
        }

        /// <remarks/>
        public string ComputeSha256Checksum(string pathAndNameXML, ref string messageResult)
        {
            try
            {
                messageResult = string.Empty;
                // Create a fileStream for the file.
                using (var stream = System.IO.File.OpenRead(pathAndNameXML))
                {
                    // Compute the hash of the fileStream.
                    using (var hashAlg = System.Security.Cryptography.SHA256.Create())
                    {
                        var hashBytes = hashAlg.ComputeHash(stream);
                        var sb = new System.Text.StringBuilder();
                        foreach (byte _byte in hashBytes)
                        {
                            sb.AppendFormat("{0:x2}", _byte);
                        }
                        return sb.ToString();
                    }
                }
            }
            // Handle any file access errors.
            catch (System.Exception ex)
            {
                messageResult = string.Concat("Při vytváření kontrolního součtu SHA256 nastaly potíže: ", ex.Message);
                return string.Empty;
            }
        }

        /// <remarks/>
        public string ComputeSha384Checksum(string pathAndNameXML, ref string messageResult)
        {
            try
            {
                messageResult = string.Empty;
                // Create a fileStream for the file.
                using (var stream = System.IO.File.OpenRead(pathAndNameXML))
                {
                    // Compute the hash of the fileStream.
                    using (var hashAlg = System.Security.Cryptography.SHA384.Create())
                    {
                        var hashBytes = hashAlg.ComputeHash(stream);
                        var sb = new System.Text.StringBuilder();
                        foreach (byte _byte in hashBytes)
                        {
                            sb.AppendFormat("{0:x2}", _byte);
                        }
                        return sb.ToString();
                    }
                }
            }
            // Handle any file access errors.
            catch (System.Exception ex)
            {
                messageResult = string.Concat("Při vytváření kontrolního součtu SHA384 nastaly potíže: ", ex.Message);
                return string.Empty;
            }
        }

        /// <remarks/>
        public bool ValidateFileXML(string pathAndNameXML, string pathAndNameXSD, ref string messageResult)
        {
            // NACTENI SETTINGU
            var settings = new System.Xml.XmlReaderSettings();
            settings.ValidationType = System.Xml.ValidationType.Schema;
            // null takes the schema's own target namespace; the book is written in no namespace.
            settings.Schemas.Add(null, pathAndNameXSD);
            settings.ValidationFlags |= System.Xml.Schema.XmlSchemaValidationFlags.ProcessInlineSchema;
            settings.ValidationEventHandler += ValidationCallBack;

            // VALIDACE
            using (var reader = System.Xml.XmlReader.Create(pathAndNameXML, settings))
            {
                try
                {
                    validateErrorString = string.Empty;
                    while (reader.Read())
                    {
                    }
                }
                catch (System.Exception ex)
                {
                    if (!string.IsNullOrEmpty(validateErrorString))
                    {
                        validateErrorString += System.Environment.NewLine;
                    }

                    validateErrorString += ex.Message;
                }

                reader.Close();
            }

            if (string.IsNullOrEmpty(validateErrorString))
                return true;
            else
            {
                messageResult = string.Concat("Při kontrole souboru ", pathAndNameXML, " byly nalezeny nedostatky: ", System.Environment.NewLine);
                messageResult += validateErrorString;
                return false;
            }
        }

        /// <remarks/>
        private void ValidationCallBack(object sender, System.Xml.Schema.ValidationEventArgs args)
        {
            if (!string.IsNullOrEmpty(validateErrorString))
            {
                validateErrorString += System.Environment.NewLine;
            }

            if (args.Severity == System.Xml.Schema.XmlSeverityType.Warning)
                validateErrorString += "   Varování: " + args.Message;
            else
                validateErrorString += "   Chyba: " + args.Message;
        }
    }
}
namespace Syvafen.Fenix.eMatKM.Interfaces
{
    /// <summary>
    /// Rozhraní pro třídu XmlValidator
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface IXmlValidator
    {

        /// <remarks/>
        bool ValidateFileXML(string pathAndNameXML, string pathAndNameXSD, ref string messageResult);

        /// <remarks/>
        string ComputeSha256Checksum(string pathAndNameXML, ref string messageResult);

        /// <remarks/>
        string ComputeSha384Checksum(string pathAndNameXML, ref string messageResult);
    }

    /// <summary>
    /// IDispatch Interface for adresa_type
    /// 
    /// ! Úplný výpis údaje o místě narození nebo pobytu
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Iadresatype
    {

        /// <remarks/>
        kvalitaudajetype celyText { get; set; }

        /// <remarks/>
        kvalitaudajetype obec { get; set; }

        /// <remarks/>
        kvalitaudajetype obvodPraha { get; set; }

        /// <remarks/>
        kvalitaudajetype castObce { get; set; }

        /// <remarks/>
        kvalitaudajetype katastralniUzemi { get; set; }

        /// <remarks/>
        kvalitaudajetype cisloPopisneNeboEvidencni { get; set; }

        /// <remarks/>
        kvalitaudajetype ulice { get; set; }

        /// <remarks/>
        kvalitaudajetype cisloOrientacni { get; set; }

        /// <remarks/>
        kvalitaudajetype okres { get; set; }

        /// <remarks/>
        kvalitaudajetype blizsiUrceni { get; set; }

        /// <remarks/>
        kvalitaudajetype stat { get; set; }

        /// <remarks/>
        kvalitaudajetype wgsX { get; set; }

        /// <remarks/>
        kvalitaudajetype wgsY { get; set; }

        /// <remarks/>
        string adresniMistoRuian { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for dodatecnezaznamyaopravy_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Idodatecnezaznamyaopravytype
    {

        /// <remarks/>
        kvalitaudajetype text { get; set; }

        /// <remarks/>
        System.DateTime datum { get; set; }

        /// <remarks/>
        matrikartype matrikar { get; set; }

        /// <remarks/>
        bool poznamka { get; set; }

        /// <remarks/>
        string poradoveCislo { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for dohodaManzeluOPrijmeni_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Idohodamanzeluoprijmenitype
    {

        /// <remarks/>
        kvalitaudajetype muz { get; set; }

        /// <remarks/>
        kvalitaudajetype zena { get; set; }

        /// <remarks/>
        kvalitaudajetype detiMuz { get; set; }

        /// <remarks/>
        kvalitaudajetype detiZena { get; set; }

        /// <remarks/>
        kvalitaudajetype kolonkaSpolecne { get; set; }

        /// <remarks/>
        kvalitaudajetype kolonkaKazdySveDosavadniADetiPrijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype kolonkaSpoluSprijmenimSpolecnymBude { get; set; }

        /// <remarks/>
        kvalitaudajetype kolonkaToJest { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for knihaidentifikace_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Iknihaidentifikacetype
    {

        /// <remarks/>
        string druh { get; set; }

        /// <remarks/>
        string nazevMatricnihoUradu { get; set; }

        /// <remarks/>
        string okres { get; set; }

        /// <remarks/>
        string vedenaPro { get; set; }

        /// <remarks/>
        string zujid { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for knihamanzelstvi_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Iknihamanzelstvitype
    {

        /// <remarks/>
        knihaidentifikacetype knihaIdentifikace { get; set; }

        /// <remarks/>
        zaznamtype[] zaznam { get; set; }

        /// <remarks/>
        string knihaid { get; set; }

        /// <remarks/>
        void ZaznamFieldAdd(zaznamtype zaznam);

        /// <remarks/>
        string KnihaNewGuid(bool emptyGuid);
    }

    /// <summary>
    /// IDispatch Interface for knihymanzelstvi_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Iknihymanzelstvitype
    {

        /// <remarks/>
        knihamanzelstvitype[] knihaManzelstvi { get; set; }

        /// <remarks/>
        string matricniuradid { get; set; }

        /// <remarks/>
        void KnihaManzelstviFieldAdd(knihamanzelstvitype knihaManzelstvi);

        /// <remarks/>
        bool SerializeToXml(string pathAndName, out string exMessage);
    }

    /// <summary>
    /// IDispatch Interface for kvalitaudaje_type
    /// 
    /// !========================================= ÚDAJE ============================================================
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Ikvalitaudajetype
    {

        /// <remarks/>
        bool platnost { get; set; }

        /// <remarks/>
        bool vecnost { get; set; }

        /// <remarks/>
        string Value { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for manzel_type
    /// 
    /// ! Údaje o manželovi, v případě nevyplnění, nemusí být uveden žádný
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Imanzel
    {

        /// <remarks/>
        kvalitaudajetype jmenoAJmena { get; set; }

        /// <remarks/>
        kvalitaudajetype prijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype rodnePrijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype datumNarozeni { get; set; }

        /// <remarks/>
        adresatype mistoNarozeni { get; set; }

        /// <remarks/>
        kvalitaudajetype rodneCislo { get; set; }

        /// <remarks/>
        kvalitaudajetype osobniStav { get; set; }

        /// <remarks/>
        kvalitaudajetype statniObcanstvi { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for matrikar_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Imatrikartype
    {

        /// <remarks/>
        kvalitaudajetype jmenoAJmena { get; set; }

        /// <remarks/>
        kvalitaudajetype prijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype identifikacniCisloUrednika { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for poznamka_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Ipoznamkatype
    {

        /// <remarks/>
        bool platnost { get; set; }

        /// <remarks/>
        bool vecnost { get; set; }

        /// <remarks/>
        string Value { get; set; }

        /// <remarks/>
        bool poznamka { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for rodice_type
    /// 
    /// ! skupina informací o rodičích muže a ženy
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Irodicetype
    {

        /// <remarks/>
        rodictype otec { get; set; }

        /// <remarks/>
        rodictype matka { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for rodic_type
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Irodictype
    {

        /// <remarks/>
        kvalitaudajetype jmenoAJmena { get; set; }

        /// <remarks/>
        kvalitaudajetype prijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype rodnePrijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype datumNarozeni { get; set; }

        /// <remarks/>
        adresatype mistoNarozeni { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for svedek_type
    /// 
    /// !se doplní vždy u obou svědků
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Isvedektype
    {

        /// <remarks/>
        kvalitaudajetype jmenoAJmena { get; set; }

        /// <remarks/>
        kvalitaudajetype prijmeni { get; set; }

        /// <remarks/>
        kvalitaudajetype rodneCislo { get; set; }

        /// <remarks/>
        kvalitaudajetype datumNarozeni { get; set; }

        /// <remarks/>
        adresatype mistoNarozeni { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for svedkove_type
    /// 
    /// ! nepovinná informace, ale vždy by tuměl být se vší pravděpodobností údaj a) nebo údaj b)
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Isvedkovetype
    {

        /// <remarks/>
        svedektype svedek1 { get; set; }

        /// <remarks/>
        svedektype svedek2 { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for verze_type
    /// 
    /// ! Údaje o vzniku a zániku manželství
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Iverzetype
    {

        /// <remarks/>
        adresatype mistoUzavreniManzelstvi { get; set; }

        /// <remarks/>
        kvalitaudajetype datumUzavreniManzelstvi { get; set; }

        /// <remarks/>
        manzel muz { get; set; }

        /// <remarks/>
        rodicetype rodiceMuze { get; set; }

        /// <remarks/>
        manzel zena { get; set; }

        /// <remarks/>
        rodicetype rodiceZeny { get; set; }

        /// <remarks/>
        dohodamanzeluoprijmenitype dohodaManzeluOPrijmeni { get; set; }

        /// <remarks/>
        svedkovetype svedkove { get; set; }

        /// <remarks/>
        poznamkatype[] zaznamyAOpravyPredPodpisem { get; set; }

        /// <remarks/>
        System.DateTime datumProvedeniZapisu { get; set; }

        /// <remarks/>
        matrikartype matrikar { get; set; }

        /// <remarks/>
        dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy { get; set; }

        /// <remarks/>
        string cisloVerze { get; set; }

        /// <remarks/>
        void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka);

        /// <remarks/>
        void DodatecneZaznamyAOpravyFieldAdd(dodatecnezaznamyaopravytype dodatecnezaznamy);
    }

    /// <summary>
    /// IDispatch Interface for zaznamidentifikace_type
    /// 
    /// !jedná se o volitelnou informaci
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Izaznamidentifikacetype
    {

        /// <remarks/>
        string cisloSvazku { get; set; }

        /// <remarks/>
        string rocnik { get; set; }

        /// <remarks/>
        string list { get; set; }

        /// <remarks/>
        string poradoveCislo { get; set; }
    }

    /// <summary>
    /// IDispatch Interface for zaznam_type
    /// 
    /// ! Každý záznam o manželství nebo partnerství
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(true)]
    public interface Izaznamtype
    {

        /// <remarks/>
        zaznamidentifikacetype zaznamIdentifikace { get; set; }

        /// <remarks/>
        verzetype[] verze { get; set; }

        /// <remarks/>
        string zaznamid { get; set; }

        /// <remarks/>
        udalosttype udalost { get; set; }

        /// <remarks/>
        void VerzeFieldAdd(verzetype verze);

        /// <remarks/>
        string ZaznamNewGuid(bool emptyGuid);
    }
}
