namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Vykazy {
    // The persons of a statement that the business code keeps beside OsobaKontaktniRozpocet.
    public class OsobaKontaktni : Base.IOsobaKontaktni {
        public string EmailValue { get; set; }
        public string JmenoValue { get; set; }
        public string TelefonValue { get; set; }
    }

    public class OsobaVyplnujici : Base.IOsobaOdpovedna {
        public string EmailValue { get; set; }
        public string JmenoValue { get; set; }
        public string TelefonValue { get; set; }
    }

    public class OsobaKontrolujici : Base.IOsobaOdpovedna {
        public string EmailValue { get; set; }
        public string JmenoValue { get; set; }
        public string TelefonValue { get; set; }
    }
}
