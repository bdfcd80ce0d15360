/*
 * Defines RobNetOsoba and RobNETOsobaSeznam. RobNetOsoba is a flat data contract for one person
 * keyed by the Aifo Guid. It holds names, birth and death data, citizenship, documents, data-box
 * fields, addresses as RuianNetAdresa objects or as text, contact data and certificates, and many
 * of these have a companion string whose name ends in Stav. RobNETOsobaSeznam is an answer holding
 * a Status and a list of such persons. Both types default their Status to enStav.OK on first read.
 * The class only stores values: it checks no field and links no value to its Stav companion.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrRobOsoba IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RobNetOsoba
    {

        [DataMember]
        public Guid Aifo { get; set; }

        [DataMember]
        public string Jmeno { get; set; }

        [DataMember]
        public string Prijmeni { get; set; }

        /// <summary>
        /// NarozeniDatum is a plain DateTime, so when it is not set it holds default(DateTime),
        /// 0001-01-01. The nullable UmrtiDatum and UmrtiDatumPmRozhodnuti use null for no value
        /// instead.
        /// </summary>
        [DataMember]
        public DateTime NarozeniDatum { get; set; }

        [DataMember]
        public string NarozeniMistoText { get; set; }

        [DataMember]
        public string NarozeniOkresText { get; set; }

        [DataMember]
        public string NarozeniStatText { get; set; }

        [DataMember]
        public DateTime? UmrtiDatum { get; set; }

        [DataMember]
        public string UmrtiMistoText { get; set; }

        [DataMember]
        public string UmrtiOkresText { get; set; }

        [DataMember]
        public string UmrtiStatText { get; set; }

        [DataMember]
        public DateTime? UmrtiDatumPmRozhodnuti { get; set; }

        [DataMember]
        public string StatniObcanstvi { get; set; }

        /// <summary>
        /// Unlike the Seznam lists, DokladColObj and CertifikatColObj are settable and start as
        /// null, so a reader has to check for null before iterating.
        /// </summary>
        [DataMember]
        public List<RobNetDoklad> DokladColObj { get; set; }

        [DataMember]
        public string Idds { get; set; }

        [DataMember]
        public string TypNazevDs { get; set; }

        [DataMember]
        public string DorucovaciAdresaText { get; set; }

        /// <summary>
        /// Both address objects are separate RuianNetAdresa instances that may be null. The text
        /// member DorucovaciAdresaText is not derived from DorucovaciAdresaObj here.
        /// </summary>
        [DataMember]
        public RuianNetAdresa TrvalyPobytObj { get; set; }

        [DataMember]
        public RuianNetAdresa DorucovaciAdresaObj { get; set; }

        [DataMember]
        public DateTime? DatumAktualizace { get; set; }

        [DataMember]
        public DateTime? DatumOvereni { get; set; }

        /// <summary>
        /// Zpusobilost is nullable, so null means no value was set, which is distinct from 0.
        /// </summary>
        [DataMember]
        public int? Zpusobilost { get; set; }

        [DataMember]
        public string DorucovaciAdresaPostovniPrihradka { get; set; }
        [DataMember]
        public string DorucovaciAdresaDodavaciSchranka { get; set; }

        /// <summary>
        /// Each member ending in Stav is a free string. The class sets none of them and does not
        /// tie one to the value it sits beside, so whatever fills the object decides their
        /// contents.
        /// </summary>
        [DataMember]
        public string AifoStav { get; set; }
        [DataMember]
        public string JmenoStav { get; set; }
        [DataMember]
        public string PrijmeniStav { get; set; }
        [DataMember]
        public string NarozeniDatumStav { get; set; }
        [DataMember]
        public string NarozeniMistoTextStav { get; set; }
        [DataMember]
        public string UmrtiDatumStav { get; set; }
        [DataMember]
        public string UmrtiMistoTextStav { get; set; }
        [DataMember]
        public string UmrtiDatumPmRozhodnutiStav { get; set; }
        [DataMember]
        public string StatniObcanstviStav { get; set; }
        [DataMember]
        public string DokladyCislaStav { get; set; }
        [DataMember]
        public string IddsStav { get; set; }
        [DataMember]
        public string TrvalyPobytStav { get; set; }
        [DataMember]
        public string DorucovaciAdresaStav { get; set; }

        [DataMember]
        public DateTime? DatumZmenyTrvalyPobyt { get; set; }

        /// <summary>
        /// JeAdresaUradu is a plain bool and reads false unless set.
        /// </summary>
        [DataMember]
        public bool JeAdresaUradu { get; set; }

        [DataMember]
        public string RodnePrijmeni { get; set; }
        [DataMember]
        public string Pohlavi { get; set; }
        [DataMember]
        public string RodinnyStavPartnerstvi { get; set; }
        [DataMember]
        public string OmezeniSvepravnosti { get; set; }
        [DataMember]
        public string Email { get; set; }
        [DataMember]
        public string Telefon { get; set; }
        [DataMember]
        public List<RobNetCertifikat> CertifikatColObj { get; set; }
        [DataMember]
        public string RodnePrijmeniStav { get; set; }
        [DataMember]
        public string PohlaviStav { get; set; }
        [DataMember]
        public string RodinnyStavPartnerstviStav { get; set; }
        [DataMember]
        public string OmezeniSvepravnostiStav { get; set; }
        [DataMember]
        public string EmailStav { get; set; }
        [DataMember]
        public string TelefonStav { get; set; }
        [DataMember]
        public string CertifikatyStav { get; set; }


        private Status _status;
        [DataMember]
        public Status Status
        {
            // Lazily creates and keeps a Status with Stav = enStav.OK, so the person reads OK
            // unless another Status is assigned. Assigning null brings back a new OK Status on the
            // next read.
            get
            {
                if (_status == null)
                {
                    _status = new Status();
                    _status.Stav = enStav.OK;
                }
                return _status;
            }

            set { _status = value; }
        }
    }

    [DataContract]
    public class RobNETOsobaSeznam
    {
        private Status _status;
        [DataMember]
        public Status Status
        {
            get
            {
                if (_status == null)
                {
                    _status = new Status();
                    _status.Stav = enStav.OK;
                }
                return _status;
            }

            set { _status = value; }
        }

        private List<RobNetOsoba> _seznamOsob;

        [DataMember]
        public List<RobNetOsoba> SeznamOsob
        {
            // Never returns null: when the list field is unset, as for an object made without
            // running the constructor, the getter creates and stores an empty list.
            get { return _seznamOsob ?? (_seznamOsob = new List<RobNetOsoba>());}
        }

        public RobNETOsobaSeznam()
        {
            _seznamOsob = new List<RobNetOsoba>();
        }
    }
}
