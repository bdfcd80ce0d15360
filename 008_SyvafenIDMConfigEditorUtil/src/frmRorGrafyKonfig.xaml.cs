using System;
using System.IO;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Media.Imaging;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Title, logo and graph tabs of one organisation: a tab "Záložka N" per configuration entry, each holding
    /// ucZalozkaKonfigGraf; the caller reads the boxes back after the dialog closes.
    /// </summary>
    public partial class frmRorGrafyKonfig : Window
    {
        public string _base64ImageRepresentation;

        public bool JeZmenaHodnot { get; private set; }

        public frmRorGrafyKonfig(bool novaOrganizace, ref string titulek, ref string titulekStyl, string logoBase64, WebSluzbaRor.GetOrganizationsResponseOrganizationCFG[] konfigurace)
        {
            InitializeComponent();
            txtTitulek.Text = titulek;
            txtTitulekStyl.Text = titulekStyl;
            _base64ImageRepresentation = logoBase64;
            for (int i = 0; i < konfigurace.Length; i++)
            {
                var zalozka = new ucZalozkaKonfigGraf(konfigurace[i]);
                zalozka.AddHandler(TextBoxBase.TextChangedEvent, new TextChangedEventHandler(Zmena));
                tabsZalozky.Items.Add(new TabItem { Header = "Záložka " + (i + 1), Content = zalozka });
            }
            JeZmenaHodnot = novaOrganizace;
        }

        public void ZobrazitObrazekBase64()
        {
            if (string.IsNullOrEmpty(_base64ImageRepresentation))
            {
                imgLogo.Source = null;
                return;
            }
            var obrazek = new BitmapImage();
            obrazek.BeginInit();
            obrazek.StreamSource = new MemoryStream(Convert.FromBase64String(_base64ImageRepresentation));
            obrazek.EndInit();
            imgLogo.Source = obrazek;
        }

        private void Zmena(object sender, TextChangedEventArgs e)
        {
            if (IsLoaded)
                JeZmenaHodnot = true;
        }

        private void btnLogo_Click(object sender, RoutedEventArgs e)
        {
            using (var ofd = new System.Windows.Forms.OpenFileDialog { Filter = Properties.Resources.OpenConfigurationFileDialogFilterPictures })
            {
                if (ofd.ShowDialog() != System.Windows.Forms.DialogResult.OK)
                    return;
                _base64ImageRepresentation = Convert.ToBase64String(File.ReadAllBytes(ofd.FileName));
                JeZmenaHodnot = true;
                ZobrazitObrazekBase64();
            }
        }

        private void btnOk_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
