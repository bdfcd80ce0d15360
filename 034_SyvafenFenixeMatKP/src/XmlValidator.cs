using System.Text;
using System.Xml;
using System.Xml.Schema;
using System.Security.Cryptography;
using System.IO;
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;

namespace Syvafen.Fenix.eMatKP
{
    [ComVisible(true)]
    [ComClass("716ECECA-76E2-4C2B-B18E-B93236B5229C", "2BCECF9E-E73E-405A-AD7F-5CC8ECA44501", "FA23408F-583E-4B48-ACCE-D98B98C87D33")]
    [ComDefaultInterface(typeof(Interfaces.IXmlValidator))]
    public class XmlValidator : Interfaces.IXmlValidator
    {
        /// <summary>
        /// Holds the callback's messages for the current ValidateFileXML call. Because it is shared
        /// instance state, one validator should not check two files at the same time.
        /// </summary>
        private string validateErrorString;

        /// <summary>
        /// Vrací SHA256 Checksum kb. XML souboru při parsování 
        /// </summary>
        public string ComputeSha256Checksum(string pathAndNameXML, ref string messageResult)
        {
            try
            {
                // Cleared first so a successful call always leaves an empty message.
                messageResult = string.Empty;
                using (FileStream fileStream = File.OpenRead(pathAndNameXML))
                {
                    using (SHA256 mySHA256 = SHA256.Create())
                    {
                        byte[] arrChecksum = mySHA256.ComputeHash(fileStream);

                        StringBuilder sb = new StringBuilder();
                        foreach (byte arrChecksumItem in arrChecksum)
                        {
                            // Each byte becomes two lowercase hex digits. SHA-256 gives 32 bytes,
                            // so the result is 64 characters.
                            sb.AppendFormat("{0:x2}", arrChecksumItem);
                        }

                        return sb.ToString();
                    }
                }
            }
            catch (Exception ex)
            {
                messageResult = "Při vytváření kontrolního součtu SHA256 nastaly potíže: " + ex.Message;
                // Any failure, such as a missing or locked file, returns an empty string. The
                // reason is left in messageResult.
                return string.Empty;
            }
        }

        public string ComputeSha384Checksum(string pathAndNameXML, ref string messageResult)
        {
            try
            {
                messageResult = string.Empty;
                using (FileStream fileStream = File.OpenRead(pathAndNameXML))
                {
                    using (SHA384 mySHA384 = SHA384.Create())
                    {
                        byte[] arrChecksum = mySHA384.ComputeHash(fileStream);

                        StringBuilder sb = new StringBuilder();
                        foreach (byte arrChecksumItem in arrChecksum)
                        {
                            // SHA-384 gives 48 bytes, so the result is 96 characters.
                            sb.AppendFormat("{0:x2}", arrChecksumItem);
                        }

                        return sb.ToString();
                    }
                }
            }
            catch (Exception ex)
            {
                messageResult = "Při vytváření kontrolního součtu SHA384 nastaly potíže: " + ex.Message;
                return string.Empty;
            }
        }

        /// <summary>
        /// Program otestuje daný XML soubor podle schéma uvedeného v XSD a v případě neshod
        /// je vrátí důvody neplaný strign a return false.
        /// </summary>
        public bool ValidateFileXML(string pathAndNameXML, string pathAndNameXSD, ref string messageResult)
        {
            XmlReaderSettings settings = new XmlReaderSettings();
            settings.ValidationType = ValidationType.Schema;
            // Schemas.Add and XmlReader.Create run outside the try below. An unreadable XSD or XML
            // file therefore throws to the caller instead of being reported in messageResult.
            // null takes the schema's own target namespace; the book is written in no namespace.
            settings.Schemas.Add(null, pathAndNameXSD);
            settings.ValidationFlags = settings.ValidationFlags | XmlSchemaValidationFlags.ProcessInlineSchema;
            // With a handler attached, schema errors and warnings are sent to the callback instead
            // of being thrown. Reading continues after each one, so all of them are collected.
            settings.ValidationEventHandler += new ValidationEventHandler(ValidationCallBack);

            // Validate the file using the schema stored in the schema cache.
            using (XmlReader reader = XmlReader.Create(pathAndNameXML, settings))
            {
                try
                {
                    validateErrorString = string.Empty;
                    // Parse the file.
                    while (reader.Read()) ;
                }
                catch (Exception ex)
                {
                    // A parse exception, for example malformed XML, joins the schema messages, so
                    // the file fails.
                    if (!(string.IsNullOrEmpty(validateErrorString)))
                    {
                        validateErrorString = validateErrorString + Environment.NewLine;
                    }
                    validateErrorString = validateErrorString + ex.Message;
                }
                finally
                {
                    reader.Close();
                }
            }

            if (string.IsNullOrEmpty(validateErrorString))
                return true;
            else
            {
                messageResult = "Při kontrole souboru " + pathAndNameXML + " byly nalezeny nedostatky: " + Environment.NewLine;
                messageResult = messageResult + validateErrorString;
                return false;
            }
        }

        // Collect any validation errors.
        private void ValidationCallBack(object sender, ValidationEventArgs args)
        {
            if (!(string.IsNullOrEmpty(validateErrorString)))
            {
                validateErrorString = validateErrorString + Environment.NewLine;
            }

            // Warnings and errors both make the file fail validation. Only the label differs.
            if (args.Severity == XmlSeverityType.Warning)
            {
                validateErrorString = validateErrorString + "   Varování: " + args.Message;
            }
            else
            {
                validateErrorString = validateErrorString + "   Chyba: " + args.Message;
            }
        }
    }

}
