using System;
using System.IO;
using System.Net;
using System.Security;
using System.Threading.Tasks;
using Xunit;

namespace Syvafen.Fenix.Security.Tests
{
    public class OtherJobsTests
    {
        public OtherJobsTests()
        {
            TestSupport.UseDatabase();
        }

        [Fact]
        public void AuditEventIsWrittenOverOleDbUnlessLoggingIsOff()
        {
            UdalostFenixList.ZapisUdalostFenix("Zkouška", "novak", UdalostFenixList.ZapisLogExInfo.Informace);

            UdalostFenixList.EnableLogging();
            try
            {
                Assert.Throws<NotImplementedException>(() => UdalostFenixList.ZapisUdalostFenix("Zkouška", "novak", UdalostFenixList.ZapisLogExInfo.Informace));
            }
            finally
            {
                UdalostFenixList.DisableLogging();
            }
        }

        [Fact]
        public void LegacyPasswordsAreReadAndDeletedInLogpwd()
        {
            Assert.Throws<NotImplementedException>(() => OldPwdFormat.GetOldUserPwd("novak"));
            Exception ex = Assert.Throws<Exception>(() => OldPwdFormat.DeleteOldUserPwd("novak"));
            Assert.StartsWith("Chyba při pokusu o vymazání hesla ve starém formátu", ex.Message);
        }

        [Fact]
        public void ColumnEncryptionRunsItsSqlOverOleDb()
        {
            MsSqlSecurity.EnsureDatabaseSecurity(); // reports nothing, as on a server where it cannot act

            Exception ex = Assert.Throws<Exception>(() => MsSqlSecurity.EncryptValue("rodné číslo"));
            Assert.StartsWith("Chyba při šifrování dat", ex.Message);
            Assert.IsType<NotImplementedException>(ex.InnerException);
            ex = Assert.Throws<Exception>(() => MsSqlSecurity.BackupMasterKey(new string('x', 40), Path.GetTempPath()));
            Assert.StartsWith("Nepodařilo se zjistit pracovní adresář pro ukládání záloh", ex.Message);
        }

        private static UserPasswordRoutines WithMailSettings(int port)
        {
            var routines = new UserPasswordRoutines();
            Assert.False(routines.PasswordEmailParamsConfigured);
            routines.SmtpMailSetting.EmailFrom = "fenix@urad.example";
            routines.SmtpMailSetting.Adresati = "novak@urad.example";
            routines.SmtpMailSetting.SmtpServer = "localhost";
            routines.SmtpMailSetting.Port = port;
            Assert.True(routines.PasswordEmailParamsConfigured);
            return routines;
        }

        [Fact]
        public void TempPasswordMailGoesToTheUsersAddress()
        {
            using (var smtp = new SmtpCatcher())
            {
                object[] args = { "Xy7#kq2LmN9!pQ4r", new DateTime(2026, 3, 5, 14, 30, 0), null };

                Assert.True((bool)TestSupport.Call(WithMailSettings(smtp.Port), "mfSendTempPwdEMail", args), (string)args[2]);

                string message = smtp.Message;
                Assert.Contains("novak@urad.example", message);
                string body = message.Substring(message.IndexOf("\r\n\r\n", StringComparison.Ordinal));
                if (message.Contains("Content-Transfer-Encoding: base64"))
                    body = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(body.Replace("\r\n", "")));
                Assert.Contains("Xy7#kq2LmN9!pQ4r", body);
                Assert.Contains("05.03.2026 14:30:00", body);
            }
        }

        [Fact]
        public void TempPasswordMailFailureIsReported()
        {
            int closedPort;
            using (var smtp = new SmtpCatcher()) closedPort = smtp.Port;
            object[] args = { "Xy7#kq2LmN9!pQ4r", DateTime.Now, null };

            Assert.False((bool)TestSupport.Call(WithMailSettings(closedPort), "mfSendTempPwdEMail", args));
            Assert.Contains("Chyba při odesílání emailu pro zaslání jednorázového uživatelského hesla", (string)args[2]);
        }

        [Fact]
        public void MailSetupKeepsTheSystemsChoiceOfTlsProtocols()
        {
            ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault;

            InternalTools.SetSecurityProtocols();

            Assert.Equal(SecurityProtocolType.SystemDefault, ServicePointManager.SecurityProtocol);
        }

        [Fact]
        public async Task EmergencyResetChecksItsInputAndRequest()
        {
            var request = new EmergencyResetRequest();

            Assert.StartsWith("Nebyl zadán název účtu", (await Assert.ThrowsAsync<Exception>(() => request.CreateRequest(" ", Path.GetTempPath(), 10))).Message);
            Assert.StartsWith("Nebyla zadána cesta", (await Assert.ThrowsAsync<Exception>(() => request.CreateRequest("admin", "", 10))).Message);
            Assert.Equal(string.Empty, request.getRemainingTime());
            var result = await request.ResetUserPassword("Nove-Heslo-2026-Silne!", Path.GetTempFileName());
            Assert.False(result.isResetDone);
            Assert.StartsWith("Požadavek na potvrzení změny nebyl vytvořen", result.resultMessage);
        }

        [Fact]
        public void TrustedContextGuardRefusesAnUnsignedHostAndForeignSites()
        {
            // the test host (mono) carries no code-signing certificate of the maker
            Assert.Throws<SecurityException>(() => TrustedContextGuard.EnsureTrustedContext());

            var entry = new TrustedContextEntry { ExpectedAppPool = "Fenix", ExpectedPhysicalPath = @"C:\inetpub\fenix" };
            Assert.True(entry.Matches(new RuntimeContextInfo { IsIis = true, AppPoolName = "FENIX", PhysicalPath = @"c:\INETPUB\fenix" }));
            Assert.False(entry.Matches(new RuntimeContextInfo { IsIis = true, AppPoolName = "Other", PhysicalPath = @"C:\inetpub\fenix" }));
            Assert.False(entry.Matches(new RuntimeContextInfo { IsIis = true, AppPoolName = "Fenix", PhysicalPath = @"C:\inetpub\other" }));
            var anyPool = new TrustedContextEntry { ExpectedAppPool = "DefaultAppPool", ExpectedPhysicalPath = @"C:\inetpub\fenix" };
            Assert.True(anyPool.Matches(new RuntimeContextInfo { IsIis = true, AppPoolName = "Other", PhysicalPath = @"C:\inetpub\fenix" }));
        }
    }
}
