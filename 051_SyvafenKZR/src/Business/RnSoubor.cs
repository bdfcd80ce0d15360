/*
 * Tracks processed files in kzr_rn_soubor by name and processing date, with idSoubor as the
 * generated key. The constructor first marks the object as not stored, then looks the name up.
 * Existuje tells whether a row was found or saved, and Ulozit uses it to pick Update or Insert.
 * Two static queries derive the newest file date from the names of stored files of two kinds.
 */
namespace Syvafen.KZR.Business
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using Syvafen.IDM;
    using Syvafen.Core.Data;
    using Syvafen.Core.Exceptions;

	public sealed class RnSoubor
	{
        public int idSoubor { get; set; }

        public string Nazev { get; set; }

        public DateTime DatumZpracovani { get; set; }

        /// <summary>
        /// True once idSoubor differs from the DefaultInt sentinel that initialize sets, meaning a
        /// row was loaded or inserted.
        /// </summary>
        public Boolean Existuje
        {
            get
            {
                return (this.idSoubor != Syvafen.Core.Defaults.DefaultInt);
            }
        }

        /// <summary>
        /// The nullable results are unwrapped with .Value, so a null id_soubor or datum_zpracovani
        /// throws here.
        /// </summary>
        private void naplnit(DataRow row)
        {
            this.idSoubor = DAKonverze.ToInt32(row, "id_soubor").Value;
            this.Nazev = DAKonverze.ToString(row, "nazev");
            this.DatumZpracovani = DAKonverze.ToDateTime(row, "datum_zpracovani").Value;
        }


        private OleDbCommand getCMD(DataConnector DataConnector)
        {
            OleDbCommand cmd = DataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 50).Value = Nazev;
            cmd.Parameters.Add("@datumZpracovani", OleDbType.Date).Value = DatumZpracovani;
            return cmd;
        }


        /// <summary>
        /// Fills the object only when exactly one row has this name. With zero or several matches,
        /// idSoubor stays at the sentinel and Existuje is false.
        /// </summary>
        private void naplnit(string Nazev)
        {
            const string _Text = "Select * From kzr_rn_soubor Where nazev = ?";
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
            using (OleDbCommand cmd = DataConnector.GetNewCommand())
            {
                cmd.CommandText = _Text;
                cmd.Parameters.Add("@nazev", OleDbType.VarChar, 50).Value = Nazev;
                DataTable dt = DataConnector.GetData(cmd);
                if (dt.Rows.Count == 1)
                {
                    this.naplnit(dt.Rows[0]);
                }

            }
        }


        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
            // The command always starts with nazev and datum_zpracovani, which fill the first two
            // placeholders of both statements.
            using (OleDbCommand cmd = this.getCMD(DataConnector))
            {
                if (this.Existuje)
                {
                    cmd.CommandText = "Update kzr_rn_soubor Set nazev = ?, datum_zpracovani = ? Where id_soubor = ?";
                    // This is the third positional parameter and binds id_soubor in the WHERE
                    // clause. OleDb matches ? placeholders by position, not by parameter name.
                    cmd.Parameters.Add("@nazev", OleDbType.Integer).Value = this.idSoubor;
                    DataConnector.ExecuteNonQuery(cmd);
                    return;
                }
                cmd.CommandText = "Insert Into kzr_rn_soubor (nazev, datum_zpracovani) Values (?, ?)";
                // The returned identity becomes idSoubor, so Existuje turns true and a second
                // Ulozit updates instead of inserting again.
                this.idSoubor = DataConnector.GetIdentity(cmd);
            }
        }

        private void initialize()
        {
            this.idSoubor = Syvafen.Core.Defaults.DefaultInt;
        }

        /// <summary>
        /// Takes the greatest file name ending in _ST_ZZSZ.xml.gz or _ST_ZZSZ.xml.zip, using
        /// suffixes of 15 and 16 characters checked with right(). Its first eight characters are
        /// read as year (4 digits), month (2) and day (2). Descending name order yields the newest
        /// file only because the names begin with that date. With no such file the method returns
        /// DateTime.MinValue, and a non-numeric prefix makes int.Parse throw.
        /// </summary>
        public static DateTime GetLastDatumSouboru()
        {
            DateTime rtVal = DateTime.MinValue;
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
            using (OleDbCommand cmd = DataConnector.GetNewCommand())
            {
                cmd.CommandText = string.Format("select top 1 left(nazev,8) as {0}  from kzr_rn_soubor where (right(nazev,15) = '_ST_ZZSZ.xml.gz' or right(nazev,16) = '_ST_ZZSZ.xml.zip') order by nazev desc", "datFromNazev");
                DataTable dt = DataConnector.GetData(cmd);
                if (dt.Rows.Count > 0)
                {
                    string dateString = DAKonverze.ToString(dt.Rows[0], "datFromNazev");
                    rtVal = new DateTime(int.Parse(dateString.Substring(0, 4)), int.Parse(dateString.Substring(4, 2)), int.Parse(dateString.Substring(6, 2)));
                }
            }
            return rtVal;
        }

        /// <summary>
        /// Same derivation, for file names ending in _ST_UVOH.xml.gz or _ST_UVOH.xml.zip.
        /// </summary>
        public static DateTime GetLastDatumSouboruVO()
        {
            DateTime rtVal = DateTime.MinValue;
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
            using (OleDbCommand cmd = DataConnector.GetNewCommand())
            {
                cmd.CommandText = string.Format("select top 1 left(nazev,8) as {0}  from kzr_rn_soubor where (right(nazev,15) = '_ST_UVOH.xml.gz' or right(nazev,16) = '_ST_UVOH.xml.zip') order by nazev desc", "datFromNazev");
                DataTable dt = DataConnector.GetData(cmd);
                if (dt.Rows.Count > 0)
                {
                    string dateString = DAKonverze.ToString(dt.Rows[0], "datFromNazev");
                    rtVal = new DateTime(int.Parse(dateString.Substring(0, 4)), int.Parse(dateString.Substring(4, 2)), int.Parse(dateString.Substring(6, 2)));
                }
            }
            return rtVal;
        }

        internal RnSoubor(string Nazev)
        {
            // initialize must run first, so that a failed lookup leaves the sentinel in idSoubor
            // rather than 0.
            this.initialize();
            this.naplnit(Nazev);
        }
	}
}
