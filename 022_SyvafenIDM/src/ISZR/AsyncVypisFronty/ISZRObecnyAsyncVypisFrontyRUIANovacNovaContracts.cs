namespace Syvafen.IDM.ISZR.AsyncVypisFronty
{
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;
    using System;

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public delegate void IszrAsyncVypisFrontyCompletedEventHandler(object sender, IszrAsyncVypisFrontyCompletedEventArgs e);

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum StavOvereniPrvkuRuianType
    {
        /// <remarks/>
        existuje,
        /// <remarks/>
        nenalezen,
        /// <remarks/>
        zrusen
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekKodType
    {
        /// <remarks/>
        OK,
        /// <remarks/>
        CHYBA,
        /// <remarks/>
        VAROVANI
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum SystemTypeRegistr
    {
        /// <remarks/>
        ISZR,
        /// <remarks/>
        RPP,
        /// <remarks/>
        ROB,
        /// <remarks/>
        ROS,
        /// <remarks/>
        RUIAN,
        /// <remarks/>
        ORG
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum PrevodAifoStatusType
    {
        /// <remarks/>
        AifoZdrojNenalezeno,
        /// <remarks/>
        AifoZdrojNeplatne,
        /// <remarks/>
        AifoCilNeexistuje,
        /// <remarks/>
        AifoCilNeplatne
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypAdresniLokalityType
    {
        /// <remarks/>
        OB,
        /// <remarks/>
        MP
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.4084.0")]
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypPrvkuRuianType
    {

        /// <remarks/>
        PA,

        /// <remarks/>
        SO,

        /// <remarks/>
        AD
    }
}
