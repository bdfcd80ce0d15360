/*
 * Reads nodes of the jad_f2_opravneni permission tree and marks each node with one subject's
 * existing decision. Fenix2StromOpravneni is the node: FillObject copies the row columns, while
 * the allow and deny flags come from the caller. Fenix2StromOpravneniData queries either the roots
 * (id_rodice 0) for one application type or the children of one parent, both ordered by
 * id_opravneni. For each row it matches uid_opravneni against the subject's permissions from
 * Fenix2UsrOpravneniData to set the flags. PocetDetiObjektu counts children without loading them,
 * and each query closes the connection in finally and rethrows failures as DataException.
 */
using System;
using System.Data;
using System.Collections.Generic;
using Syvafen.IDM.Data.ASIM;
using Syvafen.IDM.Data.Fenix2v11;
using Syvafen.Core;
using Syvafen.Core.Collections;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Business;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Objekt reprezentující uložené oprávnění vysledek uložený načtený ve stromové hierarchii - pomocná třída
    /// </summary>
    public class Fenix2StromOpravneni
    {
        #region private member
        /// <summary>
        /// Nullable; FillObject replaces the Guid.Empty default with whatever DAKonverze.ToGUID
        /// returns for the row.
        /// </summary>
        private Guid? _uidOpravneni = Guid.Empty;
        private Int32 _idOpravneni = 0;
        private Int32 _typAplikace = 0;
        private String _nazev = String.Empty;
        private Boolean _jeUzel = false;
        private Int32 _idRodice = 0;
        /// <summary>
        /// FillObject sets neither _uroven nor _poradi, so both stay 0 unless a caller assigns
        /// them.
        /// </summary>
        private Int32 _uroven = 0;
        private Int32 _poradi = 0;              // kvuli razeni
        private Boolean _umoznit = false;
        private Boolean _odeprit = false;
        private Boolean _defaultni = false;
        #endregion

        #region Public properties
        /// <summary>
        /// Read-only, and FillObject is its only writer, so nodes not built from a row keep 0.
        /// </summary>
        public Int32 IdOpravneni

        {
            get { return _idOpravneni; }
        }
        public Int32 TypAplikace
        {
            get { return _typAplikace; }
            set { _typAplikace = value; }
        }
        public String Nazev
        {
            get { return _nazev; }
            set { _nazev = value; }
        }
        public Boolean JeUzel
        {
            get { return _jeUzel; }
            set { _jeUzel = value; }
        }
        public Int32 IdRodice
        {
            get { return _idRodice; }
            set { _idRodice = value; }
        }
        public Int32 Uroven
        {
            get { return _uroven; }
            set { _uroven = value; }
        }
        public Int32 Poradi
        {
            get { return _poradi; }
            set { _poradi = value; }
        }
        public Guid? UidOpravneni
        {
            get
            {
                return _uidOpravneni;
            }
            set
            {
                _uidOpravneni = value;
            }
        }
        public Boolean Umoznit
        {
            get { return _umoznit; }
            set { _umoznit = value; }
        }
        public Boolean Odeprit
        {
            get { return _odeprit; }
            set { _odeprit = value; }
        }
        public Boolean Defaultni
        {
            get { return _defaultni; }
            set { _defaultni = value; }
        }
        #endregion

        #region Constructors
        public Fenix2StromOpravneni()
        { }

        public Fenix2StromOpravneni(Int32 id)
        {
        }

        /// <summary>
        /// The two flags come from the caller rather than from the row. The data methods below
        /// never pass both as true.
        /// </summary>
        public Fenix2StromOpravneni(DataRow dr, Boolean chkbUmoznitZaskrtnout, Boolean chkbOdepritZaskrtnout)
        {
            FillObject(dr, chkbUmoznitZaskrtnout, chkbOdepritZaskrtnout);
        }
        #endregion

        #region Protected methods
        /// <summary>
        /// Naplnění atributů objektu
        /// </summary>
        /// <param name="dR">Záznam dat</param>
        protected void FillObject(DataRow dR, Boolean chkbUmoznitZaskrtnout, Boolean chkbOdepritZaskrtnout)
        {
            // The numeric and boolean columns throw on DBNull, while nazev becomes an empty
            // string.
            _idOpravneni = Convert.ToInt32(dR["id_opravneni"]);
            _typAplikace = Convert.ToInt32(dR["typ_aplikace"]);
            _nazev = Convert.ToString(dR["nazev"]);
            _jeUzel = Convert.ToBoolean(dR["je_uzel"]);
            _idRodice = Convert.ToInt32(dR["id_rodice"]);
            _uidOpravneni = DAKonverze.ToGUID(dR["uid_opravneni"]);


            _umoznit = chkbUmoznitZaskrtnout;
            _odeprit = chkbOdepritZaskrtnout;
            _defaultni = Convert.ToBoolean(dR["defaultni"]);
        }
        #endregion


       
    }

    public class Fenix2StromOpravneniData : BaseDataObject
    {
        #region private members
        /// <summary>
        /// This table name is concatenated into every query, while all row filters go through ?
        /// parameters.
        /// </summary>
        private static String _tabulkaFenix2JadOpravneni = "jad_f2_opravneni";
        #endregion


        #region Public methods
        /// <summary>
        /// Vrací seznam kořenových objektů oprávnění
        /// </summary>
        /// <param name="typAplikace">filtr přes typ aplikace</param>
        /// <returns>List kořenových objektů stromu oprávnění</returns>
        public static List<Fenix2StromOpravneni> SeznamTypuOpravneniAplikaceProSubjekt(Int32 typAplikace, Int32 idAplikace, Int32 idSubjekt)
        {
            List<Fenix2UsrOpravneni> VysledkyPro = new List<Fenix2UsrOpravneni>();
            // With idSubjekt 0 or negative the permission list stays empty, so every returned root
            // has both Umoznit and Odeprit false.
            if (idSubjekt > 0)
            {
                VysledkyPro = Fenix2UsrOpravneniData.SeznamExistujicichOpravneniSubjektuKAplikaci(idAplikace, idSubjekt);
            }

            List<Fenix2StromOpravneni> vysledek = new List<Fenix2StromOpravneni>();
            DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix);
            System.Data.OleDb.OleDbCommand command = connector.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@typAplikace", System.Data.OleDb.OleDbType.Integer).Value = typAplikace;
            // Roots are the rows with id_rodice 0 of the requested application type; the single ?
            // binds to typAplikace.
            String sqlString1 = "select * from " + _tabulkaFenix2JadOpravneni + " where id_rodice = 0 AND typ_aplikace=?  ";
            String sqlString2 = " ORDER BY id_opravneni";
            command.CommandText = sqlString1 + sqlString2;

            try
            {
                DataTable data = connector.GetData(command);
                if (data != null)
                {
                    foreach (DataRow dr in data.Rows)
                    {
                        Boolean umoznit = false;
                        Boolean odeprit = false;
                        // Find returns the first subject permission whose UidOprav equals the
                        // row's uid, reconverting the row GUID for each item it compares.
                        Fenix2UsrOpravneni Prvek = VysledkyPro.Find(item => item.UidOprav == Syvafen.Core.Data.DAKonverze.ToGUID(dr["uid_opravneni"]));
                        // A match sets exactly one flag: Allow true gives Umoznit true and Odeprit
                        // false, and Allow false gives the reverse. No match leaves both false.
                        if (Prvek != null)
                        {
                            umoznit = Prvek.Allow;
                            odeprit = !umoznit;
                        }
                        vysledek.Add(new Fenix2StromOpravneni(dr, umoznit, odeprit));
                    }
                }
                // A null DataTable yields an empty list. The finally block closes the database
                // both after the return value is computed and when an exception is rethrown.
                return vysledek;
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání seznamu oprávnění pro aplikaci Fenix .NET", ex);
            }
            finally
            {
                connector.CloseDatabase();
            }
        }

        /// <summary>
        /// Vrací seznam potomků 
        /// </summary>
        /// <param name="idRodic">id listu na > 0</param>
        /// <returns>seznam potomků, nebo prázdný list</returns>
        public static List<Fenix2StromOpravneni> SeznamDetiObjektu(Int32 idRodic, Int32 idAplikace, Int32 idSubjekt)
        {
            // Unlike the root query, subject permissions are loaded here whatever idSubjekt is.
            List<Fenix2UsrOpravneni> VysledkyPro = Fenix2UsrOpravneniData.SeznamExistujicichOpravneniSubjektuKAplikaci(idAplikace, idSubjekt);
            List<Fenix2StromOpravneni> vysledek = new List<Fenix2StromOpravneni>();
            DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix);
            System.Data.OleDb.OleDbCommand command = connector.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@idRodic", System.Data.OleDb.OleDbType.Integer).Value = idRodic;
            // Children are selected by parent id alone, with no typ_aplikace filter, and ordered
            // by id_opravneni.
            String sqlString1 = "select * from " + _tabulkaFenix2JadOpravneni + " where id_rodice=?";
            String sqlString2 = " ORDER BY id_opravneni";
            command.CommandText = sqlString1 + sqlString2;

            try
            {
                DataTable data = connector.GetData(command);
                if (data != null)
                {
                    foreach (DataRow dr in data.Rows)
                    {
                        Boolean umoznit = false;
                        Boolean odeprit = false;
                        Fenix2UsrOpravneni Prvek = VysledkyPro.Find(item => item.UidOprav == Syvafen.Core.Data.DAKonverze.ToGUID(dr["uid_opravneni"]));
                        if (Prvek != null)
                        {
                            umoznit = Prvek.Allow;
                            odeprit = !umoznit;
                        }
                        vysledek.Add(new Fenix2StromOpravneni(dr, umoznit, odeprit));
                    }
                }
                return vysledek;
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při načítání seznamu potomků oprávnění pro aplikaci Fenix .NET", ex);
            }
            finally
            {
                connector.CloseDatabase();
            }
        }

        /// <summary>
        /// Vrací počet potomků 
        /// </summary>
        /// <param name="idRodic">id listu na > 0</param>
        /// <returns>>=0</returns>
        public static Int32 PocetDetiObjektu(Int32 idRodic)
        {
            Int32 pocet = 0;
            DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix);
            System.Data.OleDb.OleDbCommand command = connector.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@idRodic", System.Data.OleDb.OleDbType.Integer).Value = idRodic;
            String sqlString = "SELECT count(*) FROM " + _tabulkaFenix2JadOpravneni + "  WHERE id_rodice=?";
            command.CommandText = sqlString;

            try
            {
                // Returns the number of rows whose id_rodice equals idRodic: a parent with three
                // children gives 3, and 0 means the node has no children.
                pocet = connector.GetScalar(command).Value;
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při zjištění počtu potomků objektu stromu oprávnění ve Fenix .NET", ex);
            }
            finally
            {
                connector.CloseDatabase();
            }
            return pocet;
        }

        #endregion
    }
}
