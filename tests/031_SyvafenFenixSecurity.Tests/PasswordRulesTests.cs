using System.Collections.Generic;
using System.Linq;
using Xunit;
using Strength = Syvafen.Fenix.Security.UserPasswordSecurity.PasswordStrength;

namespace Syvafen.Fenix.Security.Tests
{
    public class PasswordRulesTests
    {
        [Fact]
        public void StoredHashAcceptsOnlyTheSamePasswordOfTheSameLogin()
        {
            PwdCredencialBytes stored = UserPasswordSecurity.HashPassword("novak", "Jaro-2024-Kvete");

            Assert.True(UserPasswordSecurity.PasswordMatches("novak", "Jaro-2024-Kvete", stored));
            Assert.False(UserPasswordSecurity.PasswordMatches("novak", "jaro-2024-kvete", stored));
            // the hash holds the login: after a rename the old hash no longer fits
            Assert.False(UserPasswordSecurity.PasswordMatches("novakova", "Jaro-2024-Kvete", stored));
            // no stored record (GetStoredUserCredentials leaves Salt and Hash unset)
            Assert.False(UserPasswordSecurity.PasswordMatches("novak", "Jaro-2024-Kvete", new PwdCredencialBytes()));
        }

        [Fact]
        public void HistoryKeepsTheNewestAndCatchesAReusedPassword()
        {
            PwdCredencialBytes used = UserPasswordSecurity.HashPassword("novak", "Leto-2023-Horko");
            var older = new List<PwdCredencialHistBytes>
            {
                new PwdCredencialHistBytes { Mark = new byte[8], Salt = new byte[24], Hash = new byte[32] },
                new PwdCredencialHistBytes { Mark = new byte[8], Salt = new byte[24], Hash = new byte[32] }
            };

            List<PwdCredencialHistBytes> history = UserPasswordSecurity.AddToHistory(older, used, 2);

            Assert.Equal(2, history.Count);
            Assert.Same(used.Hash, history[0].Hash);
            Assert.True(UserPasswordSecurity.InHistory("novak", "Leto-2023-Horko", history));
            Assert.False(UserPasswordSecurity.InHistory("novak", "Podzim-2025-Dest", history));
        }

        [Theory]
        [InlineData("abc", Strength.VeryWeak)]
        [InlineData("abcdefg", Strength.Weak)]
        [InlineData("abcdefghijk", Strength.Medium)]
        [InlineData("abcdefghij12", Strength.Strong)]
        [InlineData("Abcdefghij-1234567890", Strength.VeryStrong)]
        public void StrengthGrowsWithLengthAndCharacterKinds(string password, Strength expected)
        {
            string note;
            Assert.Equal(expected, UserPasswordSecurity.PasswordEvaluator.Evaluate(password, null, out note).Item2);
            Assert.Equal(string.Empty, note);
        }

        [Fact]
        public void PolicyRefusesEmptyShortWeakAndLoginHoldingPasswords()
        {
            var admin = new UserPasswordSecurity.UsrPwdParams { MinLength = 17, MinStrength = Strength.Strong };
            var common = new UserPasswordSecurity.UsrPwdParams { MinLength = 12, MinStrength = Strength.VeryStrong };
            var settings = new UserPasswordSecurity.UsrPwdSettings { adminPwdParams = admin, commonPwdParams = common };

            Assert.Same(common, UserPasswordSecurity.SelectPwdParams(settings, 0));
            Assert.Same(admin, UserPasswordSecurity.SelectPwdParams(settings, 1));
            Assert.StartsWith("Heslo nesmí být prázdné", UserPasswordSecurity.CheckPasswordRules("novak", "", admin));
            Assert.StartsWith("Heslo nesmí obsahovat přihlašovací jméno", UserPasswordSecurity.CheckPasswordRules("novak", "abcNOVAK12345678901", null));
            Assert.StartsWith("Heslo musí mít alespoň 17 znaků", UserPasswordSecurity.CheckPasswordRules("novak", "Abcdefgh12345", admin));
            Assert.Equal(string.Empty, UserPasswordSecurity.CheckPasswordRules("novak", "abcdefghijklmnopq", admin));
            Assert.StartsWith("Nedostatečně silné heslo", UserPasswordSecurity.CheckPasswordRules("novak", "abcdefghijklmnopq", common));
        }

        [Fact]
        public void RandomPasswordHasTheLengthAndEveryChosenKind()
        {
            string pwd = UserPasswordSecurity.GenerateRandomPassword(16, true, true, true, true);
            string digits = UserPasswordSecurity.GenerateRandomPassword(64, false, false, true, false);

            Assert.Equal(16, pwd.Length);
            Assert.True(pwd.Any(char.IsUpper) && pwd.Any(char.IsLower) && pwd.Any(char.IsDigit) && pwd.Any(c => !char.IsLetterOrDigit(c)));
            Assert.True(digits.Length == 64 && digits.All(char.IsDigit));
            Assert.Throws<System.ArgumentException>(() => UserPasswordSecurity.GenerateRandomPassword(8, false, false, false, false));
        }
    }
}
