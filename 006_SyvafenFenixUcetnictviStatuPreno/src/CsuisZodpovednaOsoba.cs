/*
 * Decodes a credential package from a source directory with a 64-character hex code and builds the
 * values the caller needs. ProcessDecode checks its inputs and confirms the required files exist.
 * It then creates a fresh temporary directory with a PersonalCodesStorage subdirectory and
 * decrypts three files into it through _ProcessFileDecrypt. It copies two more files there and
 * four plain files to the temporary root, then hashes them with
 * CsuisGlobals.ComputeConfirmationHash. Outputs are set step by step as each stage succeeds, and
 * the temporary directory is left in place.
 */
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
{
    public class CsuisZodpovednaOsoba : IZodpovednaOsoba
    {
        /// <summary>
        /// The code treats this as a directory and combines file names with it directly.
        /// </summary>
        public string sourceZipPath { get; set; } = string.Empty;

        /// <summary>
        /// Must be 64 hex characters; ParseHex turns it into the 32-byte AES-256 key.
        /// </summary>
        public string osobniDekodovaciKod { get; set; } = string.Empty;

        public string password { get; set; } = string.Empty;

        public string passwordConfirmed { get; set; } = string.Empty;

        public string TempDirectoryPath { get; private set; } = string.Empty;

        /// <summary>
        /// Stays null until ProcessDecode reaches the copy step. After that it lists the three .DEC
        /// files and the two copied password files, all in PersonalCodesStorage.
        /// </summary>
        public List<string> FilesToAddToPersonalCodesStorageZip { get; private set; }

        public string LoginDecrypted { get; private set; } = string.Empty;

        public string PasswordDecrypted { get; private set; } = string.Empty;

        public string Hash { get; private set; } = string.Empty;

        /// <summary>
        /// Returns false with a Czech message when validation fails, a source file is missing, or
        /// the decrypted login or password is empty. I/O, Base64 and decryption errors are not
        /// caught; they propagate and leave the temporary directory partly filled.
        /// </summary>
        public bool ProcessDecode(out string errorMessage)
        {
            //testy
            if (string.IsNullOrEmpty(sourceZipPath))
            {
                errorMessage = "Nebyla vybrána cesta k ZIP souboru od statutárního zástupce účetní jednotky.";
                return false;
            }

            if (string.IsNullOrEmpty(osobniDekodovaciKod))
            {
                errorMessage = "Nebyl zadán osobní dekódovací kód";
                return false;
            }

            if (osobniDekodovaciKod.Length != 64)
            {
                errorMessage = "Osobní dekódovací kód musí mít délku přesně 64 znaků.";
                return false;
            }

            // The length check passes before this, but a non-hex character here still throws
            // FormatException rather than returning false.
            var decodeCodeHex = CsuisGlobals.ParseHex(osobniDekodovaciKod);

            if (!validatePasswords(password, passwordConfirmed, out errorMessage))
            {
                return false;
            }

            // 1. připravit temp pracovní soubory a temp output PersonalCodesStorage

            string[] filesToCopyDecrypt = { 
                CsuisGlobals.AeskeyFile,
                CsuisGlobals.LoginFile,                 
                CsuisGlobals.PasswdFile,

                CsuisGlobals.UjedIdFile,
                CsuisGlobals.DatNarFile,
                CsuisGlobals.JmeZoFile,
                CsuisGlobals.PriZoFile
            };

            // All seven listed files are checked before any directory is created, so a missing one
            // fails without writing anything.
            foreach (var file in filesToCopyDecrypt)
            {
                var sourceFile = System.IO.Path.Combine(this.sourceZipPath, file);
                if (!System.IO.File.Exists(sourceFile))
                {
                    errorMessage = $"Zdrojový adresář neobsahuje požadovaný soubor \"{file}\"{Convert.ToChar(160)}!";
                    return false;
                }
            }


            var tempFilePath = System.IO.Path.GetTempPath();
            // A new GUID subfolder of the system temp path keeps runs apart, so the later
            // File.Copy calls, which do not overwrite, find no existing targets.
            tempFilePath = System.IO.Path.Combine(tempFilePath, Guid.NewGuid().ToString());
            if (!CsuisGlobals.CreateFilePath(tempFilePath, out errorMessage))
            {
                return false;
            }
            // Set before the next step so the caller can locate the directory even if a later step
            // fails.
            TempDirectoryPath = tempFilePath;

            var tempFilePathZip = System.IO.Path.Combine(tempFilePath, "PersonalCodesStorage");
            if (!CsuisGlobals.CreateFilePath(tempFilePathZip, out errorMessage))
            {
                return false;
            }


            //3. AES dekrypces jednotlivych source
            var filesToZip = new List<string>();
            // Login and password are trimmed by RemovePadding and stored as text; the AES key file
            // is kept as raw bytes.
            _ProcessFileDecrypt(tempFilePath, this.sourceZipPath, decodeCodeHex, tempFilePathZip, filesToZip, CsuisGlobals.LoginFile, CsuisGlobals.LoginFileDecrypted);
            _ProcessFileDecrypt(tempFilePath, this.sourceZipPath, decodeCodeHex, tempFilePathZip, filesToZip, CsuisGlobals.AeskeyFile, CsuisGlobals.AeskeyFileDecrypted);
            _ProcessFileDecrypt(tempFilePath, this.sourceZipPath, decodeCodeHex, tempFilePathZip, filesToZip, CsuisGlobals.PasswdFile, CsuisGlobals.PasswdFileDecrypted);

            //Kopie dtrans pwd
            System.IO.File.Copy(System.IO.Path.Combine(this.sourceZipPath, CsuisGlobals.PassDtransFile), System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.PassDtransFile));
            // Replace collapses doubled backslashes, matching the paths _ProcessFileDecrypt adds
            // to the same list.
            filesToZip.Add(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.PassDtransFile).Replace("\\\\", "\\"));

            //Kopie pac pwd
            System.IO.File.Copy(System.IO.Path.Combine(this.sourceZipPath, CsuisGlobals.PassPacFile), System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.PassPacFile));
            filesToZip.Add(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.PassPacFile).Replace("\\\\", "\\"));

            FilesToAddToPersonalCodesStorageZip = filesToZip;

            //3. zpracování obálkové informace (file kopie)
            System.IO.File.Copy(System.IO.Path.Combine(this.sourceZipPath, CsuisGlobals.UjedIdFile), System.IO.Path.Combine(tempFilePath, CsuisGlobals.UjedIdFile));
            System.IO.File.Copy(System.IO.Path.Combine(this.sourceZipPath, CsuisGlobals.DatNarFile), System.IO.Path.Combine(tempFilePath, CsuisGlobals.DatNarFile));
            System.IO.File.Copy(System.IO.Path.Combine(this.sourceZipPath, CsuisGlobals.JmeZoFile), System.IO.Path.Combine(tempFilePath, CsuisGlobals.JmeZoFile));
            System.IO.File.Copy(System.IO.Path.Combine(this.sourceZipPath, CsuisGlobals.PriZoFile), System.IO.Path.Combine(tempFilePath, CsuisGlobals.PriZoFile));


            //4. hashování obálkové informace - *DEC soubory a file kopie z pricip file ke zpracování
            var hash = CsuisGlobals.ComputeConfirmationHash(
                         System.IO.File.ReadAllBytes(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.AeskeyFileDecrypted)),
                         System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.LoginFileDecrypted)),
                         System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.PasswdFileDecrypted)),
                        System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePath, CsuisGlobals.UjedIdFile)),
                        System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePath, CsuisGlobals.DatNarFile)),
                        System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePath, CsuisGlobals.JmeZoFile)),
                        System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePath, CsuisGlobals.PriZoFile))
                        );



            //5. Vysledek - soubory do PersonalCodesStorage
            var login = System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.LoginFileDecrypted));
            // RemovePadding returns an empty array when it finds no carriage return or gets 17 or
            // more bytes, and that shows up here as an empty string.
            if (string.IsNullOrEmpty(login))
            {
                errorMessage = "Dekódovaní identifikačních údajů se nezdařilo. Ověřte, že jste zadali cestu ke správnému a neporušenému ZIP archivu s obsahem přístupových údajů a správný osobní dekódovací kód.";
                return false;
            }

            LoginDecrypted = login;
            var decryptedPassword = System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePathZip, CsuisGlobals.PasswdFileDecrypted));
            if (string.IsNullOrEmpty(decryptedPassword))
            {
                errorMessage = "Dekódovaní identifikačních údajů se nezdařilo. Ověřte, že jste zadali cestu ke správnému a neporušenému ZIP archivu s obsahem přístupových údajů a správný osobní dekódovací kód.";
                return false;
            }

            PasswordDecrypted = decryptedPassword;

            // Hash is assigned last, so a non-empty Hash means every step passed.
            Hash = hash;

            errorMessage = string.Empty;
            return true;
        }

        /// <summary>
        /// Checks, in order, that both passwords are non-empty and equal, that the password is at
        /// least 8 characters long, and that it holds only ASCII letters and digits. It also
        /// forbids two adjacent digits and requires 2 to 5 digits in total. "abcd1ef2" passes,
        /// "abc12def" fails on adjacent digits, and "abcdefg1" fails with one digit.
        /// </summary>
        private bool validatePasswords(string password, string passwordConfirmed, out string errorMessage)
        {
            if (string.IsNullOrEmpty(password) || string.IsNullOrEmpty(passwordConfirmed))
            {
                errorMessage = "Selhala validace hesla. Jedno ze zadaných hesel je prázdné.";
                return false;
            }
            if (password.Length != passwordConfirmed.Length || password != passwordConfirmed)
            {
                errorMessage = "Selhala validace hesla. Hesla nejsou stejná.";
                return false;
            }
            if (password.Length < 8)
            {
                errorMessage = "Selhala validace hesla. Heslo musí mít minimálně 8 znaků.";
                return false;
            }
            if (!Regex.IsMatch(password, "^[a-zA-Z0-9]+$"))
            {
                errorMessage = "Selhala validace hesla. Heslo může obsahovat pouze písmena a číslice.";
                return false;
            }
            if (Regex.IsMatch(password, @"[0-9]{2,}"))
            {
                errorMessage = "Selhala validace hesla. Heslo obsahuje dvě nebo více číslic v radě za sebou.";
                return false;
            }
            // Each digit becomes a dot and the dots are counted; the earlier letters-and-digits
            // check guarantees no real dots were present.
            var digitsCnt = Regex.Replace(password, @"\d", ".").ToCharArray().Count(_ => _ == '.');
            if (digitsCnt < 2 || digitsCnt > 5)
            {
                errorMessage = "Selhala validace hesla.Heslo musí obsahovat 2 až 5 číslic.";
                return false;
            }
            errorMessage = string.Empty;
            return true;
        }

        /// <summary>
        /// Copies the encrypted file into the temporary root, decodes its text from Base64 (invalid
        /// text throws FormatException) and decrypts it with the code key. Non-key files go through
        /// RemovePadding and are appended as ASCII text, relying on the fresh directory for an
        /// empty target. The key file is written as raw bytes, and the output path is added to
        /// filesToZip.
        /// </summary>
        private static void _ProcessFileDecrypt(string tempFilePath, string sourceZipPath, byte[] decodeCodeHex, string tempFilePathZip, 
            List<string> filesToZip, string fileNameCrypted, string fileNameDecrypted)
        {
            System.IO.File.Copy(System.IO.Path.Combine(sourceZipPath, fileNameCrypted), System.IO.Path.Combine(tempFilePath, fileNameCrypted));
            var decrypted = CsuisGlobals.AES_Decrypt(Convert.FromBase64String(System.IO.File.ReadAllText(System.IO.Path.Combine(tempFilePath, fileNameCrypted))), decodeCodeHex);

            fileNameDecrypted = System.IO.Path.Combine(tempFilePathZip, fileNameDecrypted);
            if (fileNameCrypted != CsuisGlobals.AeskeyFile)
            {
                decrypted = CsuisGlobals.RemovePadding(decrypted, false);
                var decryptedString = Encoding.ASCII.GetString(decrypted);
                System.IO.File.AppendAllText(fileNameDecrypted, decryptedString);
            }
            else
            {
                //AES nemá CRLF na konci
                System.IO.File.WriteAllBytes(fileNameDecrypted, (decrypted));
            }

            filesToZip.Add(fileNameDecrypted.Replace("\\\\", "\\"));
        }
    }
}
