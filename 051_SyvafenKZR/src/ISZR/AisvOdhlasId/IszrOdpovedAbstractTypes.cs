/*
 * Declares abstract XML response bases in the IszrAbstract namespace. Each extends
 * IszrOdpovedAbstractType with a different payload: a SeznamPrvku array, MapaAifo with
 * SeznamIdAdres, SeznamIdAdres alone, or MapaAifo alone.
 */
using System;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.AisvOdhlasId
{
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract class IszrOdpovedPrvekAbstractType : IszrOdpovedAbstractType
    {
        /// <summary>
        /// SeznamPrvku is written as a wrapper element with one OdkazRuian child per entry, in the
        /// RegTypy namespace rather than the class's own namespace. Null entries are not written as
        /// xsi:nil elements.
        /// </summary>
        [XmlArrayItem("OdkazRuian", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
        public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku { get; set; }
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract class IszrOdpovedAifoIdAdrAbstractType : IszrOdpovedAbstractType
    {
        public MapaAifoType MapaAifo { get; set; }

        public SeznamIdAdresType SeznamIdAdres { get; set; }
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract class IszrOdpovedIdAdrAbstractType : IszrOdpovedAbstractType
    {
        public SeznamIdAdresType SeznamIdAdres { get; set; }
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract class IszrOdpovedAifoAbstractType : IszrOdpovedAbstractType
    {
        public MapaAifoType MapaAifo { get; set; }
    }
}
