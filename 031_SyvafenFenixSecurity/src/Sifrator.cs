using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace Syvafen.Fenix.Security
{
    internal sealed class Sifrator
    {
        private static TripleDESCryptoServiceProvider TripleDes = new TripleDESCryptoServiceProvider();
        private static Sifrator _Sifrator = new Sifrator("SIFRATOR_KEY_PLACEHOLDER");

        private Sifrator(string key)
        {
            TripleDes.Key = TruncateHash(key, TripleDes.KeySize / 8);
            TripleDes.IV = TruncateHash("", TripleDes.BlockSize / 8);
        }

        private byte[] TruncateHash(string key, int length)
        {
            SHA1CryptoServiceProvider sha1 = new SHA1CryptoServiceProvider();
            byte[] keyBytes = Encoding.Unicode.GetBytes(key);
            byte[] hash = sha1.ComputeHash(keyBytes);
            Array.Resize(ref hash, length);
            return hash;
        }

        public static string EncryptData(string plaintext)
        {
            // Convert the plaintext string to a byte array.
            byte[] plaintextBytes = System.Text.Encoding.Unicode.GetBytes(plaintext);

            // Create the stream.
            System.IO.MemoryStream ms = new System.IO.MemoryStream();
            // Create the encoder to write to the stream.

            CryptoStream encStream = new CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write);

            // Use the encoder to write the byte array to the stream.
            encStream.Write(plaintextBytes, 0, plaintextBytes.Length);
            encStream.FlushFinalBlock();

            // Convert the encoded stream to a Base64 string.
            return System.Convert.ToBase64String(ms.ToArray());
        }

        internal static string DecryptData(string encryptedtext)
        {
            string tmpString = "";

            if (string.IsNullOrEmpty(encryptedtext) | encryptedtext == null)
            {
                return tmpString;
            }

            try
            {
                // Convert the encrypted text string to a byte array.
                byte[] encryptedBytes = System.Convert.FromBase64String(encryptedtext);

                // Create the stream.
                System.IO.MemoryStream ms = new System.IO.MemoryStream();
                // Create the decoder to write to the stream.
                CryptoStream decStream = new CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write);

                // Use the decoder to write the byte array to the stream.
                decStream.Write(encryptedBytes, 0, encryptedBytes.Length);
                decStream.FlushFinalBlock();

                // Convert the decoded stream to a string.
                tmpString = System.Text.Encoding.Unicode.GetString(ms.ToArray());
            }
            catch (Exception)
            {

            }

            return tmpString;

        }
    }
}
