/*
 * Builds an XML report about a finished installation and sends it once for each valid licence
 * identifier. The constructor filters the passed identifiers through ClearLicenceIDs and stores
 * the batch type, action, completion status, versions and text. SendInfoFeedback first calls
 * GetInfoFeedbackXML, which serializes those stored values together with the current time. It then
 * hands the same XML to a PublicStore created for each identifier. Problems are reported to the
 * user in a message box and written to the log, and the return value tells whether sending failed.
 */
namespace Syvafen.Fenix.UpdateService
{
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// Informace o provedené instalaci, které se budou posílat dodavateli
    /// </summary>
    public class FeedbackSupport
    {
        /// <summary>
        /// Holds only the six-digit, de-duplicated identifiers produced by ClearLicenceIDs, so
        /// SendInfoFeedback loops over cleaned values.
        /// </summary>
        private List<string> licenceIDs;
        private UpdateService.InstallBatchType installBatchType;
        private UpdateService.InstallActionType installActionType;
        private UpdateService.CompletionStatusType completionStatus;
        private string originalVersion;
        private string newVersion;
        private string text;

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="LicenceIDs">Licenční identifikátory</param>
        /// <param name="InstallBatchType">Typ balíčku</param>
        /// <param name="InstallActionType">Typ akce instalace</param>
        /// <param name="CompletionStatus">Status provedení instalace</param>
        /// <param name="OriginalVersion">Původní verse</param>
        /// <param name="NewVersion">Nová verse</param>
        /// <param name="Text">Text</param>
        public FeedbackSupport(string[] LicenceIDs, UpdateService.InstallBatchType InstallBatchType, UpdateService.InstallActionType InstallActionType, UpdateService.CompletionStatusType CompletionStatus, string OriginalVersion, string NewVersion, string Text)
        {
            // The array and each of its elements must be non-null, because ClearLicenceIDs
            // iterates it and calls IndexOf on every element.
            licenceIDs = ClearLicenceIDs(LicenceIDs); 
            installBatchType = InstallBatchType;
            installActionType = InstallActionType;
            completionStatus = CompletionStatus;
            originalVersion = OriginalVersion;
            newVersion = NewVersion;
            text = Text;
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="LicenceIDs">Licenční identifikátory</param>
        /// <param name="InstallBatchType">Typ balíčku</param>
        /// <param name="InstallActionType">Typ akce instalace</param>
        /// <param name="MaxLogMessageLevel">Maximální úroveň zasaleného logu</param>
        /// <param name="OriginalVersion">Původní verse</param>
        /// <param name="NewVersion">Nová verse</param>
        /// <param name="Text">Text</param>
        public FeedbackSupport(string[] LicenceIDs, UpdateService.InstallBatchType InstallBatchType, UpdateService.InstallActionType InstallActionType, LoggingSupport.LogMessageLevel MaxLogMessageLevel, string OriginalVersion, string NewVersion, string Text)
        {
            licenceIDs = ClearLicenceIDs(LicenceIDs);
            installBatchType = InstallBatchType;
            installActionType = InstallActionType;
            if (MaxLogMessageLevel == LoggingSupport.LogMessageLevel.Unknown)
            {
                completionStatus = UpdateService.CompletionStatusType.NotRegistered;
            }
            // Derives the completion status from the highest log level reached. Main and
            // Information give FinishedOK, Warning gives FinishedWithWarnings, Error gives
            // FinishedWithErrors, and Unknown or any other value gives NotRegistered.
            switch (MaxLogMessageLevel)
            {
                case LoggingSupport.LogMessageLevel.Unknown:
                    completionStatus = UpdateService.CompletionStatusType.NotRegistered;
                    break;
                case LoggingSupport.LogMessageLevel.Main:
                    completionStatus = UpdateService.CompletionStatusType.FinishedOK;
                    break;
                case LoggingSupport.LogMessageLevel.Information:
                    completionStatus = UpdateService.CompletionStatusType.FinishedOK;
                    break;
                case LoggingSupport.LogMessageLevel.Warning:
                    completionStatus = UpdateService.CompletionStatusType.FinishedWithWarnings;
                    break;
                case LoggingSupport.LogMessageLevel.Error:
                    completionStatus = UpdateService.CompletionStatusType.FinishedWithErrors;
                    break;
                default:
                    completionStatus = UpdateService.CompletionStatusType.NotRegistered;
                    break;
            }
            originalVersion = OriginalVersion;
            newVersion = NewVersion;
            text = Text;
        }

        /// <summary>
        /// Pošle informační feedback
        /// </summary>
        /// <param name="TestMode">Testovací režim</param>
        /// <returns>False, pokud se odeslání nepodařilo</returns>
        public bool SendInfoFeedback(bool TestMode)
        {
            // Starts as success and becomes false only when every identifier fails or an exception
            // is caught.
            bool retVal = true;
            string feedback = GetInfoFeedbackXML();
            // An empty string means serialization already failed and was shown to the user, so
            // nothing is sent and true is returned.
            if (feedback != string.Empty)
            {
                // Counts identifiers that could not be used, whether empty or refused by the
                // service. It is compared with the list size afterwards.
                int licenceIDsException = 0;
                string resultMSg = string.Empty;
                const string StR_LicenceIDs = "Přehled licenčních identifikátorů:\r\n";
                string StrLicenceIDs = StR_LicenceIDs;
                try
                {
                    // Each identifier gets its own service instance and its own send, and the
                    // outcome of each is appended to the log summary as "id - OK" or "id ->
                    // reason".
                    foreach (string item in licenceIDs)
                    {
                        if (string.IsNullOrEmpty(item))
                        {
                            licenceIDsException++;
                            StrLicenceIDs += "[prázdný], ";

                            continue;
                        }

                        Syvafen.Fenix.PackageService.PublicStore service = new Fenix.PackageService.PublicStore(item);

                        if (service == null)
                        {
                            licenceIDsException++;
                            StrLicenceIDs += item + " -> služba nenastavena, ";

                            continue;
                        }

                        // resultMSg is overwritten on each call, so only the message from the last
                        // attempted send is shown if all of them fail.
                        if (!service.SendInfoFeedback(feedback, out resultMSg, TestMode))
                        {
                            licenceIDsException++;
                            StrLicenceIDs += item + " -> služba odmítla přenos, ";

                            continue;
                        }

                        StrLicenceIDs += item + " - OK, ";
                    }

                    // Failure is reported only when no identifier succeeded. For example, three
                    // IDs with one OK give 2 != 3, so retVal stays true. An empty list gives 0 ==
                    // 0, which returns false and shows the warning even though nothing was
                    // attempted.
                    if (licenceIDsException == licenceIDs.Count)
                    {
                        retVal = false;
                        System.Windows.Forms.MessageBox.Show("Chyba při pokusu o odeslání informační zprávy o provedené instalaci!\r\n" + resultMSg,
                                                             "Aktualizační služba HELIOS Fenix", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                    }

                    // Drops the trailing separator left by the last appended entry, so "id - OK, "
                    // ends up as "id - OK".
                    if (StrLicenceIDs.EndsWith(", "))
                    {
                        StrLicenceIDs = StrLicenceIDs.Substring(0, StrLicenceIDs.Length - 2);
                    }
                    // Any single failed identifier is logged as an Error, even when others
                    // succeeded and true is returned.
                    if (licenceIDsException > 0)
                    {
                        string LicenceIDsCount = string.Empty;
                        if (licenceIDs == null)
                        {
                            LicenceIDsCount = "licenční identifikátory NENASTAVENY (= null)";
                        }
                        else
                        {
                            LicenceIDsCount = string.Format("Počet licenčních identifikátorů: {0}", licenceIDs.Count);
                        }
                        LoggingSupport.WriteLog("Chyba při pokusu o odeslání informační zprávy o provedené instalaci!\r\n"
                                                + LicenceIDsCount + "\r\n"
                                                + string.Format("Počet zjištěných neplatných licenčních identifikátorů: {0}\r\n", licenceIDsException)
                                                + StrLicenceIDs, LoggingSupport.LogMessageLevel.Error);
                    }
                }
                catch (Exception ex)
                {
                    // An exception aborts the loop, so identifiers after the failing one are not
                    // sent. The partial summary built so far is still logged.
                    retVal = false;
                    System.Windows.Forms.MessageBox.Show("Chyba při pokusu o odeslání informační zprávy o provedené instalaci!\r\n" + ex.Message,
                                                         "Aktualizační služba HELIOS Fenix", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                    if (StrLicenceIDs.EndsWith(", "))
                    {
                        StrLicenceIDs = StrLicenceIDs.Substring(0, StrLicenceIDs.Length - 2);
                    }
                    string LicenceIDsCount = string.Empty;
                    if (licenceIDs == null)
                    {
                        LicenceIDsCount = "licenční identifikátory NENASTAVENY (= null)";
                    }
                    else
                    {
                        LicenceIDsCount = string.Format("Počet licenčních identifikátorů: {0}", licenceIDs.Count);
                    }
                    LoggingSupport.WriteLog("Chyba při pokusu o odeslání informační zprávy o provedené instalaci!\r\n"
                                            + LicenceIDsCount + "\r\n"
                                            + string.Format("Počet zjištěných neplatných licenčních identifikátorů: {0}\r\n", licenceIDsException)
                                            + StrLicenceIDs, LoggingSupport.LogMessageLevel.Error);
                }
            }
            return retVal;
        }

        /// <summary>
        /// Sestaví XML informačního feedbacku
        /// </summary>
        /// <returns>XML feedbacku, při chybě prázdný řetězec</returns>
        private string GetInfoFeedbackXML()
        {
            try
            {
                // The enum casts map by numeric value, so the members of the install, action and
                // status enums must stay in the same order as the serializable enums. InstallDate
                // is local time at the moment of serialization.
                SyvafenFenixUpdateServiceFeedback update = new SyvafenFenixUpdateServiceFeedback()
                {
                    BatchType = (BatchTypeEnum)installBatchType,
                    Action = (ActionTypeEnum)installActionType,
                    CompletionStatus = (CompletionStatusTypeEnum)completionStatus,

                    OriginalVersion = originalVersion,
                    NewVersion = newVersion,
                    Text = text,

                    InstallDate = DateTime.Now,
                };

                System.Xml.Serialization.XmlSerializerNamespaces namespaces = new System.Xml.Serialization.XmlSerializerNamespaces();
                // Mapping the empty prefix to the empty namespace stops XmlSerializer from adding
                // the xsi and xsd namespace declarations to the root element.
                namespaces.Add("", "");
                System.Xml.Serialization.XmlSerializer writer = new System.Xml.Serialization.XmlSerializer(typeof(SyvafenFenixUpdateServiceFeedback));
                // A plain StringWriter reports UTF-16, which would appear in the XML declaration.
                // This writer reports UTF-8, so the declaration says utf-8 while the text itself
                // stays in a .NET string.
                ExtentedStringWriter stringWriter = new ExtentedStringWriter(new System.Text.StringBuilder(), System.Text.Encoding.UTF8);
                writer.Serialize(stringWriter, update, namespaces);
                return stringWriter.ToString();
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("Chyba při pokusu o sestavení informační zprávy o provedené instalaci!\r\n" + ex.Message,
                                                     "Aktualizační služba HELIOS Fenix", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                // The empty string is the failure signal that SendInfoFeedback checks before
                // sending anything.
                return string.Empty;
            }
        }

        /// <summary>
        /// Keeps the part before the first '|', then accepts it only if it is exactly six decimal
        /// digits and not already present, so duplicates keep their first occurrence.
        /// </summary>
        private List<string> ClearLicenceIDs(string[] LicenceIDs)
        {
            List<string> retVal = new List<string>();
            string licenceId = string.Empty;
            foreach (string id in LicenceIDs)
            {
                // An identifier without '|' is used whole. For "012345|extra", Indx is 6, which
                // gives "012345".
                int Indx = id.IndexOf("|");
                if (Indx >= 0)
                {
                    licenceId = id.Substring(0, Indx);
                }
                else
                {
                    licenceId = id;
                }

                int test;
                if (!retVal.Contains(licenceId) && (licenceId.Length == 6) && int.TryParse(licenceId, out test))
                {
                    // Round-tripping through the number with six-digit padding rejects strings
                    // that TryParse accepts but that are not plain digits. "012345" parses to
                    // 12345, becomes "012345" again, and is kept. "+12345", " 12345" and "-12345"
                    // are also six characters long and parse, but they come back as "012345" or
                    // "-012345" and are dropped.
                    string checkStr = test.ToString("000000");
                    if (licenceId == checkStr)
                    {
                        retVal.Add(licenceId);
                    }
                }
            }
            return retVal;
        }
    }
}
