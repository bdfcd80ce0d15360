namespace Syvafen.KZR.ISZR.AiseoCtiAifo2 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekKodType {
        
        OK,
        
        CHYBA,
        
        VAROVANI,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum SystemTypeRegistr {
        
        ISZR,
        
        RPP,
        
        ROB,
        
        ROS,
        
        RUIAN,
        
        ORG,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:org:schemas:OrgTypy:v1")]
    public enum OrgStatusDetailType {
        
        [System.Xml.Serialization.XmlEnumAttribute("DAVKA NEPLATNA")]
        DAVKANEPLATNA,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENALEZENA ZDROJ AGENDA/AIS")]
        NENALEZENAZDROJAGENDAAIS,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENALEZENA CIL AGENDA/AIS")]
        NENALEZENACILAGENDAAIS,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENALEZENO ID ZADOSTI")]
        NENALEZENOIDZADOSTI,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZAZNAM NALEZEN")]
        ZAZNAMNALEZEN,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZAZNAM NENALEZEN")]
        ZAZNAMNENALEZEN,
        
        [System.Xml.Serialization.XmlEnumAttribute("SKUPINA NEEXISTUJE")]
        SKUPINANEEXISTUJE,
        
        [System.Xml.Serialization.XmlEnumAttribute("REGISTRACE SKUPINY NEDOKONCENA")]
        REGISTRACESKUPINYNEDOKONCENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("VNITRNI CHYBA")]
        VNITRNICHYBA,
        
        [System.Xml.Serialization.XmlEnumAttribute("PREKROCENY KOMPROMITACE")]
        PREKROCENYKOMPROMITACE,
        
        [System.Xml.Serialization.XmlEnumAttribute("NEEXISTUJI KLICE")]
        NEEXISTUJIKLICE,
        
        [System.Xml.Serialization.XmlEnumAttribute("STAV NEROZPOZNAN")]
        STAVNEROZPOZNAN,
        
        [System.Xml.Serialization.XmlEnumAttribute("CAS NESPECIFIKOVAN")]
        CASNESPECIFIKOVAN,
        
        [System.Xml.Serialization.XmlEnumAttribute("DYN NELZE AKTIVOVAT")]
        DYNNELZEAKTIVOVAT,
        
        [System.Xml.Serialization.XmlEnumAttribute("NELZE DESIFROVAT")]
        NELZEDESIFROVAT,
        
        [System.Xml.Serialization.XmlEnumAttribute("STARA KNIHOVNA")]
        STARAKNIHOVNA,
        
        [System.Xml.Serialization.XmlEnumAttribute("UPOZORNENI KNIHOVNY")]
        UPOZORNENIKNIHOVNY,
        
        [System.Xml.Serialization.XmlEnumAttribute("DYN CAS NEPLATNY")]
        DYNCASNEPLATNY,
        
        [System.Xml.Serialization.XmlEnumAttribute("KNIHOVNA NENALEZENA")]
        KNIHOVNANENALEZENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("KNIHOVNU NELZE AKTIVOVAT")]
        KNIHOVNUNELZEAKTIVOVAT,
        
        [System.Xml.Serialization.XmlEnumAttribute("POUZE SIFROVANE AIFO")]
        POUZESIFROVANEAIFO,
        
        [System.Xml.Serialization.XmlEnumAttribute("POUZE NESIFROVANE AIFO")]
        POUZENESIFROVANEAIFO,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:org:schemas:OrgTypy:v1")]
    public enum OrgAifoStatusDetailType {
        
        [System.Xml.Serialization.XmlEnumAttribute("AIFO KOMPROMITOVANO")]
        AIFOKOMPROMITOVANO,
        
        [System.Xml.Serialization.XmlEnumAttribute("AIFO ZNEPLATNENO")]
        AIFOZNEPLATNENO,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZMENA ALGORITMU AIFO")]
        ZMENAALGORITMUAIFO,
        
        [System.Xml.Serialization.XmlEnumAttribute("OSOBA SPOJENA")]
        OSOBASPOJENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("OSOBA ROZDELENA")]
        OSOBAROZDELENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("AIFO NENALEZENO")]
        AIFONENALEZENO,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum RobUdajType {
        
        AdresaPobytu,
        
        Aifo,
        
        Bok,
        
        DatovaSchranka,
        
        DatumNarozeni,
        
        DatumUmrti,
        
        DatumPravniMociUmrti,
        
        Doklad,
        
        DorucovaciAdresa,
        
        Editor,
        
        Jmeno,
        
        MistoNarozeni,
        
        MistoUmrti,
        
        Obcanstvi,
        
        VyuzitiPoskytnuti,
        
        Prijmeni,
        
        TypOsoby,
        
        Zmeny,
        
        Znepristupneni,
        
        PoskytnutiVyuziti,
        
        PoskytnutiPoskytnuti,
        
        PotlaceniZnepristupneni,
        
        ZnepristupniLog,
        
        ZmenyProDS,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum StavOvereniPrvkuRuianType {
        
        existuje,
        
        nenalezen,
        
        zrusen,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum StavType {
        
        spravny,
        
        nespravny,
        
        nedefinovany,
        
        nespravnyTvar,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum PrevodAifoStatusType {
        
        AifoZdrojNenalezeno,
        
        AifoZdrojNeplatne,
        
        AifoCilNeexistuje,
        
        AifoCilNeplatne,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum TypVyuzitiPoskytnutiType {
        
        vyuziti,
        
        poskytnuti,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypAdresniLokalityType {
        
        OB,
        
        MP,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypPrvkuRuianType {
        
        PA,
        
        SO,
        
        AD,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoTypy:v1")]
    public enum VysledekSubKodEOType {
        
        [System.Xml.Serialization.XmlEnumAttribute("RODNE CISLO NENALEZENO")]
        RODNECISLONENALEZENO,
        
        [System.Xml.Serialization.XmlEnumAttribute("SPATNA SYNTAXE RODNEHO CISLA")]
        SPATNASYNTAXERODNEHOCISLA,
        
        [System.Xml.Serialization.XmlEnumAttribute("SPECIFIKACE V POPISU")]
        SPECIFIKACEVPOPISU,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum TypDorucovaciAdresyType {
        
        adresaCrOdkaz,
        
        adresaCrOdkazProstrednik,
        
        adresaCrText,
        
        adresaSvet,
        
        adresaPostovniPrihradky,
    }
}
