/*
 * Loads, stores and deletes certificate records of an AIS in the idm_certifikat table. A record
 * holds the certificate bytes, a description and a password, which is decrypted with Crypto when
 * read and encrypted again when saved. SetCertifikat fills the bytes and password from a
 * certificate file, and GetCertifikat rebuilds an X509Certificate2 from them; the id constructor
 * uses it to derive JePlatny from the expiry date. The DefaultInt id marks an unsaved record:
 * Ulozit then inserts instead of updating, and Smazat does nothing.
 */
namespace Syvafen.IDM.Business
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using System.Security.Cryptography.X509Certificates;
    using Syvafen.Core.Data;
    using static Syvafen.Core.Defaults;
    using Syvafen.Core.Exceptions;
    using DataException = Syvafen.Core.Exceptions.DataException;

    /// <summary>
    /// Třída pro práci s certifikáty AIS
    /// </summary>
    public class Certifikat
    {
        /// <summary>
        /// Holds DefaultInt until the record is loaded or inserted; Existuje, Ulozit and Smazat all
        /// branch on it.
        /// </summary>
        internal int _idCertifikat = Syvafen.Core.Defaults.DefaultInt;
        private int _idAis;
        private Ais _ais;

        /// <summary>
        /// Id Certifikatu
        /// </summary>
        public int IdCertifikat
        {
            get
            {
                return this._idCertifikat;
            }
        }

        /// <summary>
        /// Id ajs
        /// </summary>
        public int IdAis
        {
            get
            {
                return this._idAis;
            }
        }

        /// <summary>
        /// AIS, pod který je certifikát vázán
        /// </summary>
        public Ais Ais
        {
            get
            {
                if (this._ais == null)
                {
                    this._ais = new Ais(this.IdAis);
                }

                // Rebuilt whenever the cached Ais reports a different IdAis, so a changed id is
                // picked up on the next read.
                if (this._ais.IdAis != this.IdAis)
                {
                    this._ais = new Ais(this.IdAis);
                }

                return this._ais;
            }
        }

        /// <summary>
        /// Obsah certifikátu
        /// </summary>
        public Byte[] Cert { get; set; }

        /// <summary>
        /// Popis certifikátu
        /// </summary>
        public String Popis { get; set; }

        /// <summary>
        /// Je certifikát platný
        /// </summary>
        public Boolean JePlatny { get; set; }

        /// <summary>
        /// Heslo k certifikátu
        /// </summary>
        public String Heslo { get; private set; }

        /// <summary>
        /// Konstruktor pro certifikát
        /// </summary>
        /// <param name="id">Id</param>
        public Certifikat(int id) 
        {
            // Valid by default; it stays true if no row with this id exists, while the id stays
            // DefaultInt so Existuje returns false.
            this.JePlatny = true;
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idCertifikat", OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_certifikat WHERE id_certifikat=?";
                DataTable dt = DataConnector.GetData(cmd);
                // Only an exact single match fills the object; zero rows leave it empty without an
                // error.
                if (dt.Rows.Count == 1)
                {
                    Crypto crypto = new Crypto();
                    this._idCertifikat = id;
                    this._idAis = System.Convert.ToInt32(dt.Rows[0]["id_ais"]);
                    this.Popis = DAKonverze.ToString(dt.Rows[0]["popis"]);
                    this.Cert = DAKonverze.ToByteArray(dt.Rows[0], "certifikat");
                    // The stored password is decrypted here and encrypted again by Ulozit, so
                    // Heslo holds the decrypted value in memory.
                    this.Heslo = crypto.Decrypt(DAKonverze.ToString(dt.Rows[0]["heslo"]));
                    /* platnost certifikatu */
                    try
                    {
                        GetCertifikat();
                        DateTime end_date = System.Convert.ToDateTime(GetCertifikat().GetExpirationDateString());
                        // Both the expiry and today are cut to the date part by a round trip
                        // through the short date string, so the time of day is ignored.
                        DateTime dt2 = System.Convert.ToDateTime(end_date.ToShortDateString());
                        DateTime dt3 = System.Convert.ToDateTime(System.DateTime.Now.ToShortDateString());
                        Int32 porCert = dt3.CompareTo(dt2);
                        // Valid only while today is strictly before the expiry date: with an
                        // expiry on the 10th, the certificate counts as valid through the 9th and
                        // invalid from the 10th on.
                        this.JePlatny = (porCert < 0) ? true : false;
                    }
                    catch (Exception)
                    {
                        // Any failure in opening or parsing the certificate, such as absent bytes
                        // or a wrong password, marks it invalid instead of failing the load.
                        this.JePlatny = false;
                    }
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při výběru dat z tabulky certifikátů", e);
            }            
        }

        /// <summary>
        /// Konstruktor pro novy certifikat
        /// </summary>
        public Certifikat()
        {
            this.JePlatny = true;
        }
        
        /// <summary>
        /// Metoda zjistuje existenci uložené Certifikatu
        /// </summary>
        /// <returns>True, pokud je Certifikat uložen v databázi a False pokud nebylo nalezeno id</returns>
        public Boolean Existuje()
        {
            if (this._idCertifikat == DefaultInt)
            {
                return false;
            }
            else 
            {
                return true;
            }
        }

        /// <summary>
        /// Metoda pro uložení nového nebo aktualizaci již existujícího certifikátu
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // Runs before any database work; the DataException thrown here is caught below and
                // rethrown wrapped in the save error.
                if (!Instance.ActiveSession.JeOpravnenProFunkci(102))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                Crypto crypta = new Crypto();

                System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idAis", OleDbType.VarChar).Value = this.IdAis;
                cmd.Parameters.Add("@popis", OleDbType.VarChar).Value = this.Popis; 
                cmd.Parameters.Add("@certifikat", OleDbType.Binary).Value = this.Cert;
                cmd.Parameters.Add("@heslo", OleDbType.VarChar).Value = crypta.Crypt(Heslo);

                // The insert stores the generated identity, so calling Ulozit again updates the
                // same row.
                if (this._idCertifikat == DefaultInt)
                {
                    cmd.CommandText = "INSERT INTO idm_certifikat (id_ais, popis, certifikat, heslo) Values (?, ?, ?, ?)";
                    this._idCertifikat = DataConnector.GetIdentity(cmd);
                }
                else
                {
                    // Appended last so it binds to the WHERE placeholder, since OleDb matches '?'
                    // by position.
                    cmd.Parameters.Add("@certifikatId", OleDbType.Integer).Value = this._idCertifikat;
                    cmd.CommandText = "UPDATE idm_certifikat SET id_ais=?, popis=?, certifikat = ?, heslo = ? WHERE id_certifikat = ?";
                    DataConnector.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při ukládání dat do tabulky idm_certifikat.", e);
            }
        }

        /// <summary>
        /// Metoda pro smazání tohoto certifikátu z databáze
        /// </summary>
        public void Smazat()
        {
            // An unsaved record has nothing to delete, so the call is ignored without an error.
            if (this._idCertifikat != DefaultInt)
            {   // maze se pouze existujici certifikat             
                try
                {
                    DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                    System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.Add("@certifikatId", OleDbType.Integer).Value = this._idCertifikat;
                    cmd.CommandText = "DELETE FROM idm_certifikat WHERE id_certifikat=?";
                    // The in-memory id stays set after the delete, so Existuje still returns true
                    // for this object.
                    DataConnector.ExecuteNonQuery(cmd);
                }
                catch (Exception e)
                {
                    throw new DataException("Chyba při mazání dat tabulky certifikátů", e);
                }
            }
        }

        /// <summary>
        /// Metoda pro načtení certifikátu ze zadaného souboru.
        /// </summary>
        /// <param name="souborCertifikatu">Soubor certifikátu</param>
        /// <param name="heslo">Heslo certifikátu</param>
        public void SetCertifikat(String souborCertifikatu, String heslo)
        {
            try
            {
                X509Certificate2 cert = null;
                // The Exportable flag lets the Export call below include the private key.
                cert = new X509Certificate2(souborCertifikatu, heslo, X509KeyStorageFlags.MachineKeySet | X509KeyStorageFlags.Exportable | X509KeyStorageFlags.PersistKeySet);
                this.Heslo = heslo;
                // Keeps the certificate as PFX bytes protected with the same password that Heslo
                // now holds, the pair GetCertifikat later reopens.
                this.Cert = cert.Export(X509ContentType.Pfx,heslo);
            }

            catch (System.Security.Cryptography.CryptographicException e)
            {
                // Other exception types are not caught here.
                throw new JadroException("Soubor " + souborCertifikatu + " pravděpodobně není platným certifikátem.", e);
            }
        }

        /// <summary>
        /// Metoda vrací načtený objekt typu X509Cerifikate2 na základě uložených dat třídy
        /// </summary>
        /// <returns>Certifikat</returns>
        public X509Certificate2 GetCertifikat()
        {
            X509Certificate2 cert = null;
            if (this.Cert != null)
            {
                // Without a password the bytes are opened as they are; with one, the password
                // unlocks the PFX. Returns null when no bytes are set.
                if (string.IsNullOrWhiteSpace(Heslo)){
                    cert = new X509Certificate2(this.Cert);
                } else {
                    cert = new X509Certificate2(this.Cert, this.Heslo);
                }                
            }
            return cert;
        }

        /// <summary>
        /// Metoda pro nastavení AIS pod kterou je certifikát vázán.
        /// </summary>
        /// <param name="idAis">Id AIS</param>
        public void SetAis(int idAis)
        {
            this._idAis = idAis;
            // Replaces the cached Ais at once, so the Ais property does not need to reload it.
            this._ais = new Ais(this._idAis);
        }

        /// <summary>
        /// Načte certifikát v závislosti na zadané ID Ais
        /// </summary>
        /// <param name="IdAis">Id Ais</param>
        public void DejCertifikatAisu(Int32 IdAis)
        {
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                System.Data.OleDb.OleDbCommand cmd = DataConnector.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAis;
                cmd.CommandText = "SELECT * from idm_certifikat WHERE id_ais=?";
                DataTable dt = DataConnector.GetData(cmd);
                
                // Fills the object only when the AIS has exactly one certificate; with none or
                // several it stays unchanged and no error is raised. JePlatny is not recomputed on
                // this path.
                if (dt.Rows.Count == 1)
                {
                    Crypto crypto = new Crypto();
                    this._idAis = IdAis;
                    this._idCertifikat = System.Convert.ToInt32(dt.Rows[0]["id_certifikat"]);
                    this.Popis = DAKonverze.ToString(dt.Rows[0]["popis"]);
                    this.Cert = DAKonverze.ToByteArray(dt.Rows[0], "certifikat");
                    this.Heslo = crypto.Decrypt(DAKonverze.ToString(dt.Rows[0]["heslo"]));
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při výběru dat z tabulky certifikátů", e);
            }            
        }
    }
}
