/*
 * Business object for one user setting, holding a login, application, item name and value. Like
 * CPohRezervaceDokum, it is built on a CSauUzivNastData record whose PoleDbHodnot cells the
 * properties read and write by enUdaj position. Setters that change a value update mDbStav, and
 * UlozitSe writes the record according to that state. NaplnitSeUzivNastavenim reads one value by
 * loading matching settings through CSauUzivNastSez.
 */
using System;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Spol;
using Syvafen.Fenix.Pohl.Data;

namespace Syvafen.Fenix.Pohl.Pohledavky
{
    /// <summary>
    /// třída pro nastavení uživatelských parametrů
    /// </summary>
    class CSauUzivNast
    {
        #region vnitrni promenne

        private CSauUzivNastData mDataObj = null;
        private enStavDbObjektu mDbStav;

        /// <summary>
        /// Prázdný konstruktor
        /// </summary>
        public CSauUzivNast()
        {
            // Unlike CPohRezervaceDokum, a new object starts as Puvodni, the same state as a
            // loaded one; what a later change turns it into is decided by
            // Funkce.ZmenitDbStavPriZmeneObjektu.
            this.mDataObj = null;
            this.mDbStav = enStavDbObjektu.Puvodni;
        }

        /// <summary>
        /// konstruktor
        /// </summary>
        /// <param name="aData"></param>
        internal CSauUzivNast(CSauUzivNastData aData)
        {
            this.mDataObj = aData;
            this.mDbStav = enStavDbObjektu.Puvodni;
        }

        /// <summary>
        /// Creates an empty record on first access, so a new object can be filled through its
        /// setters.
        /// </summary>
        private Data.CSauUzivNastData DataObj
        {
            get
            {
                if (this.mDataObj == null)
                {
                    this.mDataObj = new CSauUzivNastData();
                }

                return this.mDataObj;
            }
        }


        #endregion vnitrni promenne

        #region vlastnosti

        public int id_nastaveni
        {
            get { return ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.id_nastaveni)).Hodnota; }
            set
            {
                // Reads the current value first, so assigning an equal value does not touch the
                // state.
                if (value != this.id_nastaveni)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.id_nastaveni)).Hodnota = value;
            }
        }

        public int id_login
        {
            get { return ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.id_login)).Hodnota; }
            set
            {
                if (value != this.id_login)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.id_login)).Hodnota = value;
            }
        }

        public Int16 id_apl
        {
            get { return ((CDbHodnotaInt16)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.id_apl)).Hodnota; }
            set
            {
                if (value != this.id_apl)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaInt16)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.id_apl)).Hodnota = value;
            }
        }

        public string nazev_polozky
        {
            get { return ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.nazev_polozky)).Hodnota; }
            set
            {
                if (value != this.nazev_polozky)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.nazev_polozky)).Hodnota = value;
            }
        }

        public string hodnota_polozky
        {
            get { return ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.hodnota_polozky)).Hodnota; }
            set
            {
                if (value != this.hodnota_polozky)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)CSauUzivNastData.enUdaj.hodnota_polozky)).Hodnota = value;
            }
        }

        #endregion vlastnosti

        #region metody
        /// <summary>
        /// Only marks the state; the row is written according to it at the next UlozitSe.
        /// </summary>
        public void NastavitStavKeSmazani()
        {
            Funkce.NastavitStavKeSmazani(ref this.mDbStav);
        }

        public void UlozitSe(CDbServer aDbServer)
        {
            // The state goes by ref, so the write can update it.
            aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CSauUzivNastData.PopisDbHodnot, ref mDbStav, true);
        }

        /// <summary>
        /// Nactení hodnoty UzivatelNastaveni, dle jmena polozky
        /// </summary>
        /// <param name="aIdLogin"></param>
        /// <param name="aIdAplikace"></param>
        /// <param name="aNazavPolozky"></param>
        /// <param name="aDbServer"></param>
        /// <returns></returns>
        public string NaplnitSeUzivNastavenim(int aIdLogin, short aIdAplikace, string aNazavPolozky, ref CDbServer aDbServer)
        {
            CSauUzivNastSez lSauUzivNastSez = new CSauUzivNastSez();
            // The collection keeps only rows whose trimmed name equals aNazavPolozky exactly, so
            // letter case and surrounding spaces in the argument matter.
            lSauUzivNastSez.NaplnitSeUzivNastavenim(aIdLogin, aIdAplikace, aNazavPolozky, ref aDbServer);

            // Exactly one match is required: no match and several matches both give string.Empty,
            // e.g. two rows with the same name return an empty string, as does a stored empty
            // value.
            if (lSauUzivNastSez.Count == 1)
            {
                // The value is returned as stored, without the trimming applied to the name.
                return lSauUzivNastSez[0].hodnota_polozky;
            }

            return string.Empty;
        }
        #endregion metody

    }
}
