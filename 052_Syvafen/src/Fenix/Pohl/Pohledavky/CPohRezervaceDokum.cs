/*
 * Business object for one document reservation, wrapping a PohRezervaceDokumData record whose
 * column values sit in PoleDbHodnot. Each property casts the cell at its enUdaj position to its
 * typed value class. A setter that changes the value first updates mDbStav through
 * Funkce.ZmenitDbStavPriZmeneObjektu. UlozitSe hands the values, the column description and that
 * state to ZapsatDoDbPodleStavu, which writes according to the state. Objects built from a data
 * record start as Puvodni, new ones as NULL.
 */
using System;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Data;
using Syvafen.Fenix.Spol;

namespace Syvafen.Fenix.Pohl.Pohledavky
{
    /// <summary>
    /// Třída rezervací dokumentů
    /// </summary>
    class CPohRezervaceDokum
    {
        #region vnitrni promenne 

        /// <summary>
        /// Stays null for a new object until DataObj is first read, which creates an empty record.
        /// </summary>
        private PohRezervaceDokumData mDataObj = null;
        /// <summary>
        /// Write state passed by ref to the Funkce helpers and to ZapsatDoDbPodleStavu, which can
        /// change it.
        /// </summary>
        private enStavDbObjektu mDbStav;

        /// <summary>
        /// prázdný konstruktor
        /// </summary>
        public CPohRezervaceDokum()
        {
            this.mDataObj = null;
            // A new reservation is not in the database yet: the first value set makes it new, and
            // saving it inserts the row.
            this.mDbStav = enStavDbObjektu.NULL;
        }

        /// <summary>
        /// konstruktor
        /// </summary>
        /// <param name="aData"></param>
        internal CPohRezervaceDokum(PohRezervaceDokumData aData)
        {
            // A loaded record starts as Puvodni, so its state only moves when a setter changes a
            // value or NastavitStavKeSmazani is called.
            this.mDataObj = aData;
            this.mDbStav = enStavDbObjektu.Puvodni;
        }

        /// <summary>
        /// Created on first access so that the properties of a new reservation can be set without
        /// supplying a record.
        /// </summary>
        private Data.PohRezervaceDokumData DataObj
        {
            get
            {
                if (this.mDataObj == null)
                {
                    this.mDataObj = new PohRezervaceDokumData();
                }

                return this.mDataObj;
            }
        } 

        #endregion vnitrni promenne 


        #region vlastnosti

        public int fenix_id
        {
            // DatHodnotu takes the column position in the data record, here named by the enUdaj
            // member of the column that PopisDbHodnot describes.
            get { return ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.fenix_id)).Hodnota; }
            set
            {
                // The getter is read before writing, so assigning the current value leaves the
                // state unchanged, e.g. setting 5 when fenix_id is already 5.
                if (value != this.fenix_id)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.fenix_id)).Hodnota = value;
            }
        }

        public string ident_dokumentu_ze_spisovky
        {
            get { return ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.ident_dokumentu_ze_spisovky)).Hodnota; }
            set
            {
                // String comparison is ordinal and case-sensitive, so a value differing only in
                // letter case counts as a change.
                if (value != this.ident_dokumentu_ze_spisovky)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.ident_dokumentu_ze_spisovky)).Hodnota = value;
            }
        }

        public Int16 spisovka_kod
        {
            get { return ((CDbHodnotaInt16)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.spisovka_kod)).Hodnota; }
            set
            {
                if (value != this.spisovka_kod)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaInt16)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.spisovka_kod)).Hodnota = value;
            }
        }

        public string cislo_jednaci
        {
            get { return ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.cislo_jednaci)).Hodnota; }
            set
            {
                if (value != this.cislo_jednaci)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.cislo_jednaci)).Hodnota = value;
            }
        }

        public string vec
        {
            get { return ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.vec)).Hodnota; }
            set
            {
                if (value != this.vec)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.vec)).Hodnota = value;
            }
        }

        public string rezervovano_kym
        {
            get { return ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.rezervovano_kym)).Hodnota; }
            set
            {
                if (value != this.rezervovano_kym)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaStringFix)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.rezervovano_kym)).Hodnota = value;
            }
        }

        public DateTime rezervovano_kdy
        {
            get { return ((CDbHodnotaDatumCas)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.rezervovano_kdy)).Hodnota; }
            set
            {
                // DateTime equality compares ticks only, so the same instant with a different Kind
                // counts as unchanged.
                if (value != this.rezervovano_kdy)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaDatumCas)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.rezervovano_kdy)).Hodnota = value;
            }
        }

        public int id_dokumentu_fenix
        {
            get { return ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.id_dokumentu_fenix)).Hodnota; }
            set
            {
                if (value != this.id_dokumentu_fenix)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaInt32)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.id_dokumentu_fenix)).Hodnota = value;
            }
        }

        public decimal ico_majitele
        {
            get { return ((CDbHodnotaDecimal)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.ico_majitele)).Hodnota; }
            set
            {
                // Decimal equality ignores scale, so assigning 1.00 over 1.0 counts as no change
                // and leaves the state as it was.
                if (value != this.ico_majitele)
                    Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((CDbHodnotaDecimal)this.DataObj.PoleDbHodnot.DatHodnotu((short)PohRezervaceDokumData.enUdaj.ico_majitele)).Hodnota = value;
            }
        }


        #endregion vlastnosti


        #region metody
        /// <summary>
        /// Only changes the state; nothing is deleted until the next UlozitSe.
        /// </summary>
        public void NastavitStavKeSmazani()
        {
            Funkce.NastavitStavKeSmazani(ref this.mDbStav);
        }

        /// <summary>
        /// Same effect as UlozitSe; an exception from it is rethrown to the caller.
        /// </summary>
        public void UlozitNovouRezervaciDokumentu(CDbServer aDbServer)
        {
            try
            {
                this.UlozitSe(aDbServer);

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        public void UlozitSe(CDbServer aDbServer)
        {
            // mDbStav goes by ref, so the writer can update the state after the write.
            aDbServer.ZapsatDoDbPodleStavu(this.DataObj.PoleDbHodnot, PohRezervaceDokumData.PopisDbHodnot, ref mDbStav, true);
        }
        #endregion metody
    }
}
