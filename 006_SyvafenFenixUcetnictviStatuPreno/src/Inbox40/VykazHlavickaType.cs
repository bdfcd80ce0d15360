/*
 * Base header of a statement, serialized in the StatementTypes namespace. It holds the subject's
 * identifier, a chapter, two dates, a financial amount order and a currency, each as a wrapper
 * object. Each wrapper is paired with a string or DateTime property marked XmlIgnore that reads
 * and writes the wrapper's Value. The string pairs remove their wrapper when given null. The date
 * pairs fall back to the current time when their wrapper is missing. Contact and responsible
 * person accessors default to returning null and ignoring writes, and the two registered
 * subclasses override the contact person pair.
 */
using System;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    public class VykazHlavickaType : IVykazHlavicka,
        IVykazHlavickaOsobaKontaktni,
        IVykazHlavickaOsobaOdpovedna,
        IVykazHlavickaOsobaKontaktniRozpocet
    {
        private SubjektICOType subjektICOField;

        private KapitolaType1 kapitolaField;

        private DatumSestaveniType datumSestaveniField;

        private DatumVykazType datumVykazField;

        private FinancniCastkaRadType financniCastkaRadField;

        private MenaKodVycetType financniCastkaMenaField;

        #region Metody s výchozí implementací

        /// <inheritdoc />
        public virtual IOsobaKontaktni GetOsobaKontaktni()
        {
            // The base header stores no contact person. VykazKonsolidacniHlavickaType and
            // VykazUcetniHlavickaType override this method and SetOsobaKontaktni to keep an
            // OsobaKontaktniType.
            return null;
        }

        /// <inheritdoc />
        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
        }

        /// <inheritdoc />
        public IOsobaOdpovedna GetOsobaVyplnujici()
        {
            // Not virtual, so every header returns null here. The matching setter discards the
            // name, e-mail and phone it is given.
            return null;
        }

        /// <inheritdoc />
        public void SetOsobaVyplnujici(string jmeno, string email, string telefon)
        {
        }

        /// <inheritdoc />
        public IOsobaOdpovedna GetOsobaKontrolujici()
        {
            // Also not virtual and always null. SetOsobaKontrolujici likewise stores nothing.
            return null;
        }

        /// <inheritdoc />
        public void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {
        }

        /// <summary>
        /// Virtual, but neither subclass shown overrides it, so for those types it yields null and
        /// its setter is a no-op.
        /// </summary>
        public virtual IOsobaKontaktni GetOsobaKontaktniRozpocet()
        {
            return null;
        }

        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon)
        {
        }

        #endregion
        #region Vlastností

        /// <inheritdoc />
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public global::System.DateTime DatumSestaveniValue
        {
            get
            {
                // When the element is absent the getter does not return a stored value. Each read
                // gives DateTime.Now at that moment, so two reads can differ and nothing is
                // written to DatumSestaveni.
                if (this.DatumSestaveni != null)
                {
                    return this.DatumSestaveni.Value;
                }

                return DateTime.Now;
            }
            set
            {
                // DateTime cannot be null, so unlike the string pairs this setter always creates
                // or updates the wrapper and never removes it.
                if (this.DatumSestaveni == null)
                {
                    this.DatumSestaveni = new DatumSestaveniType();
                }

                this.DatumSestaveni.Value = value;
            }
        }

        /// <inheritdoc />
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public global::System.DateTime DatumVykazValue
        {
            get
            {
                if (this.DatumVykaz != null)
                {
                    return this.DatumVykaz.Value;
                }

                // Same fallback as DatumSestaveniValue: with no DatumVykaz element the current
                // time is returned and nothing is stored.
                return DateTime.Now;
            }
            set
            {
                if (this.DatumVykaz == null)
                {
                    this.DatumVykaz = new DatumVykazType();
                }

                this.DatumVykaz.Value = value;
            }
        }

        /// <inheritdoc />
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaMenaValue
        {
            get
            {
                return this.FinancniCastkaMena?.Value;
            }
            set
            {
                // Null clears the element instead of storing a null Value. For example, setting
                // "CZK" creates a MenaKodVycetType holding it, then setting null makes
                // FinancniCastkaMena null, so the getter returns null and the element is dropped.
                if (value != null)
                {
                    if (this.FinancniCastkaMena == null)
                    {
                        this.FinancniCastkaMena = new MenaKodVycetType();
                    }

                    this.FinancniCastkaMena.Value = value;
                }
                else
                {
                    this.FinancniCastkaMena = null;
                }
            }
        }

        /// <inheritdoc />
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaRadValue
        {
            get
            {
                return FinancniCastkaRad?.Value;
            }
            set
            {
                if (value != null)
                {
                    if (this.FinancniCastkaRad == null)
                    {
                        this.FinancniCastkaRad = new FinancniCastkaRadType();
                    }
                    this.FinancniCastkaRad.Value = value;
                }
                else
                {
                    // Same rule as the currency: null removes the FinancniCastkaRad wrapper rather
                    // than emptying it.
                    this.FinancniCastkaRad = null;
                }
            }
        }

        /// <inheritdoc />
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string KapitolaValue
        {
            get
            {
                return Kapitola?.Value;
            }
            set
            {
                if (value != null)
                {
                    if (this.Kapitola == null)
                    {
                        this.Kapitola = new KapitolaType1();
                    }

                    this.Kapitola.Value = value;
                }
                else
                {
                    // A null chapter removes the Kapitola element; a non-null value reuses an
                    // existing wrapper when there is one.
                    this.Kapitola = null;
                }
            }
        }

        /// <inheritdoc/>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string SubjektICOValue
        {
            get
            {
                return this.SubjektICO?.Value;
            }
            set
            {
                if (value != null)
                {
                    if (this.SubjektICO == null)
                    {
                        this.SubjektICO = new SubjektICOType();
                    }

                    this.SubjektICO.Value = value;
                }
                else
                {
                    // A null identifier drops SubjektICO entirely.
                    this.SubjektICO = null;
                }
            }

        }

        /// <summary>
        /// Only this element overrides the namespace, placing it in BusinessTypes:v2. The other
        /// properties stay in the class's StatementTypes namespace.
        /// </summary>
        [global::System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
        public SubjektICOType SubjektICO
        {
            get
            {
                return this.subjektICOField;
            }
            set
            {
                this.subjektICOField = value;
            }
        }

        public KapitolaType1 Kapitola
        {
            get
            {
                return this.kapitolaField;
            }
            set
            {
                this.kapitolaField = value;
            }
        }

        public DatumSestaveniType DatumSestaveni
        {
            get
            {
                return this.datumSestaveniField;
            }
            set
            {
                this.datumSestaveniField = value;
            }
        }

        public DatumVykazType DatumVykaz
        {
            get
            {
                return this.datumVykazField;
            }
            set
            {
                this.datumVykazField = value;
            }
        }

        public FinancniCastkaRadType FinancniCastkaRad
        {
            get
            {
                return this.financniCastkaRadField;
            }
            set
            {
                this.financniCastkaRadField = value;
            }
        }

        public MenaKodVycetType FinancniCastkaMena
        {
            get
            {
                return this.financniCastkaMenaField;
            }
            set
            {
                this.financniCastkaMenaField = value;
            }
        }
        #endregion
    }
}
