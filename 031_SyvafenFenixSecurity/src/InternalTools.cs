/*
 * Static helpers for the security code: salted PBKDF2 hashing, byte concatenation and XOR, a byte
 * comparison that scans the whole length once lengths match, embedded-resource loading, a
 * key=value text parser, numbered error-message stacking, length-limited prepending and enabling
 * TLS protocol flags. HashData produces the salt and hash pairs, and ParseKeyValueFile reads the
 * decrypted response text, both for EmergencyResetRequest. No method keeps state; the only shared
 * values are the salt size, hash size and iteration constants.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.IO;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;

namespace Syvafen.Fenix.Security {
    internal static class InternalTools {
        /// <summary>
        /// Together these fix the format of every salt and hash pair: 24-byte salts, 32-byte
        /// outputs and 250000 PBKDF2 rounds with SHA-512. Changing any of them makes recomputed
        /// hashes differ from earlier ones.
        /// </summary>
        internal const int SaltSize = 24;

        private const int HashSize = 32;

        private const int Iterations = 250000;

        /// <summary>
        /// Concatenates part1 and then part2 into a new array; for example, {1,2} and {3} give
        /// {1,2,3}.
        /// </summary>
        internal static byte[] CombineKeys(byte[] part1, byte[] part2) {
            byte[] combined = new byte[part1.Length + part2.Length];
            Buffer.BlockCopy(part1, 0, combined, 0, part1.Length);
            Buffer.BlockCopy(part2, 0, combined, part1.Length, part2.Length);
            return combined;
        }

        internal static byte[] CombineKeys(byte[] part1, byte[] part2, byte[] part3)
        {
            return CombineKeys(CombineKeys(part1, part2), part3);
        }

        /// <summary>
        /// Puts the new message on top with the next number; for example, 'disk full' plus 'net
        /// down' gives '(2) net down', a newline, then '(1) disk full'. Text without a leading
        /// number is first numbered (1).
        /// </summary>
        internal static string AddErrorMessageRow(string errTxt, string errTxtNew) {
            int extractedNumber = ExtractNumberFromStart(errTxt);
            if (extractedNumber == 0) {
                errTxt = string.Format("({0}) {1}", ++extractedNumber, errTxt);
            }
            errTxt = string.Format("({0}) {1}{2}{3}", ++extractedNumber, errTxtNew, Environment.NewLine, errTxt);
            return errTxt;
        }

        private static int ExtractNumberFromStart(string input) {
            Match match = Regex.Match(input, "^\\((\\d+)\\)");
            if (match.Success) {
                return int.Parse(match.Groups[1].Value);
            }
            return 0;
        }

        internal static byte[] LoadEmbeddedResourceBytes(string name)
        {
            var asm = Assembly.GetExecutingAssembly();

            // First throws InvalidOperationException when no resource name ends with '.' plus
            // name, ignoring case, so the null check below only covers a missing stream.
            string resourceName =
                asm.GetManifestResourceNames()
                   .First(n => n.EndsWith("." + name,
                           StringComparison.OrdinalIgnoreCase));

            using (Stream s = asm.GetManifestResourceStream(resourceName))
            {
                if (s == null)
                    throw new InvalidOperationException("Resource not found " + name);

                using (var ms = new MemoryStream())
                {
                    s.CopyTo(ms);
                    return ms.ToArray();
                }
            }
        }

        internal static string LoadEmbeddedResourceString(string name)
        {
            byte[] fileBytes = LoadEmbeddedResourceBytes(name);
            return Encoding.UTF8.GetString(fileBytes);
        }

        /// <summary>
        /// Key bytes repeat cyclically; with a 3-byte key, data byte 4 uses key byte 1.
        /// </summary>
        internal static byte[] XorData(byte[] data, byte[] key) {
			byte[] array = new byte[data.Length];
			for (int i = 0; i < data.Length; i++) {
				array[i] = (byte)(data[i] ^ key[i % key.Length]);
			}
			return array;
		}

		/// <summary>
		/// ORs the differences over the full length instead of returning at the first mismatch, so
		/// the loop's run time does not depend on where the bytes differ. Null input or unequal
		/// lengths return false at once.
		/// </summary>
		internal static bool SecureEquals(byte[] a, byte[] b) {
			if (a == null || b == null || a.Length != b.Length) {
				return false;
			}
			int difference = 0;
			for (int i = 0; i < a.Length; i++) {
				difference |= (a[i] ^ b[i]);
			}
			return difference == 0;
		}
		
		/// <summary>
		/// Draws a fresh 24-byte salt, so two calls on the same data give different hashes.
		/// </summary>
		internal static PwdCredencialBytes HashData (string Data) {
            PwdCredencialBytes pwdCredBytes = new PwdCredencialBytes();

            pwdCredBytes.Salt = new byte[SaltSize];
            using (RandomNumberGenerator rng = RandomNumberGenerator.Create()) {
                rng.GetBytes(pwdCredBytes.Salt);
            }

            pwdCredBytes.Hash = MakeHash(Data, pwdCredBytes.Salt);

            return pwdCredBytes;
        }

        /// <summary>
        /// Reuses the given salt, so the same data reproduces an earlier hash.
        /// </summary>
        internal static PwdCredencialBytes HashData (string Data, byte[] salt) {
            PwdCredencialBytes pwdCredBytes = new PwdCredencialBytes();

            pwdCredBytes.Salt = salt;

            pwdCredBytes.Hash = MakeHash(Data, pwdCredBytes.Salt);

            return pwdCredBytes;
        }

        internal static byte[] MakeHash(string password, byte[] salt) {
            using (Rfc2898DeriveBytes derive = new Rfc2898DeriveBytes(password, salt, Iterations, HashAlgorithmName.SHA512)) {
                return derive.GetBytes(HashSize);
            }
        }

        /// <summary>
        /// Prepends newItem and, if the result is too long, cuts at the last separator at or before
        /// maxLength, dropping the oldest items; for example, 'b;c' plus 'a' with max 4 and ';'
        /// gives 'a;b'. With no separator in range, only newItem is returned, even if it is longer
        /// than maxLength.
        /// </summary>
        internal static string PrependWithLimit(string input, string newItem, int maxLength, char separator) {
			if (string.IsNullOrEmpty(newItem)) {
				return input ?? string.Empty;
			}

			string text = (string.IsNullOrEmpty(input) ? newItem : (newItem + separator + input));

			if (text.Length <= maxLength) {
				return text;
			}

			int cutIndex = text.LastIndexOf(separator, maxLength);
			if (cutIndex == -1) {
				return newItem;
			}

			return text.Substring(0, cutIndex);
		}

        /// <summary>
        /// Keys are case-insensitive and trimmed, and later duplicates overwrite earlier ones.
        /// Lines without '=' or starting with '=' are skipped. Values keep any further '=', so 'K =
        /// a=b' maps K to 'a=b'.
        /// </summary>
        internal static Dictionary<string, string> ParseKeyValueFile(string content) {
			Dictionary<string, string> dictionary = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
			foreach (string item in content.Split(new char[2] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries)) {
				int equalsIndex = item.IndexOf('=');
				if (equalsIndex > 0) {
					dictionary[item.Substring(0, equalsIndex).Trim()] = item.Substring(equalsIndex + 1).Trim();
				}
			}
			return dictionary;
		}

		internal static void SetSecurityProtocols() {
			// When the runtime already lets the OS choose protocols, that choice is kept as is.
			if (ServicePointManager.SecurityProtocol == SecurityProtocolType.SystemDefault) {
				return;
			}

			// Each protocol is added in its own try, so an enum value the runtime rejects does not
			// stop the rest from being added.
			try {
				if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls)) {
					ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls;
				}
			}
			catch {
			}

			try {
				if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls11)) {
					ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls11;
				}
			}
			catch {
			}

			try {
				if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls12)) {
					ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls12;
				}
			}
			catch {
			}

			try {
				if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls13)) {
					ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls13;
				}
			}
			catch {
			}
		}
	}
}
