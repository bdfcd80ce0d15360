/*
 * Maps one usr_oprav_subj row (id, description and read-only flag) in the IDM storage. The int
 * constructor loads a row by id_oprav_subj, UlozitNovy inserts a row under the id the caller set,
 * and Ulozit updates popis_subj and read_only for that id. Both writes require function 402 and
 * report through akceOk. No key is generated here, so IdOpravSubj must be assigned before
 * UlozitNovy.
 */
namespace Syvafen.IDM.Data
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.OleDb;
    using Syvafen.Core;
    using Syvafen.Core.Data;
    using Syvafen.Core.Exceptions;
    using Syvafen.IDM.Data;

    /// <summary>
    /// Datamanager pro tabulku usr_oprav_subj.
    /// </summary>
    public class Fenix2UsrOpravSubj : BaseDataObject
    {
        #region Private atributy

        protected int _idOpravSubj;
        protected bool _readOnly;
        protected string _popisSubj = string.Empty;
        protected bool _akceOk;
        /// <summary>
        /// Set true only when the int constructor found and copied the row.
        /// </summary>
        private bool _prvotniNaplneni;
        #endregion

        #region Public atributy
        public int IdOpravSubj 
        { 
            get { return _idOpravSubj; }
            set { _idOpravSubj = value; }
        }
        public string popisSubj 
        { 
            get { return _popisSubj; }
            set { _popisSubj = value; }
        }
        public bool readOnly 
        { 
            get { return _readOnly; }
            set { _readOnly = value; }
        }
        public bool akceOk 
        { 
            get { return _akceOk; }
            set { _akceOk = value; }
        }
        #endregion

        #region ctor
        /// <summary>
        /// akceOk starts true before anything is stored, so for a new object it does not show that
        /// a row exists.
        /// </summary>
        public Fenix2UsrOpravSubj()
        {
            this._idOpravSubj = Defaults.DefaultInt;
            this._akceOk = true;
        }

        /// <summary>
        /// Načte z databáze položku podle předané hodnoty, pokud je položka v databázi nalezena.
        /// </summary>
        /// <param name="id">id hledané položky</param>
        public Fenix2UsrOpravSubj(int id)
        {
            _akceOk = false;
            try
            {
                DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
                OleDbCommand selectCommand = cn.GetNewCommand();
                selectCommand.CommandType = CommandType.Text;
                selectCommand.Parameters.Add("@id", OleDbType.Integer).Value = id;
                selectCommand.CommandText = "SELECT * from usr_oprav_subj WHERE id_oprav_subj=?";

                DataTable tabResult = cn.GetData(selectCommand);
                // With zero rows or several rows the fields are left untouched and akceOk stays
                // false.
                if (tabResult.Rows.Count == 1)
                {
                    this.IdOpravSubj = id;
                    // A null read_only is read as false through GetValueOrDefault.
                    this.readOnly = DAKonverze.ToBoolean(tabResult.Rows[0]["read_only"]).GetValueOrDefault();
                    this.popisSubj = DAKonverze.ToString(tabResult.Rows[0]["popis_subj"]);
                    this._prvotniNaplneni = true;
                    this._akceOk = true;
                }
            }
            catch (Exception ex)
            {
                // Cleared again before rethrowing so the flag matches the failed load.
                this._akceOk = false;
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru dat z tabulky usr_oprav_subj", ex);
            }
        }
        #endregion

        #region Metody

        /// <summary>
        /// Metoda zapisuje novou položku do databáze.
        /// </summary>
        public void UlozitNovy()
        {
            if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
            {
                throw new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            // akceOk is set true before the insert and cleared only by an exception; a refused
            // permission throws before this line.
            _akceOk = true;
            DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
            OleDbCommand selectCommand = cn.GetNewCommand();
            OleDbCommand dmlCommand = cn.GetNewCommand();
            selectCommand.CommandType = CommandType.Text;
            // The caller's id becomes the key; on an object from the parameterless constructor
            // left unchanged, this is Defaults.DefaultInt.
            dmlCommand.Parameters.Add("@id", OleDbType.VarChar).Value = this._idOpravSubj;
            dmlCommand.Parameters.Add("@popisSubj", OleDbType.VarChar).Value = this._popisSubj;
            // A new row is stored as writable whatever _readOnly holds; a following Ulozit is
            // needed to store true.
            dmlCommand.Parameters.Add("@readOnly", OleDbType.Boolean).Value = false;

            // The three ? take id, description and false in the order the parameters were added.
            dmlCommand.CommandText = "INSERT INTO usr_oprav_subj (id_oprav_subj, popis_subj, read_only) Values (?, ?, ?)";
            try
            {
                cn.ExecuteNonQuery(dmlCommand);
            }
            catch (Exception ex)
            {
                _akceOk = false;
                throw new Syvafen.Core.Exceptions.DataException("Chyba při insertu dat do tabulky usr_oprav_subj ", ex);
            }
        }

        public void Ulozit()
        {
            if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
            {
                throw new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }
            _akceOk = true;
            DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
            OleDbCommand selectCommand = cn.GetNewCommand();
            OleDbCommand dmlCommand = cn.GetNewCommand();
            selectCommand.CommandType = CommandType.Text;
            // The order popis_subj, read_only, id matches the two SET placeholders followed by the
            // WHERE placeholder.
            dmlCommand.Parameters.Add("@popisSubj", OleDbType.VarChar).Value = this._popisSubj;
            dmlCommand.Parameters.Add("@readOnly", OleDbType.Boolean).Value = this._readOnly;
            dmlCommand.Parameters.Add("@id", OleDbType.VarChar).Value = this._idOpravSubj;

            dmlCommand.CommandText = "UPDATE usr_oprav_subj SET popis_subj=?, read_only=? WHERE id_oprav_subj=?";
            try
            {
                cn.ExecuteNonQuery(dmlCommand);
            }
            catch (Exception ex)
            {
                _akceOk = false;
                throw new Syvafen.Core.Exceptions.DataException("Chyba při update dat do tabulky usr_oprav_subj ", ex);
            }
        }
        #endregion
    }
}
