/*
 * Defines the XML-serializable response for the AisvOdhlasId operation. The response extends the
 * shared abstract response and nests its data response inside an AisvOdpoved wrapper element.
 */
using System;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.AisvOdhlasId
{
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAisvOdhlasId:v1")]
    public class AisvOdhlasIdResponseType : IszrOdpovedAbstractType
    {
        public AisvOdhlasIdResponseTypeAisvOdpoved AisvOdpoved { get; set; }
    }

    /// <summary>
    /// AnonymousType makes this class an inline element type with no named schema type, so it is
    /// only reached through the AisvOdpoved property.
    /// </summary>
    [Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrAisvOdhlasId:v1")]
    public class AisvOdhlasIdResponseTypeAisvOdpoved
    {
        public AisvOdhlasIdDataResponseType AisvOdhlasIdDataResponse { get; set; }
    }
}
