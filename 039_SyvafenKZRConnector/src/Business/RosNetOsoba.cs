/*
 * Defines RosNetOsoba and RosNetOsobaSeznam. RosNetOsoba is a data contract for one subject keyed
 * by the int Ico. It holds TypOsoby, optional PravniFormaKod and PravniStavKod, two dates, lists
 * of statutory bodies, data boxes, premises and agenda entries, one RosNetPodnikatel, and string
 * members ending in Stav. RosNetOsobaSeznam is an answer with a Status and a list of such
 * subjects. Both Status properties read as enStav.OK until set otherwise.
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
    /// Mapovaci trida NetIszrRosOsoba IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RosNetOsoba
    {

        /// <summary>
        /// Ico and TypOsoby are non-nullable ints, so an unset value reads 0, while PravniFormaKod
        /// and PravniStavKod read null.
        /// </summary>
        [DataMember]
        public int Ico { get; set; }

        [DataMember]
        public int TypOsoby { get; set; }

        [DataMember]
        public int? PravniFormaKod { get; set; }

        [DataMember]
        public int? PravniStavKod { get; set; }

        [DataMember]
        public DateTime? DatumAktualizace { get; set; }

        [DataMember]
        public DateTime? DatumOvereni { get; set; }

        /// <summary>
        /// The four lists and PodnikatelObj have setters and no default, so each may be null, not
        /// just empty.
        /// </summary>
        [DataMember]
        public List<RosNetStatutarniOrgan> StatutarniOrganColObj { get; set; }

        [DataMember]
        public List<RosNetDatovaSchranka> DatovaSchrankaColObj { get; set; }

        [DataMember]
        public List<RosNetProvozovna> ProvozovnaColObj { get; set; }
        [DataMember]
        public RosNetPodnikatel PodnikatelObj { get; set; }
        [DataMember]
        public List<RosNetOsobaAgendy> OsobaAgendyColObj { get; set; }
        /// <summary>
        /// These are plain strings that the class never fills or checks.
        /// </summary>
        [DataMember]
        public string DatovaSchrankaStav { get; set; }
        [DataMember]
        public string PravniFormaStav { get; set; }
        [DataMember]
        public string PravniStavStav { get; set; }
        [DataMember]
        public string TypOsobyStav { get; set; }
        [DataMember]
        public string ProvozovnyStav { get; set; }
        [DataMember]
        public string StatutarniOrganyStav { get; set; }
        [DataMember]
        public string PodnikatelStav { get; set; }
        [DataMember]
        public string IcoStav { get; set; }

        private Status _status;
        [DataMember]
        public Status Status
        {
            // The Status is created on the first read when none is stored, and then kept.
            // Assigning null makes the next read create a new OK Status.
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
    public class RosNetOsobaSeznam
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

        private List<RosNetOsoba> _seznamOsob;

        [DataMember]
        public List<RosNetOsoba> SeznamOsob
        {
            // Reads as an empty list rather than null, even when the constructor did not run.
            get { return _seznamOsob ?? (_seznamOsob = new List<RosNetOsoba>());}
        }

        public RosNetOsobaSeznam()
        {
            _seznamOsob = new List<RosNetOsoba>();
        }
    }
}
