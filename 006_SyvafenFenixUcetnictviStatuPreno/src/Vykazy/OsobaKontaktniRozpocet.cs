/*
 * Holds a contact person's name, email and phone as plain strings behind the same contact
 * interface as the XML-mapped type, and formats them as one line.
 */
namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Vykazy {
    public class OsobaKontaktniRozpocet : Base.IOsobaKontaktni {
        public string EmailValue { get; set; }
        public string JmenoValue { get; set; }
        public string TelefonValue { get; set; }

        public override string ToString()
        {
            // Returns empty only when all three values are null or whitespace.
            if (string.IsNullOrEmpty(this.JmenoValue) || string.IsNullOrWhiteSpace(this.JmenoValue))
                if (string.IsNullOrEmpty(this.EmailValue) || string.IsNullOrWhiteSpace(this.EmailValue))
                    if (string.IsNullOrEmpty(this.TelefonValue) || string.IsNullOrWhiteSpace(this.TelefonValue))
                        return string.Empty;

            // Null values concatenate as empty text, so an email of "a@b" alone yields ", a@b, ".
            return this.JmenoValue + ", " + this.EmailValue + ", " + this.TelefonValue;
        }
    }
}
