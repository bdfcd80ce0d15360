/*
 * Recovers a bundled data block, keeps the process-wide database session and permission checks,
 * and offers helpers for Base64 and AES strings. K.Reveal reads an embedded resource and strips a
 * fixed XOR mask. It then derives a 32-byte key by hashing User.u, the assembly Guid and
 * UserPasswordSecurity.p, decrypts with a hand-built AES-CTR and gunzips the result. Connection
 * keeps every setting in one static ConnectionInfo, so all instances share it: SetDbConnection
 * must run before ConnectionString is read, and FxUzivatel must be set before
 * FenixUserAuthorisation, which otherwise logs and throws. Crypto puts each ciphertext's random IV
 * in front of it so Decrypt can read it back.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Security.Cryptography;

/// <summary>
/// Keeps no state between calls: each Reveal reloads the resource and derives the key again.
/// </summary>
internal static class K
{
    // ---- 1) Identita buildu z Guid atributu assembly ----

    private static byte[] GetBuildIdBytes16()
    {
        // Guid atribut z AssemblyInfo
        var ga = (System.Runtime.InteropServices.GuidAttribute)Assembly.GetExecutingAssembly()
            .GetCustomAttributes(typeof(System.Runtime.InteropServices.GuidAttribute), false)
            .First();

        // First() throws if the assembly has no Guid attribute, and the Guid constructor throws on
        // a malformed value, so Reveal fails without one.
        var g = new Guid(ga.Value);
        // The key depends on the exact ToByteArray byte order, so replacing this with another Guid
        // encoding would change the key and break decryption of the existing resource.
        return g.ToByteArray(); // 16 B
    }

    // ---- 2) Derive key: XOR(h1 = SHA256(U || BID || P), SHA256(P || h1 || U)) ----

    private static byte[] DeriveKey32()
    {
        using (var sha = SHA256.Create())
        {
            var bid = GetBuildIdBytes16();
            // The inputs are hashed in the order User.u, build id, UserPasswordSecurity.p;
            // reordering them changes h1 and with it the key.
            var h1 = sha.ComputeHash(Concat(Syvafen.Fenix.Security.User.u, bid, Syvafen.Fenix.Security.UserPasswordSecurity.p));
            // h2 chains h1 between the outer inputs in reverse order, so a change to any of the
            // three inputs alters both digests.
            var h2 = sha.ComputeHash(Concat(Syvafen.Fenix.Security.UserPasswordSecurity.p, h1, Syvafen.Fenix.Security.User.u));
            var key = new byte[32];
            // XOR of two 32-byte SHA-256 digests gives exactly 32 bytes, the length AES-256 needs
            // in AesCtrTrf.
            for (int i = 0; i < 32; i++) key[i] = (byte)(h1[i] ^ h2[i]);
            return key;
        }
    }

    // ---- 3) Načítání + „šifrování“ datového bloku ----

    private static byte[] LoadDataBlob() => Syvafen.Fenix.Security.InternalTools.LoadEmbeddedResourceBytes("88d425ed0e1c477bae8464a2d1a74a28.dat");

    /// <summary>
    /// Works in place and restarts from the same seed on every call, so one call masks and a second
    /// call on the result unmasks, because XOR with an identical keystream cancels out.
    /// </summary>
    private static void XorStream(byte[] buf)
    {
        // Jednoduchý deterministický stream, jen pro lehké zamaskování
        uint seed = 0x9E3779B9;
        for (int i = 0; i < buf.Length; i++)
        {
            // krok PRNG
            seed ^= seed << 13 | seed >> 7;
            // The shifts bind tighter than both | and ^=, so the step is seed ^= ((seed << 13) |
            // (seed >> 7)); only the low byte of each state is used.
            buf[i] ^= (byte)(seed & 0xFF);
        }
    }

    /// <summary>
    /// The caller owns the returned decompressed bytes; the three stages must run in reverse of how
    /// the resource was built: unmask, decrypt, then decompress.
    /// </summary>
    internal static byte[] Reveal()
    {
        // 1) vezmi embedded data
        var masked = LoadDataBlob();

        // 2) unmask XOR-streamem (lehké maskování)
        XorStream(masked);

        // 3) spočítej derivovaný 32B klíč
        var key = DeriveKey32();

        // 4) IV pro CTR = prvních 16 B klíče
        var iv = key.Take(16).ToArray();

        // 5) AES-CTR
        var aesBytes = AesCtrTrf(masked, key, iv);

        // 6) GZip decompress
        using (var gin = new GZipStream(new MemoryStream(aesBytes), CompressionMode.Decompress))
        using (var ms = new MemoryStream())
        {
            // The clears come only after CopyTo has returned, because the GZipStream reads
            // aesBytes lazily and clearing it earlier would corrupt the output.
            gin.CopyTo(ms);
            // vyčisti citlivé buffery
            Array.Clear(key, 0, key.Length);
            Array.Clear(iv, 0, iv.Length);
            Array.Clear(aesBytes, 0, aesBytes.Length);
            return ms.ToArray();
        }
    }

    // ---- 4) AES-CTR ručně přes ECB (kompatibilní s .NET 4.8) ----

    private static byte[] AesCtrTrf(byte[] input, byte[] key, byte[] iv)
    {
        using (var aes = Aes.Create())
        {
            // ECB with no padding turns the encryptor into a raw single-block cipher; CTR only
            // ever encrypts counters, so this one routine both encrypts and decrypts.
            aes.Mode = CipherMode.ECB;
            aes.Padding = PaddingMode.None;
            aes.Key = key;

            // vytvoř keystream jako E(counter) pro každý blok
            var numBlocks = (input.Length + 15) / 16;
            // The output is exactly as long as the input: 33 bytes give numBlocks (33+15)/16 = 3,
            // and the last block uses 1 keystream byte.
            var outBuf = new byte[input.Length];

            using (var enc = aes.CreateEncryptor())
            {
                // aktuální counter inicializovaný z IV
                var counter = new byte[16];
                Buffer.BlockCopy(iv, 0, counter, 0, 16);

                var keyBlock = new byte[16];

                for (int b = 0; b < numBlocks; b++)
                {
                    // ks = E(counter)
                    enc.TransformBlock(counter, 0, 16, keyBlock, 0);

                    // xor s plaintextem
                    int baseIdx = b * 16;
                    // Limits the XOR to the bytes left, so a short final block never reads past
                    // input.
                    int len = Math.Min(16, input.Length - baseIdx);
                    for (int i = 0; i < len; i++)
                        outBuf[baseIdx + i] = (byte)(input[baseIdx + i] ^ keyBlock[i]);

                    // inkrementuj counter (big-endian)
                    for (int j = 15; j >= 0; j--)
                    {
                        // The counter increments as one 128-bit big-endian number: a counter
                        // ending 00 FF becomes 01 00. All FF bytes wrap to zeros, because no byte
                        // stops the loop.
                        unchecked { counter[j]++; }
                        if (counter[j] != 0) break;
                    }
                }

                // The keystream and counter buffers are wiped before the result leaves the method.
                Array.Clear(keyBlock, 0, keyBlock.Length);
                Array.Clear(counter, 0, counter.Length);
                return outBuf;
            }
        }
    }

    // ---- util ----

    private static byte[] Concat(params byte[][] arrs)
    {
        // Two passes: the first sizes the result, the second copies each array at a running
        // offset, so the inputs appear in argument order.
        int total = 0; foreach (var a in arrs) total += a.Length;
        var res = new byte[total];
        int off = 0;
        foreach (var a in arrs)
        {
            Buffer.BlockCopy(a, 0, res, off, a.Length);
            off += a.Length;
        }
        return res;
    }
}



namespace Syvafen.Fenix.Security
{
    public static class Base64Extensions
    {
        /// <summary>
        /// 2 bytes encode to "AAA=" and come back as "AAA".
        /// </summary>
        public static string ToBase64NoPadding(this byte[] data)
        {
            return Convert.ToBase64String(data).TrimEnd('=');
        }

        public static byte[] FromBase64NoPadding(this string base64)
        {
            // Restores the padding stripped by ToBase64NoPadding: a 22-character string has mod4 2
            // and gets two '=' to reach 24. A remainder of 1 gets three '=', which
            // FromBase64String rejects.
            var mod4 = base64.Length % 4;
            if (mod4 > 0)
                base64 = base64.PadRight(base64.Length + (4 - mod4), '=');

            return Convert.FromBase64String(base64);
        }
    }

    /// <summary>
    /// Instances carry no data; every property reads and writes the shared static ci.
    /// </summary>
    public class Connection
    {
        internal class ConnectionInfo
        {
            public ESupportedProviders Provider;
            public string DSN;
            public string Server;
            public string Database;
            public string FxUzivatel;
            public string DbLogin;
            public string DbLoginPWD;
            public ETypUzivatele TypUzivatele;
            public int IdUziv;
            public string ConnString;
            public string OsobaOrganizaceUid;
            public string OsobaOrganizaceNazev;
            public bool LoggedIn;

            /// <summary>
            /// Only the two providers that getSupportedProviderFromStringParam can return are
            /// handled; Oracle_MS_OLEDB and Unknown reach default and throw.
            /// </summary>
            public string BuildConnectionString()
            {
                switch (Provider)
                {
                    case (ESupportedProviders.MSSQL_OLEDB):
                        return "Provider=" + "SQLOLEDB.1" + ";" +
                               "Persist Security Info=True" + ";" +
                               "Data Source=" + Server + ";" +
                               "Initial Catalog=" + Database + ";" +
                               "User ID=" + DbLogin + ";" +
                               "Password=" + DbLoginPWD;
                    case (ESupportedProviders.Oracle_Ora_OLEDB):
                        return "Provider=" + "OraOLEDB.Oracle" + ";" +
                               "Data Source=" + Server + ";" +
                               "User ID=" + DbLogin + ";" +
                               "Password=" + DbLoginPWD;
                    default:
                        throw new Exception("Neočekávaný typ OLE DB Providera: " + Provider.ToString());
                }
            }
        }

        internal enum actionUserAccessTypeEnum
        {
            OneselfOnly = 0,
            OneselfOrAdmin = 1,
            AdminOnly = 2,
            AdminAndNotOneself = 3
        }

        /// <summary>
        /// Static, so the last Connection built with the bool constructor sets the flag for the
        /// whole process.
        /// </summary>
        static bool _throughComInterfaceCalled = false;

        /// <summary>
        /// C# picks this overload for new Connection(), so that form leaves the shared flag
        /// unchanged.
        /// </summary>
        public Connection() { }

        public Connection(bool throughComInterfaceCalled = false)
        {
            _throughComInterfaceCalled = throughComInterfaceCalled;
        }

        internal static bool ThroughComInterfaceCalled
        {
            get { return _throughComInterfaceCalled; }
        }

        public enum ESupportedProviders { Unknown = -1, MSSQL_OLEDB = 0, Oracle_MS_OLEDB = 1, Oracle_Ora_OLEDB = 2 };
        public enum ETypUzivatele { Standard = 0, Admin = 1, DBO = 2 };

        /// <summary>
        /// The single shared session record; replacing it would lose login state for every caller.
        /// </summary>
        private static ConnectionInfo ci = new ConnectionInfo();
        private static string _moduleShortcut = string.Empty;

        internal static string ConnectionString { get { return ci.ConnString; } }
        internal static string ModuleShortcut { get { return _moduleShortcut; } }

        public static string FxUzivatel
        {
            get
            {
                return ci.FxUzivatel;
            }
            internal set
            {
                // The comparison is case-sensitive, so renaming the user even by letter case ends
                // the login, while setting the same name keeps it.
                if (ci.FxUzivatel != value) ci.LoggedIn = false;
                ci.FxUzivatel = value;
            }
        }

        internal static bool LoggedIn
        {
            get
            {
                return ci.LoggedIn;
            }
            set
            {
                ci.LoggedIn = value;
            }
        }

        public static int IdUziv
        {
            get
            {
                return ci.IdUziv;
            }
            internal set
            {
                ci.IdUziv = value;
            }
        }

        public static ETypUzivatele TypUzivatele
        {
            get
            {
                return ci.TypUzivatele;
            }
            internal set
            {
                ci.TypUzivatele = value;
            }
        }

        public static string OsobaOrganizaceUid
        {
            get
            {
                return ci.OsobaOrganizaceUid;
            }
            internal set
            {
                ci.OsobaOrganizaceUid = value;
            }
        }
        public static string OsobaOrganizaceNazev
        {
            get
            {
                return ci.OsobaOrganizaceNazev;
            }
            internal set
            {
                ci.OsobaOrganizaceNazev = value;
            }
        }

        public void SetDbConnection(string provider, string server, string database, string dbLogin, string dbLoginPWD, string moduleShortcut)
        {
            // Any reconfiguration first drops the login state, so a session never outlives a
            // change of database.
            ci.LoggedIn = false;
            ci.Provider = getSupportedProviderFromStringParam(provider);
            ci.Server = server;
            ci.Database = database;
            ci.DbLogin = dbLogin;
            ci.DbLoginPWD = dbLoginPWD;
            // It must follow the field assignments above, because BuildConnectionString reads
            // Server, Database, DbLogin and DbLoginPWD from ci.
            ci.ConnString = ci.BuildConnectionString();
            _moduleShortcut = moduleShortcut.Trim();
            User.ResetLoginKey();
        }

        private static ESupportedProviders getSupportedProviderFromStringParam(string provider)
        {
            // " ora " becomes "ORA" and selects Oracle; any other text, including empty, falls
            // back to MSSQL.
            var p = provider.Trim().ToUpper();

            if (p == "O" || p == "ORA" || p == "ORACLE") return ESupportedProviders.Oracle_Ora_OLEDB;
            return ESupportedProviders.MSSQL_OLEDB;
        }


        //
        // Kontrola oprávnění uživatele
        //

        internal static void FenixUserAuthorisation(string actionDescription, actionUserAccessTypeEnum actionUserAccess, string login)
        {
            // The three listed access types compare against the target login; for AdminOnly the
            // login is blanked, so it never appears in log text or comparisons.
            if (actionUserAccess == actionUserAccessTypeEnum.OneselfOnly || actionUserAccess == actionUserAccessTypeEnum.OneselfOrAdmin || actionUserAccess == actionUserAccessTypeEnum.AdminAndNotOneself)
            {
            }
            else
            {
                login = String.Empty;
            }

            // Every access type requires a logged-in Fenix user; none can pass without one.
            if (String.IsNullOrWhiteSpace(Connection.FxUzivatel))
            {
                var e = "Chyba oprávnění - není přihlášen žádný uživatel\u00A0!";
                UdalostFenixList.ZapisUdalostFenix(actionDescription + " " + ((login == String.Empty) ? String.Empty : "\"" + login + "\"") + ". " + e, UdalostFenixList.c_emptyString, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(e);
            }

            // The self-match applies only to OneselfOnly and OneselfOrAdmin; for
            // AdminAndNotOneself, matching the own login leads to rejection further on, not to
            // access.
            bool pristupSamSobe = false;
            if (actionUserAccess == actionUserAccessTypeEnum.OneselfOnly || actionUserAccess == actionUserAccessTypeEnum.OneselfOrAdmin)
            {
                // Case-insensitive: FxUzivatel "Novak" and login "novak" count as the same user.
                if (Connection.FxUzivatel.ToLower() == login.ToLower())
                    pristupSamSobe = true;
            }

            // A self-match ends the check with no database lookup.
            if (!pristupSamSobe)
            {
                // dál vyžaduji práva
                if (actionUserAccess == actionUserAccessTypeEnum.OneselfOrAdmin || actionUserAccess == actionUserAccessTypeEnum.AdminOnly || actionUserAccess == actionUserAccessTypeEnum.AdminAndNotOneself)
                {
                    // musím se podívat na uživatelská práva
                    var d = new Data();
                    // The stored login is trimmed and lower-cased, but the current name is only
                    // lower-cased, so surrounding spaces in FxUzivatel prevent a match.
                    var uziv = d.GetUsers().Find(u => (u.LoginUziv.Trim().ToLower() == Connection.FxUzivatel.ToLower()));
                    // TypUziv 0 means not an admin, matching ETypUzivatele where Standard is 0 and
                    // Admin and DBO are 1 and 2.
                    if (uziv.TypUziv < 1)
                    {
                        var e = "Chyba oprávnění - je vyžadován uživatel s oprávněním správce\u00A0!";
                        UdalostFenixList.ZapisUdalostFenix(actionDescription + ((login == String.Empty) ? String.Empty : "\"" + login + "\"") + ". " + e, Fenix.Security.Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                        throw new Exception(e);
                    }
                    else if (actionUserAccess == actionUserAccessTypeEnum.AdminAndNotOneself && Connection.FxUzivatel.ToLower() == login.ToLower())
                    {
                        // Reached only by an admin running an AdminAndNotOneself action on their
                        // own login; with Novak acting on "novak" the operation is refused.
                        var e = "Chyba přístupu - operaci nelze provádět nad vlastním účtem\u00A0!";
                        UdalostFenixList.ZapisUdalostFenix(actionDescription + ((login == String.Empty) ? String.Empty : "\"" + login + "\"") + ". " + e, Fenix.Security.Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                        throw new Exception(e);
                    }
                }
                else
                {
                    // Only OneselfOnly arrives here, because the condition above admits the other
                    // three types; its non-self case is always refused.
                    var e = "Chyba oprávnění - neoprávněný přístup k datům jiného uživatele\u00A0!";
                    UdalostFenixList.ZapisUdalostFenix(actionDescription + " " + ((login == String.Empty) ? String.Empty : "\"" + login + "\"") + ". " + e, Fenix.Security.Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                    throw new Exception(e);
                }
            }
        }

    }

    /// <summary>
    /// Třída pro šifrování a dešifrování textových řetězců
    /// </summary>
    internal sealed class Crypto
    {
        /// <summary>
        /// One provider per instance; Crypt and Decrypt both overwrite its IV, so one instance must
        /// not be shared across threads.
        /// </summary>
        private System.Security.Cryptography.AesCryptoServiceProvider _crypt;

        /// <summary>
        /// Konstruktor třídy
        /// </summary>
        public Crypto()
        {
            init(getDefaultKey());
        }

        /// <summary>
        /// Konstruktor třídy
        /// </summary>
        /// <param name="key">Klíč pro šifrování</param>
        public Crypto(byte[] key)
        {
            init(key);
        }

        /// <summary>
        /// Metoda šifruje dodaný textový řetězec
        /// </summary>
        /// <param name="stringToCrypt">Textový řetězec k zašifrování</param>
        public string Crypt(string stringToCrypt)
        {
            string encrypted = null;
            if (!Object.Equals(stringToCrypt, null))
            {
                // A fresh IV for each call makes equal plaintexts produce different ciphertexts.
                _crypt.GenerateIV();

                using (MemoryStream memStrm = new MemoryStream())
                {
                    // The IV goes in front of the ciphertext unencrypted so that Decrypt can read
                    // it back from the first 16 bytes.
                    memStrm.Write(_crypt.IV, 0, _crypt.IV.Length);

                    var encryptor = _crypt.CreateEncryptor();

                    using (var cryptStrm = new CryptoStream(memStrm, encryptor,
                        CryptoStreamMode.Write))
                    {
                        using (StreamWriter strmW = new StreamWriter(cryptStrm))
                        {
                            strmW.Write(stringToCrypt);
                        }
                    }

                    // ToArray is called after the inner usings close the streams; the final padded
                    // block is written only when the CryptoStream is disposed, and a MemoryStream
                    // still allows ToArray once closed.
                    encrypted = Convert.ToBase64String(memStrm.ToArray());
                }
            }
            return encrypted;
        }


        /// <summary>
        /// Metoda dešifruje dodaný textový řetězec
        /// </summary>
        /// <param name="stringToDecrypt">Textový řetězec k dešifrování</param>
        public string Decrypt(string stringToDecrypt)
        {
            string decrypted = null;
            if (!Object.Equals(stringToDecrypt, null))
            {
                using (MemoryStream memStrm = new MemoryStream(Convert.FromBase64String(stringToDecrypt)))
                {
                    // First get the IV out of the stream             
                    byte[] iv = new byte[16];
                    // The IV length matches the 16-byte AES block written by Crypt.
                    memStrm.Read(iv, 0, 16);
                    // The IV must be set before CreateDecryptor, which captures the current key
                    // and IV.
                    _crypt.IV = iv;

                    var decryptor = _crypt.CreateDecryptor();

                    using (var cryptStrm = new CryptoStream(memStrm, decryptor,
                        CryptoStreamMode.Read))
                    {
                        using (StreamReader strmR = new StreamReader(cryptStrm))
                        {
                            decrypted = strmR.ReadToEnd();
                        }
                    }
                }
            }

            return decrypted;
        }

        /// <summary>
        /// KeySize is set before Key, so the key passed in must be 32 bytes to keep AES-256.
        /// </summary>
        private void init(byte[] key)
        {
            this._crypt = new System.Security.Cryptography.AesCryptoServiceProvider();
            this._crypt.Padding = System.Security.Cryptography.PaddingMode.PKCS7;
            this._crypt.Mode = System.Security.Cryptography.CipherMode.CBC;
            this._crypt.KeySize = 256;
            this._crypt.Key = key;
        }

        /// <summary>
        /// Its 32 bytes match the 256-bit KeySize that init requires.
        /// </summary>
        private byte[] getDefaultKey()
        {
            return new byte[32];
        }
    }
}
