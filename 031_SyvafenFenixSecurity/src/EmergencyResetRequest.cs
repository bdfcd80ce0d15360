/*
 * Runs a two-step offline password reset: CreateRequest writes an encrypted request file that
 * binds the reset to this machine, this Windows user and a time window, and ResetUserPassword
 * later takes a response file, checks it against that request and then resets the stored login's
 * password. Both steps must run on the same instance, because the nonce, file name, expiry string,
 * DPAPI probe bytes and per-request RSA key exist only in its fields. The request is sealed with
 * an embedded public RSA key, and the response must be sealed to the per-request public key that
 * is carried inside the request.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Principal;
using System.Text;
using System.Threading.Tasks;
using System.Xml.Linq;

namespace Syvafen.Fenix.Security {
    public class EmergencyResetRequest {
		/// <summary>
		/// Set only after the request file has been written; ResetUserPassword refuses to continue
		/// while it is empty.
		/// </summary>
		private string requestLogin = string.Empty;
		private string nonce = string.Empty;
		private string requestFileName = string.Empty;
		/// <summary>
		/// Kept as the exact round-trip text written into the file, so ReadResponse can compare the
		/// echoed ExpiresAt as a string and getRemainingTime can parse it back.
		/// </summary>
		private string requestExpirationTime = string.Empty;
        /// <summary>
        /// Random 16 bytes whose DPAPI-protected form goes into the request; the response must echo
        /// that form, and only the same Windows user can unprotect it back to these bytes.
        /// </summary>
        private byte[] probePlain;

        internal string Nonce {
            get { return nonce; }
            private set { nonce = value; }
        }
        internal string RequestFileName {
            get { return requestFileName; }
            private set { requestFileName = value; }
        }

        private const string errorStringInvalidResetResponse = "Neplatný soubor pro reset hesla\u00A0!";

        /// <summary>
        /// Validates input, clamps the lifetime, fills all request state and writes a
        /// '&lt;random&gt;.req' file into path. Calling it again replaces every field, so a
        /// response to an earlier request no longer matches.
        /// </summary>
        public async Task CreateRequest(string login, string path, int minutesValid) {
            if (string.IsNullOrWhiteSpace(login)) {
				throw new Exception(string.Format("Nebyl zadán název účtu pro bezpečnostní reset hesla{0}!", '\u00A0'));
			}

            if (string.IsNullOrWhiteSpace(path)) {
				throw new Exception(string.Format("Nebyla zadána cesta pro vygenerování souboru požadavku na bezpečnostní reset hesla{0}!", '\u00A0'));
			}

            // Zero becomes 30 and anything above 45 becomes 45; for example, 60 yields 45 and 20
            // stays 20.
            if (minutesValid == 0) {
                minutesValid = 30;
            }
            if (minutesValid > 45) {
                minutesValid = 45;
            }

            (string, string)[] pwdCredencialBytesResults = await generPwdCredencialBytesResults(null);

            // The file name comes from a second, independent nonce, so it does not reveal the
            // Nonce value that the response must echo.
            nonce = GenerateNonce();
			requestFileName = string.Format("{0}.req", GenerateNonce());
			probePlain = new byte[16];

            using (RandomNumberGenerator rng = RandomNumberGenerator.Create()) {
                rng.GetBytes(probePlain);
            }

            // CurrentUser scope ties the probe to the Windows account running this code.
            byte[] dpapiProbe = ProtectedData.Protect(probePlain, null, DataProtectionScope.CurrentUser);
			requestExpirationTime = string.Format("{0:o}", DateTime.UtcNow.AddMinutes(minutesValid));

            // Each identity line holds 'salt|hash' from generPwdCredencialBytesResults called with
            // null, which gives a fresh random salt per value; the salts travel in the file so the
            // response can be rechecked later.
            string requestText = "Action=reset-password-request\n" +
                $"Nonce={nonce}\n" +
				"MachineIdHash=" + pwdCredencialBytesResults.Where(c => c.Item1 == "machineId").First().Item2 + "\n" +
				"HostNameHash=" + pwdCredencialBytesResults.Where(c => c.Item1 == "hostname").First().Item2 + "\n" +
				"UserSidHash=" + pwdCredencialBytesResults.Where(c => c.Item1 == "userSid").First().Item2 + "\n" +
				"DpapiProbe=" + dpapiProbe.ToBase64NoPadding() + "\n" +
				"ExpiresAt=" + requestExpirationTime + "\n";

            // The hash covers every line above, including the final newline, and is appended last
            // so it can be split off; ReadResponse applies the same rule to ResponseHash.
            string requestHash = ComputeSha256(requestText);
			requestText += $"RequestHash={requestHash}";
			// EncryptRequest also creates requestRsa, whose private half is the only way to read
			// the response.
			File.WriteAllText(Path.Combine(path, requestFileName), EncryptRequest(requestText), Encoding.UTF8);

            // Stored only after the write succeeds, so a failed write leaves no login, and
            // ResetUserPassword then reports missing credentials.
            requestLogin = login;
            UdalostFenixList.ZapisUdalostFenix("Vytvořen soubor požadavku na bezpečnostní reset účtu.", login, UdalostFenixList.ZapisLogExInfo.Informace, null, null);
        }

		/// <summary>
		/// Returns (true, empty) on success. A failed precondition returns false with a message
		/// instead of throwing. Exceptions from reading the response or from the reset are logged
		/// and turned into the returned message.
		/// </summary>
		public async Task<(bool isResetDone, string resultMessage)> ResetUserPassword(string password, string confirmResponseFilePath) {

            if (string.IsNullOrEmpty(nonce) || string.IsNullOrEmpty(requestFileName) || string.IsNullOrEmpty(requestExpirationTime) || (requestRsa == null)) {
                return (false, "Požadavek na potvrzení změny nebyl vytvořen\u00A0!");
            }

            // An empty result means the request has expired.
            if (getRemainingTime() == string.Empty) {
                return (false, "Neplatný požadavek na potvrzení změny\u00A0!");
            }

            if (string.IsNullOrEmpty(requestLogin) || string.IsNullOrEmpty(password)) {
                return (false, "Nezadány uživatelské přístupové údaje pro provedení změny\u00A0!");
            }

            if (string.IsNullOrEmpty(confirmResponseFilePath)) {
                return (false, "Nezadána cesta k souboru pro potvrzení změny\u00A0!");
            }

            if (!File.Exists(confirmResponseFilePath)) {
                return (false, "Soubor pro potvrzení změny nebyl nalezen\u00A0!");
            }

            try {
                // Throws on any mismatch, so reaching the reset means the response matched this
                // request.
                await ReadResponse(confirmResponseFilePath);
            }
            catch (Exception ex) {
                UdalostFenixList.ZapisUdalostFenix(ex.Message, requestLogin, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
				return (false, ex.Message);
            }

            try {
                UserPasswordSecurity ups = new UserPasswordSecurity();
                await ups.ResetPassword(requestLogin, 1, password);
            }
            catch (Exception ex) {
                UdalostFenixList.ZapisUdalostFenix(ex.Message, requestLogin, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                return (false, ex.Message);
            }

            UdalostFenixList.ZapisUdalostFenix("Bezpečnostní reset účtu úspěšně dokončen.", requestLogin, UdalostFenixList.ZapisLogExInfo.Informace, null, null);
			return (true, string.Empty);
		}

        /// <summary>
        /// Returns the time left as 'm:ss', or empty when no request exists or it has expired; for
        /// example, 4 min 7.6 s left gives '4:07'. The 45-minute clamp keeps the value below an
        /// hour, so the minutes field shows the whole count.
        /// </summary>
        public string getRemainingTime() {
            if (requestExpirationTime == string.Empty) {
                return string.Empty;
            }
			TimeSpan timeSpan = DateTime.Parse(requestExpirationTime, null, DateTimeStyles.RoundtripKind) - DateTime.UtcNow;
			if (timeSpan < TimeSpan.Zero) {
				return string.Empty;
			}
			return timeSpan.ToString("m\\:ss");
		}

        /// <summary>
        /// Hashes the machine GUID, host name and user SID in parallel with PBKDF2 and returns
        /// (name, 'salt|hash') pairs. With null, each value gets a fresh random salt. With a list,
        /// items 0 to 2 are the encoded salts for the machine, host and SID, so the same inputs
        /// reproduce the same hashes.
        /// </summary>
        private async Task<(string, string)[]> generPwdCredencialBytesResults(List<string> pwdCredencialBytesSalt) {
			string machineGuid = ReadMachineGuid();
			string hostName = Environment.MachineName;
			// Falls back to '-' when the current identity has no SID.
			string userSid = WindowsIdentity.GetCurrent().User?.Value ?? "-";

			string machineGuidSalt = string.Empty;
			string hostNameSalt = string.Empty;
			string userSidSalt = string.Empty;

			if (pwdCredencialBytesSalt != null) {
				machineGuidSalt = pwdCredencialBytesSalt[0];
				hostNameSalt = pwdCredencialBytesSalt[1];
				userSidSalt = pwdCredencialBytesSalt[2];
			}

			var items = new List<string[]>
			{
				new[] { "machineId", machineGuid, machineGuidSalt },
				new[] { "hostname", hostName, hostNameSalt   },
				new[] { "userSid", userSid, userSidSalt   }
			};

			return await Task.WhenAll(items.Select(entry => Task.Run(() => {
				PwdCredencialBytes credencialBytes;
                // An empty salt string selects the random-salt overload.
                if (entry[2] == string.Empty) {
                    credencialBytes = InternalTools.HashData(entry[1]);
                }
                else {
                    credencialBytes = InternalTools.HashData(entry[1], entry[2].FromBase64NoPadding());
                }
				string name = entry[0];
                string saltAndHash = credencialBytes.Salt.ToBase64NoPadding() + "|" + credencialBytes.Hash.ToBase64NoPadding();
				return (name, saltAndHash);
			}))).ConfigureAwait(false);
		}

        private RSACng requestRsa;

		/// <summary>
		/// Creates the per-request RSA key and appends its public XML to the text. It then encrypts
		/// the text with a fresh AES-256 key and IV, and wraps that key and IV with the embedded
		/// public key using OAEP-SHA256. The output is 'encKey|encIV|ciphertext', the same
		/// three-part layout that ReadResponse splits.
		/// </summary>
		private string EncryptRequest(string requestText) {
            requestRsa = new RSACng(2048);
            requestText += "\n" + requestRsa.ToXmlString(false);

			using (Aes aes = Aes.Create()) {
				aes.KeySize = 256;
				aes.GenerateKey();
				aes.GenerateIV();
				byte[] aesKey = aes.Key;
				byte[] aesIv = aes.IV;

				byte[] plainBytes = Encoding.UTF8.GetBytes(requestText);
				byte[] encryptedContent;
				using (ICryptoTransform encryptor = aes.CreateEncryptor()) {
					encryptedContent = encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length);
				}

	            using (RSACng rsa = new RSACng {
	                KeySize = 2048
	            }) {
		            rsa.ImportParameters(getPublicKeyRsaParams());

					byte[] encryptedKey = rsa.Encrypt(aesKey, RSAEncryptionPadding.OaepSHA256);
					byte[] encryptedIv = rsa.Encrypt(aesIv, RSAEncryptionPadding.OaepSHA256);

					return encryptedKey.ToBase64NoPadding() + "|" + encryptedIv.ToBase64NoPadding() + "|" + encryptedContent.ToBase64NoPadding();
				}
			}
		}

		/// <summary>
		/// Reads Modulus and Exponent from the embedded public.xml; only the public parts are set,
		/// which is all Encrypt needs.
		/// </summary>
		private RSAParameters getPublicKeyRsaParams() {
			XDocument xdoc = XDocument.Parse(InternalTools.LoadEmbeddedResourceString("public.xml"));
			return new RSAParameters {
				Modulus = Convert.FromBase64String(xdoc.Root.Element((XName)"Modulus").Value),
				Exponent = Convert.FromBase64String(xdoc.Root.Element((XName)"Exponent").Value)
			};
		}

		/// <summary>
		/// Maps each random byte onto the 62 letters and digits by remainder; for example, byte 200
		/// gives 200 % 62 = 14, the letter 'O'.
		/// </summary>
		private static string GenerateNonce(int length = 12) {
			byte[] randomBytes = new byte[length];
            using (RandomNumberGenerator rng = RandomNumberGenerator.Create()) {
				rng.GetBytes(randomBytes);
			}
			char[] nonceChars = new char[length];
			for (int i = 0; i < length; i++) {
				nonceChars[i] = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"[randomBytes[i] % "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".Length];
			}
			return new string(nonceChars);
		}

        /// <summary>
        /// Opens the registry view that matches the OS bitness, so a 32-bit process still reads the
        /// 64-bit key; returns null when the key or value is absent.
        /// </summary>
        private static string ReadMachineGuid() {
			Microsoft.Win32.RegistryView view = (Environment.Is64BitOperatingSystem ? Microsoft.Win32.RegistryView.Registry64 : Microsoft.Win32.RegistryView.Registry32);
			using (Microsoft.Win32.RegistryKey baseKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, view)) {
				using (Microsoft.Win32.RegistryKey key = baseKey.OpenSubKey("SOFTWARE\\Microsoft\\Cryptography")) {
					return key?.GetValue("MachineGuid")?.ToString();
				}
			}
		}

		/// <summary>
		/// Returns standard Base64 of SHA-256 over the UTF-8 text; ResponseHash must use the same
		/// form to compare equal.
		/// </summary>
		private static string ComputeSha256(string text) {
			using (SHA256 sha = SHA256.Create()) {
				byte[] bytes = Encoding.UTF8.GetBytes(text);
				byte[] hash = sha.ComputeHash(bytes);
				return Convert.ToBase64String(hash);
			}
		}

		/// <summary>
		/// Checks run in this order: file name, request key, three-part layout, decryption, Action,
		/// required keys, expiry, nonce, identity hashes, DPAPI probe, exact ExpiresAt, then the
		/// whole-text hash. The first failure throws.
		/// </summary>
		private async Task ReadResponse(string path) {
			string encryptedText = File.ReadAllText(path);
			string responseText = string.Empty;

			// Only the name stems are compared, so 'X.req' and 'X.resp' pair up whatever folder
			// the response is in.
			if (Path.GetFileNameWithoutExtension(path) != Path.GetFileNameWithoutExtension(RequestFileName)) {
				throw new Exception(errorStringInvalidResetResponse);
			}

			if (requestRsa == null) {
				throw new Exception("Není k dispozici platný požadavek na reset hesla\u00A0!");
			}

			string[] parts = encryptedText.Split('|');
			if (parts.Length != 3) {
				throw new Exception(errorStringInvalidResetResponse);
			}

			try {
				byte[] decryptedKey = requestRsa.Decrypt(parts[0].FromBase64NoPadding(), RSAEncryptionPadding.OaepSHA256);
				byte[] decryptedIv = requestRsa.Decrypt(parts[1].FromBase64NoPadding(), RSAEncryptionPadding.OaepSHA256);
				using (Aes aes = Aes.Create()) {
					aes.Key = decryptedKey;
					aes.IV = decryptedIv;
					using (ICryptoTransform cryptoTransform = aes.CreateDecryptor()) {
						byte[] cipherText = parts[2].FromBase64NoPadding();
						byte[] bytes = cryptoTransform.TransformFinalBlock(cipherText, 0, cipherText.Length);
						responseText = Encoding.UTF8.GetString(bytes);
					}
				}
			}
			catch (Exception innerException) {
				throw new Exception("Chyba při dešifrování souboru resetu hesla\u00A0!", innerException);
			}

			Dictionary<string, string> reqDict = InternalTools.ParseKeyValueFile(responseText);
			string value;
			if (!reqDict.TryGetValue("Action", out value) || value != "reset-password") {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nIdentifikátor akce chybí nebo je neplatný.");
			}
			if (!reqDict.ContainsKey("Nonce") || !reqDict.ContainsKey("MachineIdHash") || !reqDict.ContainsKey("HostNameHash") || !reqDict.ContainsKey("UserSidHash") || !reqDict.ContainsKey("DpapiProbe") || !reqDict.ContainsKey("ExpiresAt") || !reqDict.ContainsKey("ResponseHash")) {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nNekompletní záznam.");
			}

			// RoundtripKind keeps a 'Z' suffix as UTC, so the value compares correctly with
			// UtcNow.
			DateTime dateTime = DateTime.Parse(reqDict["ExpiresAt"], null, DateTimeStyles.RoundtripKind);
			if (DateTime.UtcNow > dateTime) {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nPožadavek expiroval.");
			}

			if (reqDict.TryGetValue("Nonce", out value)) {
				if (value != Nonce) {
					throw new Exception(errorStringInvalidResetResponse);
				}

			} else {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nNekompletní záznam.");
			}

			// Takes the salt part of each echoed 'salt|hash' and recomputes the local hashes with
			// it; a wrong salt or a different machine or user yields a different hash.
			List<string> pwdCredencialBytesSalt = new List<string>
			{
				reqDict["MachineIdHash"].Split('|')[0],
				reqDict["HostNameHash"].Split('|')[0],
				reqDict["UserSidHash"].Split('|')[0]
			};

			(string, string)[] pwdCredencialBytesResults = await generPwdCredencialBytesResults(pwdCredencialBytesSalt);

			testResponseParamHash(reqDict, "MachineIdHash", pwdCredencialBytesResults, "machineId");
			testResponseParamHash(reqDict, "HostNameHash", pwdCredencialBytesResults, "hostname");
			testResponseParamHash(reqDict, "UserSidHash", pwdCredencialBytesResults, "userSid");

				if (reqDict.TryGetValue("DpapiProbe", out value)) {
					// Unprotect throws for data that was not protected by this user, and that
					// exception also ends up as a failed reset.
					if (!ProtectedData.Unprotect(value.FromBase64NoPadding(), null, DataProtectionScope.CurrentUser).SequenceEqual(probePlain)) {
						throw new Exception(errorStringInvalidResetResponse);
					}
			} else {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nNekompletní záznam.");
			}
			if (reqDict.TryGetValue("ExpiresAt", out value)) {
				if (value != requestExpirationTime) {
					throw new Exception(errorStringInvalidResetResponse);
				}
			} else {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nNekompletní záznam.");
			}

			// Everything before the first 'ResponseHash=' is hashed; for example,
			// 'A=1\nResponseHash=h' hashes 'A=1\n'.
			var split = SeparateLastValueFromRequestText(responseText, "ResponseHash=");
            responseText = split.Item1;
			string responseHashCompute = ComputeSha256(responseText);
			if (responseHashCompute != reqDict["ResponseHash"]) {
				throw new Exception(errorStringInvalidResetResponse);
			}
		}

		/// <summary>
		/// Splits at the first occurrence of valueName; when it is absent, the whole text comes
		/// back with an empty tail.
		/// </summary>
		private static (string, string) SeparateLastValueFromRequestText(string originalRequestText, string valueName) {
			int valueIndex = originalRequestText.IndexOf(valueName);
			if (valueIndex >= 0) {
				return (originalRequestText.Substring(0, valueIndex), originalRequestText.Substring(valueIndex));
			}
			return (originalRequestText, string.Empty);
		}

		/// <summary>
		/// Compares the full 'salt|hash' string from the response with the freshly computed one
		/// through SecureEquals; a missing key or a mismatch throws.
		/// </summary>
		private void testResponseParamHash(Dictionary<string, string> reqDict, string dictKey, (string, string)[] pwdCredencialBytesResults, string credencialBytesName) {
			string value;
			if (reqDict.TryGetValue(dictKey, out value)) {
				string expected = pwdCredencialBytesResults.Where(c => c.Item1 == credencialBytesName).First().Item2;
				if (!InternalTools.SecureEquals(Encoding.UTF8.GetBytes(value), Encoding.UTF8.GetBytes(expected))) {
					throw new Exception(errorStringInvalidResetResponse);
				}
			} else {
				throw new Exception("Neplatný soubor pro reset hesla\u00A0!\r\nNekompletní záznam.");
			}
		}
    }
    // END public class EmergencyResetRequest
}
