/*
 * Maps rows of the uziv_pwd_tmr table in the Fenix1 storage, identified by id_uziv and holding the
 * time-limit flags, password expiry and email, onto ClassDatabaseIO. The parameterless constructor
 * selects every row, and the int constructor narrows the select to one id_uziv. Exists and Delete
 * do not use that select: each builds its own command through the DataConnector instance for the
 * storage in _uloziste.
 */
namespace Syvafen.IDM.Data
{
    using System.Data.OleDb;
    using Syvafen.Core;
    using Syvafen.Core.Data;
    using Syvafen.Core.Exceptions;
    using System;

    [DbTable("uziv_pwd_tmr")]
    public class Fenix1UzivPwdTmr : ClassDatabaseIO
    {
        [DbColumn("id_uziv", true, false)]        
        public int Id { get; set; }

        [DbColumn("use_time_limited_pwd", false, false)]
        public string UseTime { get; set; }

        [DbColumn("temp_pwd_activated", false, false)]
        public string TempPwd { get; set; }

        [DbColumn("pwd_expir_time", false, false)]
        public DateTime PwdExpirTime { get; set; }

        [DbColumn("email", false, false)]
        public string Email { get; set; }
        
        public Fenix1UzivPwdTmr() : base(SQLConfig.enUloziste.ulFenix1)
        {
            SqlCommand = string.Format("SELECT pwd.* FROM uziv_pwd_tmr pwd ");
        }

        public Fenix1UzivPwdTmr(int idUziv) : base(SQLConfig.enUloziste.ulFenix1)
        {
            // The id is formatted into the text, so a user with id 15 selects only rows WHERE
            // id_uziv = 15.
            SqlCommand = string.Format("SELECT pwd.* FROM uziv_pwd_tmr pwd WHERE id_uziv = " + idUziv.ToString());
        }

        /// <summary>
        /// Ověří existenci záznamu
        /// </summary>
        /// <param name="IdUziv">id_uziv</param>
        public bool Exists(int IdUziv)
        {
            DataConnector cn = DataConnector.GetInstance(_uloziste);
            OleDbCommand selectCommand = cn.GetNewCommand();
            selectCommand.CommandText = "SELECT Count(*) FROM " + GetTableName() + " WHERE id_uziv = " + IdUziv.ToString();
            // Returns true only when the count is exactly 1, so zero matching rows or several both
            // give false.
            return (cn.GetScalar(selectCommand) == 1) ? true : false;
        }

        /// <summary>
        /// Smaže záznam asociovaný s IdUziv
        /// </summary>
        public bool Delete(int IdUziv)
        {
            DataConnector cn = DataConnector.GetInstance(_uloziste);
            OleDbCommand deleteCommand = cn.GetNewCommand();            
            deleteCommand.CommandText = "DELETE FROM " + GetTableName() + " WHERE id_uziv = " + IdUziv.ToString();
            // Returns true only when exactly one row was removed; a user with no row gives false
            // rather than an exception.
            return (cn.ExecuteNonQuery(deleteCommand) == 1) ? true : false;
        }
    }
}
