using System;
using System.Xml.Serialization;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
{
using System.Xml.Serialization;

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public class VykazUcetStatniZaverecnyHlavickaType : VykazHlavickaType
{
    private OsobaOdpovednaType osobaVyplnujiciField;

    private OsobaOdpovednaType osobaKontrolujiciField;

    /// <summary>
	/// Vrací osobu za vyplnění ÚSC.
	/// </summary>
	public override IOsobaOdpovedna GetOsobaVyplnujici()
	{
		return OsobaVyplnujici;
	}


    /// <summary>
    /// Nastaví osobu za vyplnění ÚSC.
    /// </summary>
    /// <param name="jmeno">Jméno a příjmení osoby.</param>
    /// <param name="email">E-mailová adresa osoby.</param>
    /// <param name="telefon">Telefon osoby.</param>
    public override void SetOsobaVyplnujici(string jmeno, string email, string telefon)
    {
        if (OsobaVyplnujici == null)
        	OsobaVyplnujici = new OsobaOdpovednaType();

        OsobaVyplnujici.JmenoValue = jmeno;
		if(!string.IsNullOrWhiteSpace(email))
			OsobaVyplnujici.EmailValue = email;
        OsobaVyplnujici.TelefonValue = telefon;
    }


    /// <summary>
    /// Vrací osobu za kontrolu ÚSC.
    /// </summary>
    public override IOsobaOdpovedna GetOsobaKontrolujici()
    {
        return OsobaKontrolujici;
    }


    /// <summary>
    /// Nastaví osobu za kontrolu ÚSC.
    /// </summary>
    /// <param name="jmeno">Jméno a příjmení osoby.</param>
    /// <param name="email">E-mailová adresa osoby.</param>
    /// <param name="telefon">Telefon osoby.</param>
    public override void SetOsobaKontrolujici(string jmeno, string email, string telefon)
    {
        if (OsobaKontrolujici == null)
        	OsobaKontrolujici = new OsobaOdpovednaType();

        OsobaKontrolujici.JmenoValue = jmeno;
		if(!string.IsNullOrWhiteSpace(email))
			OsobaKontrolujici.EmailValue = email;
        OsobaKontrolujici.TelefonValue = telefon;
    }

    public OsobaOdpovednaType OsobaVyplnujici {
        get {
            return this.osobaVyplnujiciField;
        }
        set {
            this.osobaVyplnujiciField = value;
        }
    }

    public OsobaOdpovednaType OsobaKontrolujici {
        get {
            return this.osobaKontrolujiciField;
        }
        set {
            this.osobaKontrolujiciField = value;
        }
    }
}
}
