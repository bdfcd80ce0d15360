/*
 * Shared helpers that turn encrypted credential files into plain bytes and a confirmation hash.
 * ParseHex turns the hex decoding code into an AES key, and AES_Decrypt and RemovePadding recover
 * the stored text. ComputeConfirmationHash joins the recovered values as CRLF-terminated fields in
 * a zero-filled buffer and hashes it with SHA-256, using AppendCRLF and FillBytes as its byte
 * helpers. The constants name the files the decode step reads from the source directory and writes
 * to its temporary directories.
 */
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
{
    internal sealed class CsuisGlobals
    {
        /// <summary>
        /// AESKEY_C, LOGIN_C and PASSWD_C hold Base64 text that is AES-decrypted into the matching
        /// .DEC names.
        /// </summary>
        internal const string AeskeyFile = "AESKEY_C.TXT";
        internal const string AeskeyFileDecrypted = "AESKEY.DEC";
        internal const string LoginFile = "LOGIN_C.TXT";
        internal const string LoginFileDecrypted = "LOGIN.DEC";
        internal const string PassDtransFile = "DTRANS_PWD.TXT";
        internal const string PassPacFile = "PAC_PWD.TXT";
        internal const string PassPhoneEncFile = "_PASS_PHONE_ENC.TXT";
        internal const string PassPhoneFile = "PHONE_PWD.TXT";
        internal const string PasswdFile = "PASSWD_C.TXT";
        internal const string PasswdFileDecrypted = "PASSWD.DEC";
        internal const string PasswdPlainFile = "PASSWD_PLAIN.TXT";

        /// <summary>
        /// These four files are copied as plain text and become the first four fields of the
        /// confirmation hash.
        /// </summary>
        internal const string UjedIdFile = "UJEID.TXT";
        internal const string DatNarFile = "DATNAR.TXT";
        internal const string JmeZoFile = "JMEZO.TXT";
        internal const string PriZoFile = "PRIZO.TXT";

        /// <summary>
        /// Reads each pair of hex digits, in either case, as one byte, so "0aFF" gives {0x0A, 0xFF}
        /// and 64 characters give a 32-byte key. An odd length makes the last Substring throw
        /// ArgumentOutOfRangeException, and a non-hex digit makes Convert.ToByte throw
        /// FormatException.
        /// </summary>
        public static byte[] ParseHex(string inputHex)
        {
            return Enumerable.Range(0, inputHex.Length)
                .Where(x => x % 2 == 0)
                .Select(x => Convert.ToByte(inputHex.Substring(x, 2), 16))
                .ToArray();
        }

        /// <summary>
        /// Returns true when the directory already exists or exists after CreateDirectory. A
        /// failure inside CreateDirectory throws instead of returning false.
        /// </summary>
        internal static bool CreateFilePath(string tempFilePath, out string errorMessage)
        {
            if (!Directory.Exists(tempFilePath))
            {
                Directory.CreateDirectory(tempFilePath);
                if (Directory.Exists(tempFilePath))
                {
                    errorMessage = string.Empty;
                    return true;
                }
                else
                {
                    errorMessage = $"Vytvoření adresáře \"{tempFilePath}\" se nezdařilo.";
                    return false;
                }
            }
            else
            {
                errorMessage=string.Empty;
                return true;
            }
        }

        /// <summary>
        /// Uses AES-256 in ECB mode with no padding. The key must be exactly 32 bytes and the input
        /// a multiple of 16 bytes, or the cipher throws. Fill bytes stay in the result for
        /// RemovePadding to deal with.
        /// </summary>
        public static byte[] AES_Decrypt(byte[] bytesToBeDecrypted, byte[] passwordBytes)
        {
            byte[] decryptedBytes = null;
            using (MemoryStream ms = new MemoryStream())
            {
                using (AesManaged AES = new AesManaged())
                {
                    AES.KeySize = 256;
                    AES.Padding = PaddingMode.None;
                    AES.Key = passwordBytes;
                    AES.Mode = CipherMode.ECB;
                    using (var cs = new CryptoStream(ms, AES.CreateDecryptor(), CryptoStreamMode.Write))
                    {
                        cs.Write(bytesToBeDecrypted, 0, bytesToBeDecrypted.Length);
                        // Closing the CryptoStream flushes the final block into the memory stream,
                        // and this must happen before ToArray reads it.
                        cs.Close();
                    }
                    decryptedBytes = ms.ToArray();
                }
            }
            return decryptedBytes;
        }

        /// <summary>
        /// For input shorter than 17 bytes, returns the bytes before the first carriage return
        /// (13); for example 'a','b',13,10 followed by fill gives "ab". Input of 17 bytes or more,
        /// or input with no carriage return, yields an empty array, which callers read as an empty
        /// string.
        /// </summary>
        public static byte[] RemovePadding(byte[] decrypted, bool ivPresent)
        {
            byte[] untilCr = new byte[0];
            if (decrypted.Length < 17)
            {
                for (int i = 0; i < decrypted.Length; i++)
                {
                    if (decrypted[i] == 13)
                    {
                        untilCr = new byte[i];
                        Array.Copy(decrypted, untilCr, i);
                        break;
                    }
                }
                if (untilCr.Length == decrypted.Length && untilCr[untilCr.Length - 1] < 13)
                {
                    int padding = untilCr.Length - untilCr[untilCr.Length - 1];
                    byte[] rectified = new byte[padding];
                    Array.Copy(untilCr, rectified, padding);
                    return rectified;
                }
            }
            return untilCr;
        }

        /// <summary>
        /// Fields enter the buffer in this order, which differs from the parameter order: accEntID,
        /// birthDate, name, surname, the raw AES key, login, passwd. Text fields are ASCII-encoded,
        /// so non-ASCII characters become '?', and each ends in one CRLF; the key gets none. The
        /// result is the SHA-256 digest as 64 lowercase hex characters, and any exception is
        /// rethrown wrapped around the original.
        /// </summary>
        public static string ComputeConfirmationHash(byte[] aesKey, string login, string passwd, string accEntID, string birthDate, string name, string surname)
        {
            try
            {
                byte[] accEntIDBytes = AppendCRLF(Encoding.ASCII.GetBytes(accEntID));
                byte[] birthDateBytes = AppendCRLF(Encoding.ASCII.GetBytes(birthDate));
                byte[] nameBytes = AppendCRLF(Encoding.ASCII.GetBytes(name));
                byte[] surnameBytes = AppendCRLF(Encoding.ASCII.GetBytes(surname));
                byte[] loginBytes = AppendCRLF(Encoding.ASCII.GetBytes(login));
                byte[] passwdBytes = AppendCRLF(Encoding.ASCII.GetBytes(passwd));

                int totalLength = aesKey.Length + loginBytes.Length + passwdBytes.Length + accEntIDBytes.Length + birthDateBytes.Length + nameBytes.Length + surnameBytes.Length;

                int remainder = 0;
                byte[] superBase64;
                byte[] additionalZeros = new byte[0];
                int offset;
                // Zero-fills to the next multiple of 64. For example, totalLength = 100 gives remainder 36,
                // a 128-byte buffer and 28 trailing zeros. An exact multiple adds nothing.
                if ((remainder = totalLength % 64) != 0)
                {
                    superBase64 = new byte[totalLength + 64 - remainder];
                    additionalZeros = new byte[64 - remainder];
                    for (int i = 0; i < additionalZeros.Length; i++)
                    {
                        additionalZeros[i] = 0;
                    }

                }
                else
                {
                    superBase64 = new byte[totalLength];
                }


                offset = 0;
                // Each offset += runs before its FillBytes call, so every field starts right after
                // the previous one and the zero fill lands after all the data.
                CsuisGlobals.FillBytes(superBase64, offset, accEntIDBytes);
                FillBytes(superBase64, offset += accEntIDBytes.Length, birthDateBytes);
                FillBytes(superBase64, offset += birthDateBytes.Length, nameBytes);
                FillBytes(superBase64, offset += nameBytes.Length, surnameBytes);
                FillBytes(superBase64, offset += surnameBytes.Length, aesKey);
                FillBytes(superBase64, offset += aesKey.Length, loginBytes);
                FillBytes(superBase64, offset += loginBytes.Length, passwdBytes);
                FillBytes(superBase64, offset += passwdBytes.Length, additionalZeros);

                System.Security.Cryptography.SHA256CryptoServiceProvider sha256 = new SHA256CryptoServiceProvider();
                return BitConverter.ToString(sha256.ComputeHash(superBase64)).Replace("-", "").ToLowerInvariant().Trim();
            }
            catch (Exception ex)
            {
                throw new Exception("Problem generating confirmation hash", ex);
            }

        }

        /// <summary>
        /// Returns the same array if it already ends with 13,10; otherwise returns a new array two
        /// bytes longer, so "AB" becomes 'A','B',13,10. An empty array also gets a CRLF.
        /// </summary>
        public static byte[] AppendCRLF(byte[] decrypted)
        {

            if (decrypted.Length >= 2 && decrypted[decrypted.Length - 2] == 13 && decrypted[decrypted.Length - 1] == 10)
            {
                //Pokud jiz obsahuje konec radky \r\n, tak neresim
            }
            else
            {
                byte[] withCrlf = new byte[decrypted.Length + 2];
                Array.Copy(decrypted, withCrlf, decrypted.Length);
                withCrlf[withCrlf.Length - 2] = 13;
                withCrlf[withCrlf.Length - 1] = 10;
                return withCrlf;
            }
            return decrypted;
        }

        /// <summary>
        /// Has no bounds check of its own: target must have room from offset onward, or the indexer
        /// throws IndexOutOfRangeException.
        /// </summary>
        public static void FillBytes(byte[] target, int offset, byte[] src)
        {
            for (int j = 0; j < src.Length; j++)
            {
                target[offset++] = src[j];
            }
        }

    }
}
