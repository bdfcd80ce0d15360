using System;
using System.IO;
using System.Data.OleDb;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    ///En/Decryption of security strings
    /// </summary>
    public class MsSqlSecurity
    {
        internal static void EnsureDatabaseSecurity()
        {
            try
            {
                if (!ExistsDatabaseMasterKey())
                {
                    CreateDatabaseMasterKey();
                }
                if (!IsMasterKeyEncryptedByServer())
                {
                    SetMasterKeyEncryptionByServer();
                }
                EnsureEncryptionCertificate();
                EnsureSymmetricKey();
            }
            catch
            { }
        }

        private static bool ExistsDatabaseMasterKey()
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand("SELECT CASE WHEN EXISTS (SELECT 1 FROM sys.symmetric_keys WHERE name = '##MS_DatabaseMasterKey##') THEN 1 ELSE 0 END", oConn))
                    {
                        object result = oCmd.ExecuteScalar();

                        if (result != null)
                        {
                            return int.Parse(result.ToString()) == 1;
                        }
                    }
                }

                return false;
            }
            catch
            {
                return false;
            }
        }

        private static bool IsMasterKeyEncryptedByServer()
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand(@"SELECT COUNT(*) FROM sys.symmetric_keys sk JOIN sys.key_encryptions ke ON sk.symmetric_key_id = ke.key_id WHERE sk.name = '##MS_DatabaseMasterKey##' AND ke.crypt_type_desc = 'ENCRYPTION BY MASTER KEY'", oConn))
                    {
                        object result = oCmd.ExecuteScalar();

                        if (result != null)
                        {
                            return int.Parse(result.ToString()) == 1;
                        }
                    }
                }

                return false;
            }
            catch
            {
                return false;
            }
        }

        private static void CreateDatabaseMasterKey()
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //vygenerovat náhodné heslo dlouhé 64 véců s minimálním zastoupením jednotlivých druhů znaků pro maximální bezpečnost
                    string strMasterKeyPassword = UserPasswordSecurity.GenerateRandomPassword(64, true, true, true, true);

                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($@"CREATE MASTER KEY ENCRYPTION BY PASSWORD = '{EscapeSqlLiteral(strMasterKeyPassword)}'", oConn))
                    {
                        //provedení příkazu
                        oCmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při vytváření DatabaseMasterKey{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        private static void SetMasterKeyEncryptionByServer()
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($@"ALTER MASTER KEY ADD ENCRYPTION BY SERVICE MASTER KEY", oConn))
                    {
                        //provedení příkazu
                        oCmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při nastavení zabezpečení DatabaseMasterKey serverovým klíčem{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        private static void EnsureEncryptionCertificate()
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($@"IF NOT EXISTS (SELECT * FROM sys.certificates WHERE name = N'FnxCert') BEGIN CREATE CERTIFICATE FnxCert WITH SUBJECT = 'Helios Fenix encryption certificate'; END", oConn))
                    {
                        oCmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při zakládání certifikátu pro ukládání zabezpečených dat{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        private static bool ExistsEncryptionCertificate()
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand(@"SELECT COUNT(*) FROM sys.certificates WHERE name = N'FnxCert' AND pvt_key_encryption_type_desc = 'ENCRYPTED_BY_MASTER_KEY'", oConn))
                    {
                        object result = oCmd.ExecuteScalar();

                        if (result != null)
                        {
                            return int.Parse(result.ToString()) == 1;
                        }
                    }
                }

                return false;
            }
            catch
            {
                return false;
            }
        }

        private static void EnsureSymmetricKey()
        {
            if (!ExistsEncryptionCertificate())
            {
                string strMsg = $@"Není k dispozici certifikát pro založení symetrického klíče pro ukládání zabezpečených dat{'\u00a0'}!";
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, null, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(strMsg);
            }

            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($@"IF NOT EXISTS (SELECT * FROM sys.symmetric_keys WHERE name = N'FnxSymKey') BEGIN CREATE SYMMETRIC KEY FnxSymKey WITH ALGORITHM = AES_256 ENCRYPTION BY CERTIFICATE FnxCert; END", oConn))
                    {
                        //provedení příkazu
                        oCmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při zakládání symetrického klíče pro ukládání zabezpečených dat{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        internal static byte[] EncryptValue(string value)
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand(@"OPEN SYMMETRIC KEY FnxSymKey
                                            DECRYPTION BY CERTIFICATE FnxCert;
                                            SELECT EncryptByKey(
                                            Key_GUID('FnxSymKey'),
                                            CONVERT(NVARCHAR(MAX), ?));
                                            CLOSE SYMMETRIC KEY FnxSymKey;",
                                                                oConn))
                    {
                        oCmd.Parameters.Add(new OleDbParameter
                        {
                            OleDbType = OleDbType.VarWChar,
                            Value = value
                        });

                        // execute query
                        return (byte[])oCmd.ExecuteScalar();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při šifrování dat{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        internal static string DecryptValue(byte[] encrypted)
        {
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand(@"OPEN SYMMETRIC KEY FnxSymKey
                                            DECRYPTION BY CERTIFICATE FnxCert;
                                            SELECT CONVERT(NVARCHAR(MAX), DecryptByKey(?));
                                            CLOSE SYMMETRIC KEY FnxSymKey;", oConn))
                    {
                        oCmd.Parameters.Add(new OleDbParameter
                        {
                            OleDbType = OleDbType.VarBinary,
                            Value = encrypted
                        });

                        // execute query
                        return (string)oCmd.ExecuteScalar();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při dešifrování dat{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        internal static void BackupMasterKey(string password, string path, string filename = "")
        {
            //máme potřeba zálohovat do adresáře nastaveného MS SQL serveru
            //MS SQL server totiž nemá práva pro zápis ani čtení do adresářů mimo adresář nastavený pro ukládání záloh
            //proto musí záloha probíhat ve dvou krocích a to nejprve zálohování, tím se vytvoří soubor v adresáři nastaveném serverem
            //následně se soubor ze serverního adresář (adresáře nastaveného pro ukládání záloh) přesune do zadaného cílového adresáře

            //před započetím provedení jsou ověřeny vstupní parametry
            //při vstupu nemsí znám název souboru zálohy (zálohuji první starusu DatabaseMasterKey)
            string strServerBackupPath = GetSqlServerBackupPath();
            if (string.IsNullOrWhiteSpace(strServerBackupPath))
            {
                string strErrMsg = $@"Nepodařilo se zjistit pracovní adresář pro ukládání záloh MS SQL Serveru{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            if (string.IsNullOrWhiteSpace(password))
            {
                string strErrMsg = $@"Nezadáno heslo pro zálohu DatabaseMasterKey{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            if (password.Length < 32)
            {
                string strErrMsg = $@"Nedostatečná délka hesla pro zálohu DatabaseMasterKey, požadováno nejméně 32 znaků{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            //ověřit kvalitu zadaného hesla
            string strResultNote;
            UserPasswordSecurity.PasswordStrength strPasswordStrength
                = UserPasswordSecurity.PasswordEvaluator.Evaluate(password, null, out strResultNote).Item2;

            //pokud je nalezen problém, je poslám uživateli
            if (!string.IsNullOrEmpty(strResultNote))
            {
                string strErrMsg = strResultNote;
                //zápis do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //vyhození exceptionu
                throw new Exception(strErrMsg);
            }

            //pokud nebyla požadována alespoň "silná entropie", není uživateli založení klíče povoleno ->VYHODIT EXCEPTION
            if (strPasswordStrength < UserPasswordSecurity.PasswordStrength.Strong)
            {
                string strErrMsg = $@"Nedostatečně silné heslo, požadováno heslo úrovně ""{UserPasswordSecurity.PasswordStrength.Strong}""{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            //ověřit existenci cílového adresáře
            if (string.IsNullOrWhiteSpace(path))
            {
                string strErrMsg = $@"Nezadána cesta k souboru zálohy DatabaseMasterKey{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            if (!Directory.Exists(path))
            {
                string strErrMsg = $@"Nebyl nalezen cílový adresář pro uložení zálohy DatabaseMasterKey{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            //bude-li zadán název pro cílový soubor, ponechá se tento název, jinak se použije název souboru generovaný serverem
            if (!string.IsNullOrWhiteSpace(filename))
            {
                filename = Path.GetFileNameWithoutExtension(filename);
                filename = Path.ChangeExtension(filename, "bmk"); //DatabaseBackupMasterKey
            }

            //stanovit umístění a název souboru pro zálotu na MS SQL
            string strTime = DateTime.Now.ToString("yyyyMMddhhmmssffff");
            strTime = Path.GetFileNameWithoutExtension(strTime);
            strTime = Path.ChangeExtension(strTime, "bmk"); //DatabaseBackupMasterKey.bmk
            string strMsSqlBackupFilePath = Path.Combine(strServerBackupPath, strTime);

            //provedení zálohy DatabaseMasterKey
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($@"BACKUP MASTER KEY TO FILE = '{EscapeSqlLiteral(strMsSqlBackupFilePath)}' ENCRYPTION BY PASSWORD = '{EscapeSqlLiteral(password)}'", oConn))
                    {
                        //provedení příkazu
                        oCmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při vytváření záložního souboru DatabaseMasterKey{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }

                throw new Exception(strMsg, ex);
            }

            //určit název pro cílový adresář na fyzickém disku
            if (string.IsNullOrWhiteSpace(filename))
            {
                filename = Path.Combine(path, Path.GetFileName(strMsSqlBackupFilePath));
            }
            else
            {
                filename = Path.Combine(path, filename);
            }

            //přesunout záložní soubor ze serverového adresáře do cílového adresáře
            try
            {
                File.Move(strMsSqlBackupFilePath, filename);
            }
            catch (Exception ex)
            {
                string strMsg = $@"Nepodařilo se zkopírovat soubor zálohy DatabaseMasterKey do cílového adresáře{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strMsg);
            }
        }

        internal static void RestoreMasterKey(string password, string path)
        {
            //¨máme potřeba obnovovat z adresáře nastaveného MS SQL serveru
            //MS SQL server totiž nemá práva pro zápis ani čtení do adresářů mimo adresář nastavený pro ukládání záloh
            //proto musí obnova probíhat ve dvou krocích a to nejprve se nakopíruje soubor z uživatelského adresáře do adresáře pro serverové zálohování
            //následně se z tohoto umístění provede obnova

            //před započetím provedení jsou ověřeny vstupní parametry
            string strServerBackupPath = GetSqlServerBackupPath();
            if (string.IsNullOrWhiteSpace(strServerBackupPath))
            {
                string strErrMsg = $@"Nepodařilo se zjistit pracovní adresář pro ukládání záloh MS SQL Serveru{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            if (!File.Exists(path))
            {
                string strErrMsg = $@"Soubor zálohy DatabaseMasterKey nebyl nalezen{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strErrMsg, null, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strErrMsg);
            }

            //stanovit umístění a název souboru pro zálotu na MS SQL
            string strMsSqlBackupFilePath = Path.Combine(strServerBackupPath, Path.GetFileName(path));

            //nakopírovat zálohovací soubor ze zadaného umístění do pracovního adresáře pro serverové zálohy a obnově
            try
            {
                File.Copy(path, strMsSqlBackupFilePath, true);
            }
            catch (Exception ex)
            {
                string strMsg = $@"Nepodařilo se zkopírovat soubor zálohy DatabaseMasterKey do pracovního adresáře{'\u00a0'}!";

                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                throw new Exception(strMsg);
            }

            //provedení obnovy DatabaseMasterKey
            string strMasterKeyPassword = UserPasswordSecurity.GenerateRandomPassword(64, true, true, true, true);
            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($@"RESTORE MASTER KEY FROM FILE = '{EscapeSqlLiteral(strMsSqlBackupFilePath)}' DECRYPTION BY PASSWORD = '{EscapeSqlLiteral(password)}' ENCRYPTION BY PASSWORD = '{EscapeSqlLiteral(strMasterKeyPassword)}';", oConn))
                    {
                        //provedení příkazu
                        oCmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                string strMsg = $@"Chyba při obnově DatabaseMasterKey ze souboru{'\u00a0'}!";
                //zápis exceptionu do trace
                UdalostFenixList.ZapisUdalostFenixTrace(strMsg, ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                //zapsat informaci o exceptionu do message který dostane volající klient
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }

                throw new Exception(strMsg, ex);
            }
            finally
            {
                //odstranit pracovní kopii souboru zálohy z adresáře serveru
                try
                {
                    File.Delete(strMsSqlBackupFilePath);
                }
                catch
                { }
            }

            //zabezpečit obnovenou DatabaseMasterKey klíčem na úrovni serveru
            SetMasterKeyEncryptionByServer();
        }

        private static string GetSqlServerBackupPath(string propertyname = "InstanceDefaultBackupPath")
        {
            string strPath = null;

            try
            {
                using (OleDbConnection oConn = new OleDbConnection(Connection.ConnectionString))
                {
                    //otevřít spojení s databází
                    oConn.Open();

                    //ověřit, zda se nejedná o připojení ke vzdálené instanci SQL Serveru
                    try
                    {
                        if (!SqlLocalityDetector.IsCurrentConnectionLocal_OleDb(oConn, out string strErrorMessage))
                        {
                            UdalostFenixList.ZapisUdalostFenix($@"Připojení k databázi pro zálohu nebo obnovu objektů zabezpečení není lokální{'\u00a0'}!", Connection.FxUzivatel,
                                UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                            return null;
                        }
                    }
                    catch (Exception ex)
                    {
                        UdalostFenixList.ZapisUdalostFenixTrace("Chyba při ověřování připojení k databázi pro zálohu nebo obnovu objektů zabezpečení", ex, Connection.FxUzivatel,
                            UdalostFenixList.ZapisLogExInfo.ObecnaChyba);

                        return null;
                    }

                    //inicializovat objekt příkazu
                    using (OleDbCommand oCmd = new OleDbCommand($"SELECT SERVERPROPERTY('{EscapeSqlLiteral(propertyname)}');", oConn))
                    {
                        //spustit dotaz a načíst hodnotu vlastnosti serveru
                        object result = oCmd.ExecuteScalar();

                        if (result != null)
                        {
                            strPath = Convert.ToString(result);
                        }
                    }
                }
            }
            catch
            { }

            //pokud nebylo získáno umístění výchozí pro ukládání záloh, lze se pokusit získat výchozí umístění pro data
            if (string.IsNullOrWhiteSpace(strPath) && propertyname == "InstanceDefaultBackupPath")
            {
                strPath = GetSqlServerBackupPath("InstanceDefaultDataPath");
            }

            return strPath;
        }

        //zdvojit apostrofy, aby hodnota nemohla ukončit řetězcový literál v SQL příkazu
        private static string EscapeSqlLiteral(string value)
        {
            return value?.Replace("'", "''");
        }
    }
}
