/*
 * Holds the log-on form input. Its data annotations give the field labels, make model validation
 * require UserName and KodAis, and render the password as masked input.
 */
using System.ComponentModel.DataAnnotations;

namespace Syvafen.Browser.Models
{
    /// <summary>
    /// Formulář pro uživatelské přihlášení
    /// </summary>
    public class LogOnModel
    {
        [Required]
        [Display(Name="Uživatel:")]
        public string UserName { get; set; }

        [DataType(DataType.Password)]
        [Display(Name ="Heslo:")]
        public string Password { get; set; }

        [Display(Name="Doménový uživatel")]
        public bool DomainUser { get; set; }

        [Display(Name="Pamatovat uživatele")]
        public bool RememberMe { get; set; }

        [Required]
        [Display(Name="kod Ais")]
        public int KodAis { get; set; }
    }
}
