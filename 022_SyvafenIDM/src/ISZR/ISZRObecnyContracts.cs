namespace Syvafen.IDM.ISZR
{
    using System;
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;


    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [XmlType(AnonymousType=true, Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum SystemTypeRegistr {
        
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
        ORG,
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekKodType {
        
        /// <remarks/>
        OK,
        
        /// <remarks/>
        CHYBA,
        
        /// <remarks/>
        VAROVANI,
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum StavType {
        
        /// <remarks/>
        spravny,
        
        /// <remarks/>
        nespravny,
        
        /// <remarks/>
        nedefinovany,
        
        /// <remarks/>
        nespravnyTvar,

        // Names used by the KZR library (051) and its service (039); not written to XML.
        [XmlIgnore] OK = spravny,
        [XmlIgnore] A = spravny,
        [XmlIgnore] Item = spravny,
        [XmlIgnore] Item1 = nespravny,
        [XmlIgnore] Item2 = nedefinovany,
        [XmlIgnore] Item3 = nespravnyTvar,
        [XmlIgnore] Error = nespravny,
        [XmlIgnore] VDatech = nedefinovany,
        [XmlIgnore] Nedostupny = nedefinovany,
        [XmlIgnore] RefAgModul = nedefinovany,
    }    

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekSubKodType {
        
        /// <remarks/>
        [XmlEnum("PREKROCEN CAS")]
        PREKROCENCAS,
        
        /// <remarks/>
        [XmlEnum("PREKROCEN SEZNAM")]
        PREKROCENSEZNAM,
        
        /// <remarks/>
        [XmlEnum("NENI OPRAVNENI EGON")]
        NENIOPRAVNENIEGON,
        
        /// <remarks/>
        [XmlEnum("NENI OPRAVNENI")]
        NENIOPRAVNENI,
        
        /// <remarks/>
        [XmlEnum("AIFO NEEXISTUJE")]
        AIFONEEXISTUJE,
        
        /// <remarks/>
        [XmlEnum("AIFO ZRUSENO")]
        AIFOZRUSENO,
        
        /// <remarks/>
        [XmlEnum("ZIFO ZRUSENO")]
        ZIFOZRUSENO,
        
        /// <remarks/>
        [XmlEnum("ADRESA NEEXISTUJE")]
        ADRESANEEXISTUJE,
        
        /// <remarks/>
        [XmlEnum("ADRESA SMAZANA")]
        ADRESASMAZANA,
        
        /// <remarks/>
        [XmlEnum("JENOM ASYNC")]
        JENOMASYNC,
        
        /// <remarks/>
        [XmlEnum("MIMO PORADI")]
        MIMOPORADI,
        
        /// <remarks/>
        [XmlEnum("NEPLATNY CAS")]
        NEPLATNYCAS,
        
        /// <remarks/>
        [XmlEnum("STARSI VERZE")]
        STARSIVERZE,
        
        /// <remarks/>
        [XmlEnum("NEPLATNA VERZE")]
        NEPLATNAVERZE,
        
        /// <remarks/>
        [XmlEnum("DUPLICITNI ZADOST")]
        DUPLICITNIZADOST,
        
        /// <remarks/>
        [XmlEnum("NENI IMPLEMENTOVANO")]
        NENIIMPLEMENTOVANO,
        
        /// <remarks/>
        [XmlEnum("NENI K DISPOZICI")]
        NENIKDISPOZICI,
        
        /// <remarks/>
        NENALEZENO,
        
        /// <remarks/>
        [XmlEnum("PROBIHA ZPRACOVANI")]
        PROBIHAZPRACOVANI,
        
        /// <remarks/>
        [XmlEnum("NEVALIDNI DATA")]
        NEVALIDNIDATA,
        
        /// <remarks/>
        [XmlEnum("NEVALIDNI ZADOST")]
        NEVALIDNIZADOST,
        
        /// <remarks/>
        [XmlEnum("APLIKACNI CHYBA")]
        APLIKACNICHYBA,

        /// <remarks/>
        [XmlEnum("CHYBA VOLANI REGISTRU")]
        CHYBAVOLANIREGISTRU,

        /// <remarks/>
        [XmlEnum("CHYBA VOLANI AIS")]
        CHYBAVOLANIAIS,

        /// <remarks/>
        [XmlEnum("SPECIFIKACE V POPISU")]
        SPECIFIKACEVPOPISU,

        /// <remarks/>
        ISZR_VSK_16,
        // Names used by the KZR service (039) for the same subcode; not written to XML.
        [XmlIgnore] Item16 = ISZR_VSK_16,
        [XmlIgnore] KOD_CHYBY_AGENDA_OSTATNI = ISZR_VSK_16,
    }


}
