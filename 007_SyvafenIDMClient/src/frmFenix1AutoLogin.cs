using System.Windows;
using System.Windows.Controls;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Automatic sign-in of the legacy user database: the Windows domain whose signed-in accounts
    /// enter without a password (setting "DomainName" of sau_uziv_nast, id_login 0). With an
    /// external IDM the setting is shown read-only.
    /// </summary>
    public class frmFenix1AutoLogin : Window
    {
        private readonly Fenix1SauNastaveni _nastaveni = new Fenix1SauNastaveni();
        private readonly TextBox _txtDomena = new TextBox { Margin = new Thickness(0, 4, 0, 8) };

        public frmFenix1AutoLogin(bool externiIdm)
        {
            Title = "Automatické přihlášení";
            Width = 400;
            SizeToContent = SizeToContent.Height;
            WindowStartupLocation = WindowStartupLocation.CenterOwner;

            Button btnUlozit = new Button { Content = "Uložit", Width = 80, IsEnabled = !externiIdm };
            Button btnZavrit = new Button { Content = "Zavřít", Width = 80, Margin = new Thickness(8, 0, 0, 0), IsCancel = true };
            btnUlozit.Click += (s, e) => { Uloz(_txtDomena.Text); Close(); };
            btnZavrit.Click += (s, e) => Close();
            StackPanel tlacitka = new StackPanel { Orientation = Orientation.Horizontal, HorizontalAlignment = HorizontalAlignment.Right };
            tlacitka.Children.Add(btnUlozit);
            tlacitka.Children.Add(btnZavrit);
            StackPanel panel = new StackPanel { Margin = new Thickness(10) };
            panel.Children.Add(new TextBlock { Text = "Doména Windows, jejíž přihlášení uživatelé vstupují bez hesla (prázdná = vypnuto):", TextWrapping = TextWrapping.Wrap });
            panel.Children.Add(_txtDomena);
            panel.Children.Add(tlacitka);
            Content = panel;

            _txtDomena.IsReadOnly = externiIdm;
            _txtDomena.Text = Nacti();
        }

        /// <summary>
        /// Reads the setting row; PkSet then tells Save to update it rather than insert a new one.
        /// </summary>
        private string Nacti()
        {
            _nastaveni.Filter.Clear();
            _nastaveni.AddToFilter(_nastaveni.GetColumnName("NazevPolozky"), "DomainName");
            _nastaveni.AddToFilter(_nastaveni.GetColumnName("IdLogin"), "0");
            _nastaveni.Select();
            return _nastaveni.PkSet ? _nastaveni.Hodnota : string.Empty;
        }

        private void Uloz(string domena)
        {
            Nacti();
            _nastaveni.IdLogin = 0;
            _nastaveni.NazevPolozky = "DomainName";
            _nastaveni.Hodnota = domena.Trim();
            _nastaveni.Save();
        }
    }
}
