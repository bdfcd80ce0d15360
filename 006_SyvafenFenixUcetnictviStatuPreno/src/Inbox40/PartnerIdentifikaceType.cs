/*
 * Carries a partner's identification as one untyped Items array that XmlSerializer maps to
 * elements by the runtime type of each entry.
 */
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class PartnerIdentifikaceType : IPartnerIdentifikaceType
    {
        private object[] itemsField;

        /// <summary>
        /// An entry of type SubjektICOType is written as PartnerIC, a TextType entry as
        /// PartnerNazev, and a PartnerNerezidentVycetType entry as PartnerZeme. The array's order
        /// and length decide the order and number of elements written.
        /// </summary>
        [global::System.Xml.Serialization.XmlElementAttribute("PartnerIC", typeof(SubjektICOType))]
        [global::System.Xml.Serialization.XmlElementAttribute("PartnerNazev", typeof(TextType))]
        [global::System.Xml.Serialization.XmlElementAttribute("PartnerZeme", typeof(PartnerNerezidentVycetType))]
        public object[] Items
        {
            get
            {
                return this.itemsField;
            }
            set
            {
                this.itemsField = value;
            }
        }
    }
}
