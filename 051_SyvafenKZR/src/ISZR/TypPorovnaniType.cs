using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR
{
    /// <summary>Způsob porovnání údajů v dotazech podle údajů (ROB, AISEO).</summary>
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypPorovnaniType
    {
        ascii,
    }
}
