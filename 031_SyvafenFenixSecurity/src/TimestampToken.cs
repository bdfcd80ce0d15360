/*
 * Turns a date and time, to the minute, into a small encrypted token and back. BuildPayload packs
 * a version byte and the two-digit year, month, day, hour and minute as BCD bytes. It then appends
 * a CRC-16/CCITT-FALSE checksum over those six bytes, and the eight bytes are AES-CBC encrypted
 * with the caller's key and IV. Decryption reverses this and accepts the token only if its length,
 * version, checksum, BCD digits and date ranges all check out. Seconds, time zone and century are
 * not stored, so a decoded value lies in 2000–2099 with zero seconds.
 */
using System;
using System.IO;
using System.Security.Cryptography;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Záznam ve formátu:
    /// offset size   pojmenování
    /// 0      1      Version
    /// 1      1      Rok 2 cifry (00 - 99), BCD
    /// 2      1      Měsíc – 01 - 12, BCD
    /// 3      1      Den – 01 - 31, BCD
    /// 4      1      Hodina – 00 - 23 BCD
    /// 5      1      Minuta – 00 – 59, BCD
    /// 6      2      CRC16/CCITT-FALSE nad Version až Minuta
    /// </summary>
    public static class TimestampToken
    {
        /// <summary>
        /// Written as the first payload byte and required unchanged when decoding; a token with any
        /// other first byte is rejected.
        /// </summary>
        private const byte Version = 1;

        /// <summary>
        /// Vrátí šifrovaný token jako byte[16] ve formátu Version, Year, Month, Day, Hour, Minute, CRC16-high, CRC16-low
        /// </summary>
        public static byte[] EncryptToken(DateTime dt, byte[] key, byte[] iv)
        {
            // Payload 8 B (formát výše).
            byte[] payload = BuildPayload(dt);

            // Šifruj celých 8 B zadaným klíčem a IV.
            byte[] cipher = EncryptAesCbc(payload, key, iv);

            // PKCS7 pads the 8-byte payload to one full 16-byte AES block, so the result is 16
            // bytes.
            return cipher;
        }

        /// <summary>
        /// Vrací success=false když se stalo něco, co nepovažuje v pořádku -> použít UTC now
        /// 
        /// Postup: Decrypt(token) → payload; kontrola délky, CRC a rozsahů.
        /// </summary>
        public static bool TryDecryptToken(byte[] cipherBytes, byte[] key, byte[] iv, out DateTime dt, out TokenFailureReason reason)
        {
            // Every failure path leaves this current UTC time in dt, together with a reason, so
            // callers can use dt directly even when the method returns false.
            dt = DateTime.UtcNow;
            reason = TokenFailureReason.None;

            byte[] plainText;
            try
            {
                plainText = DecryptAesCbc(cipherBytes, key, iv);
            }
            catch (CryptographicException)
            {
                // A key or IV the algorithm cannot accept, or a wrong key or IV that leaves
                // invalid padding, ends up here.
                reason = TokenFailureReason.CryptoFailed; // např. chybný key/IV → padding chyba
                return false;
            }
            catch
            {
                // Any other exception, such as the one MemoryStream throws for a null cipherBytes,
                // is reported as UnexpectedError.
                reason = TokenFailureReason.UnexpectedError;
                return false;
            }

            // Důležité: délka po dedpadování MUSÍ být přesně 8 B.
            if (plainText.Length != 8)
            {
                // A wrong key can still produce valid padding by chance; this length check and the
                // CRC check inside TryParsePayload then reject the result.
                reason = TokenFailureReason.FormatInvalid;
                return false;
            }

            if (!TryParsePayload(plainText, out dt))
            {
                reason = TokenFailureReason.FormatInvalid; // CRC/Version/rozsahy neprošly
                return false;
            }

            return true; // reason = None
        }

        // ============ Payload (Version, Y,M,D,H,M) ============

        private static byte[] BuildPayload(DateTime dt)
        {
            // Only the last two digits of the year are stored, e.g. 2025 becomes 25, and decoding
            // always assumes 20xx.
            int yy = dt.Year % 100;
            int mm = dt.Month;
            int dd = dt.Day;
            int hh = dt.Hour;     // 00–23
            int min = dt.Minute;   // 00–59
            if (yy < 0 || yy > 99) throw new ArgumentOutOfRangeException(nameof(dt.Year));
            if (mm < 1 || mm > 12) throw new ArgumentOutOfRangeException(nameof(dt.Month));
            if (dd < 1 || dd > 31) throw new ArgumentOutOfRangeException(nameof(dt.Day));
            if (hh < 0 || hh > 23) throw new ArgumentOutOfRangeException(nameof(dt.Hour));
            if (min < 0 || min > 59) throw new ArgumentOutOfRangeException(nameof(dt.Minute));

            byte[] p = new byte[8];
            int i = 0;
            p[i++] = Version;
            p[i++] = ToBcd(yy);     // Year (00–99)
            p[i++] = ToBcd(mm);     // Month (01–12)
            p[i++] = ToBcd(dd);     // Day (01–31)
            p[i++] = ToBcd(hh);     // Hour (00–23)
            p[i++] = ToBcd(min);    // Minute (00–59)
            // The checksum covers bytes 0–5 and is stored big-endian, with the high byte at offset
            // 6.
            ushort crc = Crc16CcittFalse(p, 0, 6);
            p[i++] = (byte)(crc >> 8);     // CRC high
            p[i++] = (byte)(crc & 0xFF);   // CRC low

            return p;
        }

        private static bool TryParsePayload(byte[] payload, out DateTime dt)
        {
            dt = DateTime.UtcNow;

            if (payload.Length != 8)
            {
                return false;
            }

            if (payload[0] != Version) return false;
            // Rebuilds the stored checksum big-endian and compares it with one recomputed over
            // bytes 0–5, so a change confined to a single byte is always caught.
            ushort crc = (ushort)((payload[6] << 8) | payload[7]);
            ushort calc = Crc16CcittFalse(payload, 0, 6);
            if (crc != calc) return false;

            // FromBcd returns -1 for a nibble above 9, and the range checks below then reject the
            // payload.
            int yy = FromBcd(payload[1]);
            int mm = FromBcd(payload[2]);
            int dd = FromBcd(payload[3]);
            int hh = FromBcd(payload[4]);
            int min = FromBcd(payload[5]);

            if (yy < 0 || yy > 99) return false;        // yy ∈ 00–99
            if (mm < 1 || mm > 12) return false;        // mm ∈ 01–12
            if (dd < 1 || dd > 31) return false;        // dd ∈ 01–31
            if (hh < 0 || hh > 23) return false;        // hh ∈ 00–23
            if (min < 0 || min > 59) return false;      // mi ∈ 00–59

            int year = 2000 + yy;
            try
            {
                // The DateTime constructor rejects days the month does not have, such as 30
                // February or 31 April, which the range checks alone let through. The result's
                // Kind is Unspecified.
                dt = new DateTime(year, mm, dd, hh, min, 0);
                return true;
            }
            catch
            {
                // Nevalidní kombinace (např. 30. 2.)
                return false;
            }
        }

        // BCD helpers
        private static byte ToBcd(int val)
        {
            // E.g. 59 gives high nibble 5 and low nibble 9, so 0x59. Callers pass only values from
            // 0 to 99, which keeps the high nibble a single digit.
            int hi = val / 10;
            int lo = val % 10;
            return (byte)((hi << 4) | lo);
        }

        private static int FromBcd(byte b)
        {
            // E.g. 0x23 gives 23, while 0x2A has low nibble 10 and gives -1.
            int hi = (b >> 4) & 0x0F;
            int lo = b & 0x0F;
            int val = hi * 10 + lo;
            return (hi > 9 || lo > 9) ? -1 : val;
        }

        // CRC-16/CCITT-FALSE helper
        private static ushort Crc16CcittFalse(byte[] data, int offset, int count)
        {
            // Initial value 0xFFFF and polynomial 0x1021; bits are processed most significant
            // first, with no reflection and no final XOR.
            const ushort poly = 0x1021; ushort crc = 0xFFFF;
            for (int i = 0; i < count; i++)
            {
                // Each byte is shifted into the high half of the register before its eight bits
                // are processed.
                crc ^= (ushort)(data[offset + i] << 8);
                for (int b = 0; b < 8; b++)
                {
                    if ((crc & 0x8000) != 0)
                    {
                        crc = (ushort)((crc << 1) ^ poly);
                    }
                    else
                    {
                        crc <<= 1;
                    }
                }
            }
            return crc;
        }

        // ============ AES-CBC wrappers ============

        private static byte[] EncryptAesCbc(byte[] plain, byte[] key, byte[] iv)
        {
            using (Aes aes = Aes.Create())
            {
                aes.Mode = CipherMode.CBC;
                aes.Padding = PaddingMode.PKCS7;
                aes.Key = key;
                aes.IV = iv;

                using (var ms = new MemoryStream())
                {
                    // The CryptoStream must be disposed before ToArray so that the final padded
                    // block gets written. MemoryStream.ToArray still works after that dispose has
                    // closed the stream.
                    using (var cs = new CryptoStream(ms, aes.CreateEncryptor(), CryptoStreamMode.Write))
                    {
                        cs.Write(plain, 0, plain.Length);
                    }
                    return ms.ToArray();
                }
            }
        }

        private static byte[] DecryptAesCbc(byte[] cipher, byte[] key, byte[] iv)
        {
            using (Aes aes = Aes.Create())
            {
                aes.Mode = CipherMode.CBC;
                aes.Padding = PaddingMode.PKCS7;
                aes.Key = key;
                aes.IV = iv;

                using (var ms = new MemoryStream(cipher))
                using (var cs = new CryptoStream(ms, aes.CreateDecryptor(), CryptoStreamMode.Read))
                using (var outMs = new MemoryStream())
                {
                    // Reading through the decrypting stream strips the PKCS7 padding, so an 8-byte
                    // payload comes back as exactly 8 bytes. Invalid padding throws
                    // CryptographicException here.
                    cs.CopyTo(outMs);
                    return outMs.ToArray();
                }
            }
        }
    }
}
