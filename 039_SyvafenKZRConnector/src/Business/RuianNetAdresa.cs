/*
 * Defines three types. RuianNetAdresa is one address point keyed by the int AdresniMistoKod,
 * holding names of its parts, CisloDomovni and CisloOrientacni values, PSC, dates and VO fields.
 * RuianNetAdresaSeznam is an answer with a Status, an optional DatumAktualVo and a list of
 * addresses. RuianNetAdresaSeznamAktual adds DatumAktual to that answer. Each Status reads
 * enStav.OK until set otherwise. The internal SeznamIdAdresniMista projects the list to its codes
 * for code inside this assembly.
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
    /// Mapovaci trida NetIszrAdresniMisto RuianAdresa
    /// </summary>
    public class RuianNetAdresa
    {
        [DataMember]
        public Int32 AdresniMistoKod { get; set; }
        [DataMember]
        public Decimal? BudovaId { get; set; }
        [DataMember]
        public string CastObceNazev { get; set; }
        /// <summary>
        /// CisloDomovni is a non-nullable Int16, so it reads 0 when unset. CisloOrientacni is split
        /// into the nullable Int16 CisloOrientacniHodnota and the string CisloOrientacniPismeno.
        /// </summary>
        [DataMember]
        public Int16 CisloDomovni { get; set; }
        [DataMember]
        public Int16? CisloOrientacniHodnota { get; set; }
        [DataMember]
        public string CisloOrientacniPismeno { get; set; }
        [DataMember]
        public DateTime? DatumAktualizace { get; set; }
        [DataMember]
        public DateTime? DatumOvereni { get; set; }
        [DataMember]
        public string MOMCNazev { get; set; }
        [DataMember]
        public string ObecNazev { get; set; }
        [DataMember]
        public string OkresNazev { get; set; }
        [DataMember]
        public string PostaNazev { get; set; }
        [DataMember]
        public int? PSC { get; set; }
        /// <summary>
        /// Nullable, so a missing type reads as null rather than the enum's default member.
        /// </summary>
        [DataMember]
        public EnTypCislaDomovniho? TypCislaDomovniho { get; set; }

        [DataMember]
        public string UliceNazev { get; set; }
        [DataMember]
        public int? VOKod { get; set; }
        [DataMember]
        public int? VOCislo { get; set; }
        [DataMember]
        public DateTime? VoDatumPlatnostOd { get; set; }
        [DataMember]
        public DateTime? VoDatumPlatnostDo { get; set; }
        [DataMember]
        public DateTime? VoDatumAktualizace { get; set; }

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
    }

    [DataContract]
    public class RuianNetAdresaSeznam
    {
        private Status _status;
        [DataMember]
        public DateTime? DatumAktualVo { get; set; }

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


        private List<RuianNetAdresa> _seznam;
        List<int> seznamIdAdresniMista;

        [DataMember]
        public List<RuianNetAdresa> SeznamAdres
        {
            get { return _seznam ?? (_seznam = new List<RuianNetAdresa>()); }
        }

        /// <summary>
        /// Builds a new list on every read by copying the AdresniMistoKod of each address in
        /// SeznamAdres, in order and keeping duplicates. For example, codes 10, 20, 10 give [10,
        /// 20, 10], and an empty SeznamAdres gives an empty list. The result is also stored in the
        /// field, replacing the previous list, and it is not a data member.
        /// </summary>
        internal List<int> SeznamIdAdresniMista
        {
             get { 
                seznamIdAdresniMista = new List<int>();
                foreach (RuianNetAdresa ad in SeznamAdres)
                {
                    seznamIdAdresniMista.Add(ad.AdresniMistoKod);
                }
                return seznamIdAdresniMista;
            }
        }

        public RuianNetAdresaSeznam()
        {
            _seznam = new List<RuianNetAdresa>();
        }
    }

    /// <summary>
    /// Inherits the Status, DatumAktualVo and SeznamAdres members and adds only DatumAktual.
    /// </summary>
    [DataContract]
    public class RuianNetAdresaSeznamAktual : RuianNetAdresaSeznam
    {
        [DataMember]
        public DateTime? DatumAktual { get; set; }
    }
}
