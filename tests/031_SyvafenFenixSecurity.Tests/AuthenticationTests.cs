using System;
using System.Threading.Tasks;
using Xunit;
using AuthState = Syvafen.Fenix.Security.UserPasswordSecurity.UserAuthenticationStateEnum;
using PwdState = Syvafen.Fenix.Security.UserPasswordSecurity.UserPasswordStateEnum;

namespace Syvafen.Fenix.Security.Tests
{
    public class AuthenticationTests
    {
        public AuthenticationTests()
        {
            TestSupport.UseDatabase();
        }

        [Fact]
        public void AuthenticateUserBuildsTheConnectionAndReadsTheUserOverOleDb()
        {
            Assert.Equal("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=dbserver;Initial Catalog=fenix;User ID=fenix_app;Password=secret", Connection.ConnectionString);
            var routines = new UserPasswordRoutines();
            ILoginState token = null;

            Exception ex = Assert.Throws<Exception>(() => routines.AuthenticateUser("Novak", "Jaro-2024-Kvete", true, out token));

            Assert.StartsWith("Chyba při čtení záznamů uživatelů z databáze", ex.Message);
            Assert.IsType<NotImplementedException>(ex.InnerException); // Mono has no OLE DB
            Assert.IsType<UnknownLoginState>(token);
            Assert.Equal("Novak", Connection.FxUzivatel);

            new Connection().SetDbConnection("ORA", "FENIXDB", "", "fenix_app", "secret", "TST");
            Assert.Equal("Provider=OraOLEDB.Oracle;Data Source=FENIXDB;User ID=fenix_app;Password=secret", Connection.ConnectionString);
        }

        [Fact]
        public async Task ChangePasswordLooksTheUserUpOverOleDb()
        {
            var routines = new UserPasswordRoutines();

            Exception ex = await Assert.ThrowsAsync<Exception>(() => routines.ChangePassword("novak", "Jaro-2024-Kvete", "Leto-2025-Horko"));

            Assert.IsType<NotImplementedException>(ex.InnerException);
            Assert.False(routines.PasswordFound);
        }

        private static UserPasswordRoutines SignedIn(PwdState state, DateTime? expiry, bool passwordCorrect, int typUziv = 1)
        {
            var routines = new UserPasswordRoutines();
            var user = new User { IdUziv = 7, LoginUziv = "novak", TypUziv = typUziv, PasswordState = state, UseTimeLimitedPwd = true, PwdExpirTime = expiry };
            TestSupport.SetField(routines, "_user", user);
            TestSupport.SetField(routines, "pwdExpirTime", expiry);
            TestSupport.SetField(routines, "mbPwdIsValid", passwordCorrect);
            return routines;
        }

        private static AuthState Evaluate(UserPasswordRoutines routines, AuthState state)
        {
            return (AuthState)TestSupport.Call(routines, "EvaluatePasswordLifetime", state);
        }

        [Fact]
        public void ExpiryTurnsACorrectPasswordIntoExpired()
        {
            var expired = SignedIn(PwdState.Default, DateTime.Now.AddDays(-1), true);
            Assert.Equal(AuthState.PasswordIsExpired, Evaluate(expired, AuthState.Validated));
            Assert.True(expired.PwdIsExpired);
            Assert.Equal(-1, expired.RemainingDays);

            var valid = SignedIn(PwdState.Default, DateTime.Today.AddDays(2).AddHours(8), true);
            Assert.Equal(AuthState.Validated, Evaluate(valid, AuthState.Validated));
            Assert.Equal(2, valid.RemainingDays);
            Assert.Equal("pozítří", valid.ExpirationDay);

            // a wrong password is never reported as expired
            var wrong = SignedIn(PwdState.Default, DateTime.Now.AddDays(-1), false);
            Assert.Equal(AuthState.PasswordIncorrect, Evaluate(wrong, AuthState.PasswordIncorrect));
            Assert.False(wrong.PwdIsExpired);
            Assert.Equal(UserPasswordRoutines.PWD_REMAINING_DAYS_NOT_SET, wrong.RemainingDays);
        }

        [Fact]
        public void OneShotPasswordIsValidUntilItsTimeAndNeedsOne()
        {
            Assert.Equal(AuthState.OneShotPassword, Evaluate(SignedIn(PwdState.TempPwdActivated, DateTime.Now.AddMinutes(10), true), AuthState.Validated));
            Assert.Equal(AuthState.OneShotPasswordExpired, Evaluate(SignedIn(PwdState.TempPwdActivated, DateTime.Now.AddMinutes(-1), true), AuthState.Validated));
            Assert.Equal(AuthState.AuthenticationError, Evaluate(SignedIn(PwdState.TempPwdActivated, null, true), AuthState.Validated));

            // for typ_uziv 0 the expired one-shot password counts as a failed attempt, written at once
            var counted = SignedIn(PwdState.TempPwdActivated, DateTime.Now.AddMinutes(-1), true, 0);
            Exception ex = Assert.Throws<Exception>(() => Evaluate(counted, AuthState.Validated));
            Assert.StartsWith("Chyba ukládání parametrů přihlašování uživatele", ex.Message);
            Assert.Equal(1, counted.LoginAttemptCounter);
        }

        [Fact]
        public void LockoutIsSetInMemoryBeforeItIsWritten()
        {
            var routines = SignedIn(PwdState.Default, null, false, 0);
            DateTime before = DateTime.Now;

            Assert.Throws<Exception>(() => routines.IncreaseLoginAttemptCounter());
            Exception ex = Assert.Throws<Exception>(() => routines.SetPwdTemporarilyBlock(15));

            Assert.StartsWith("Chyba při nastavování parametrů uživatelského hesla", ex.Message);
            Assert.Equal(1, routines.LoginAttemptCounter);
            Assert.InRange(routines.PwdIsLockedTo.Value, before.AddMinutes(15), DateTime.Now.AddMinutes(15));
        }

        [Fact]
        public void TempPasswordRequestsNeedTheRightFreshTokenOfTheSameUser()
        {
            var routines = SignedIn(PwdState.Default, null, false);
            Connection.FxUzivatel = string.Empty;

            Assert.Equal("Neplatný kontext operace.", Assert.Throws<InvalidOperationException>(() => routines.SendTempPwd(null, "novak")).Message);
            Assert.Equal("Neplatný kontext operace.", Assert.Throws<InvalidOperationException>(() => routines.SendTempPwd(new OneShotPwdLoginState(), "novak")).Message);
            Assert.Equal("Neplatný uživatel.", Assert.Throws<InvalidOperationException>(() => routines.SendTempPwd(new PwdIncorrectLoginState(), "Novak")).Message);

            var stale = new OneShotPwdLoginState();
            TestSupport.SetField(stale, "<Created>k__BackingField", DateTime.UtcNow.AddMinutes(-4));
            Assert.Equal("Povolený časový rozsah operace vypršel.", Assert.Throws<InvalidOperationException>(() => routines.SendNewTempPwd(stale, "novak")).Message);

            // a valid token passes to the permission check, which wants a signed-in user
            Exception ex = Assert.Throws<Exception>(() => routines.SendTempPwd(new PwdIncorrectLoginState(), "novak"));
            Assert.StartsWith("Chyba oprávnění - není přihlášen žádný uživatel", ex.Message);
        }
    }
}
