/*
 * Describes the sending subject of a message in the Messaging namespace. Its child elements are an
 * identifier, unit ID, name, module and responsible person, all placed in the Common namespace.
 */
namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class SenderSubjectType
    {
        /// <summary>
        /// Typed as the shared base IdentifikatorType, so it can hold either identifier form named
        /// on Item.
        /// </summary>
        private IdentifikatorType itemField;

        private SubjectUnitIdType subjectUnitIdField;

        private TextType subjectNameField;

        private ModuleType moduleField;

        private PersonType responsiblePersonField;

        /// <summary>
        /// The element name follows the runtime type: a SubjektICOType is written as IC, a
        /// SubjectIdType as SubjectId, and the reverse mapping applies when reading.
        /// </summary>
        [global::System.Xml.Serialization.XmlElementAttribute("IC", typeof(SubjektICOType), Namespace = "urn:cz:mfcr:iissp:schemas:Common:v1")]
        [global::System.Xml.Serialization.XmlElementAttribute("SubjectId", typeof(SubjectIdType), Namespace = "urn:cz:mfcr:iissp:schemas:Common:v1")]
        public IdentifikatorType Item
        {
            get
            {
                return this.itemField;
            }
            set
            {
                this.itemField = value;
            }
        }

        /// <summary>
        /// Each remaining element carries an explicit Common namespace that differs from the
        /// Messaging namespace of the type itself.
        /// </summary>
        [global::System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId
        {
            get
            {
                return this.subjectUnitIdField;
            }
            set
            {
                this.subjectUnitIdField = value;
            }
        }

        [global::System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName
        {
            get
            {
                return this.subjectNameField;
            }
            set
            {
                this.subjectNameField = value;
            }
        }

        [global::System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module
        {
            get
            {
                return this.moduleField;
            }
            set
            {
                this.moduleField = value;
            }
        }

        [global::System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonType ResponsiblePerson
        {
            get
            {
                return this.responsiblePersonField;
            }
            set
            {
                this.responsiblePersonField = value;
            }
        }
    }
}
