/*
 * Pairs the string MyString with a Status, and the Status getter never hands back null: on a read
 * with no Status stored it creates one, sets Stav to enStav.OK and keeps it, so an untouched
 * answer reads as OK.
 */
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrString IszrOsobaNekontrolovane
    /// </summary>
    public class IszrString
    {
        private Status _status;
        [DataMember]
        public string MyString { get; set; }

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
}
