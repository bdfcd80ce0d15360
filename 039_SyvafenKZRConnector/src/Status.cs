/*
 * Result object returned by connector methods, exposing a description, the enStav value and its
 * numeric code as data-contract members.
 */
using System.Runtime.Serialization;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// Výsledek, vracený metodu
    /// </summary>
    [DataContract]
    public class Status
    {
        
        [DataMember]        
        public string PopisStavu
        {
            get;
            set;
        }

        [DataMember]        
        public enStav Stav
        {
            get;
            set;
        }

        [DataMember]        
        public int KodStav
        {
            // Mirrors Stav as its integer value. The empty setter discards incoming values, so
            // deserializing KodStav never changes Stav.
            get { return (int)Stav; }
            set { }
        }

        /// <summary>
        /// Konstruktor třídy.
        /// </summary>
        internal Status() 
        {
            // The description starts empty instead of null.
            PopisStavu = "";
        }        
    }
}
