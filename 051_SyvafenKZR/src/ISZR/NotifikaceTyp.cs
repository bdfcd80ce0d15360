namespace Syvafen.KZR.ISZR {
    using System.Xml.Serialization;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum VysledekSubKodRobType {
        
        [System.Xml.Serialization.XmlEnumAttribute("CHYBA MAPA ADRES")]
        CHYBAMAPAADRES,
        
        [System.Xml.Serialization.XmlEnumAttribute("CHYBA MAPA AIFO")]
        CHYBAMAPAAIFO,
        
        [System.Xml.Serialization.XmlEnumAttribute("CHYBA ROZSAHU")]
        CHYBAROZSAHU,
        
        [System.Xml.Serialization.XmlEnumAttribute("CHYBA TYPU")]
        CHYBATYPU,
        
        [System.Xml.Serialization.XmlEnumAttribute("NEVALIDNI DATA")]
        NEVALIDNIDATA,
        
        [System.Xml.Serialization.XmlEnumAttribute("NEVALIDNI ZADOST")]
        NEVALIDNIZADOST,
        
        [System.Xml.Serialization.XmlEnumAttribute("OBECNA CHYBA SLUZBY")]
        OBECNACHYBASLUZBY,
        
        [System.Xml.Serialization.XmlEnumAttribute("PREKROCEN POCET")]
        PREKROCENPOCET,
        
        [System.Xml.Serialization.XmlEnumAttribute("NEPOVOLENA KOMBINACE")]
        NEPOVOLENAKOMBINACE,
        
        [System.Xml.Serialization.XmlEnumAttribute("NEPOVOLENY PARAMETR")]
        NEPOVOLENYPARAMETR,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZAZNAM NENALEZEN")]
        ZAZNAMNENALEZEN,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENI OPRAVNENI")]
        NENIOPRAVNENI,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENI K DISPOZICI")]
        NENIKDISPOZICI,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENI IMPLEMENTOVANO")]
        NENIIMPLEMENTOVANO,
        
        [System.Xml.Serialization.XmlEnumAttribute("PARCIALNI ZAZNAM NEOVEREN")]
        PARCIALNIZAZNAMNEOVEREN,
        
        [System.Xml.Serialization.XmlEnumAttribute("PARCIALNI ZAZNAM NENALEZEN")]
        PARCIALNIZAZNAMNENALEZEN,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum TypDorucovaciAdresyType {
        
        adresaCrOdkaz,
        
        adresaCrOdkazProstrednik,
        
        adresaCrText,
        
        adresaSvet,
        
        adresaPostovniPrihradky,

        // Code-list codes of the address types that the KZR service (039) reads from ROB replies.
        B00144,

        B00146,

        B00176,

        B00177,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum OmezeniSvepravnostiType {
        
        ano,
        
        ne,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum PohlaviType {
        
        muz,
        
        zena,
        
        neurceno,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum RodinnyStavPartnerstviType {
        
        [System.Xml.Serialization.XmlEnumAttribute("SVOBODNY/SVOBODNA")]
        SVOBODNYSVOBODNA,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZENATY/VDANA")]
        ZENATYVDANA,
        
        [System.Xml.Serialization.XmlEnumAttribute("ROZVEDENY/ROZVEDENA")]
        ROZVEDENYROZVEDENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZANIKLE MANZELSTVI")]
        ZANIKLEMANZELSTVI,
        
        [System.Xml.Serialization.XmlEnumAttribute("VDOVEC/VDOVA")]
        VDOVECVDOVA,
        
        [System.Xml.Serialization.XmlEnumAttribute("REGISTROVANE PARTNERSTVI")]
        PARTNERSTVI,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZANIKLE REGISTROVANE PARTNERSTVI ROZHODNUTIM")]
        ZANIKLEPARTNERSTVIROZHODNUTIM,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZANIKLE REGISTROVANE PARTNERSTVI")]
        ZANIKLEPARTNERSTVI,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZANIKLE REGISTROVANE PARTNERSTVI SMRTI")]
        ZANIKLEPARTNERSTVISMRTI,
        
        [System.Xml.Serialization.XmlEnumAttribute("ODLOUCENY/ODLOUCENA")]
        ODLOUCENYODLOUCENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("PARTNERSTVI")]
        B,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZANIKLE PARTNERSTVI")]
        C,
    }
}
