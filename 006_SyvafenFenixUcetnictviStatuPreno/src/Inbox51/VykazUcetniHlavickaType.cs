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
public class VykazUcetniHlavickaType : VykazHlavickaType
{
    private OsobaKontaktniType osobaKontaktniField;

    /// <summary>
	/// Vrací osobu pro věcné informace ke zprávě.
	/// </summary>
	public override IOsobaKontaktni GetOsobaKontaktni()
	{
		return OsobaKontaktni;
	}


    /// <summary>
    /// Nastaví osobu pro věcné informace ke zprávě.
    /// </summary>
    /// <param name="jmeno">Jméno a příjmení osoby.</param>
    /// <param name="email">E-mailová adresa osoby.</param>
    /// <param name="telefon">Telefon osoby.</param>
    public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
    {
        if (OsobaKontaktni == null)
        {
            OsobaKontaktni = new OsobaKontaktniType();
        }

        OsobaKontaktni.JmenoValue = jmeno;
        OsobaKontaktni.EmailValue = email;
        OsobaKontaktni.TelefonValue = telefon;
    }


    public OsobaKontaktniType OsobaKontaktni {
        get {
            return this.osobaKontaktniField;
        }
        set {
            this.osobaKontaktniField = value;
        }
    }
}
}
