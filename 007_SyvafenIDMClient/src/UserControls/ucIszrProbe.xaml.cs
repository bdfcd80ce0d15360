/*
 * Builds one status row for a register interface from a RegStatus. It shows the interface name, a
 * wrapped description prefixed by the response time, an icon picked by the result code, and a
 * second icon with a tooltip for the data connection. Everything is set once in the constructor.
 */
using System;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Client.Business;
using System.Windows.Controls;
using System.Windows;
using System.Windows.Media.Imaging;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucIszrProbe : UserControl
    {
        public ucIszrProbe(RegStatus status)
        {
            InitializeComponent();
            lblRegistr.Content = status.NazevRozhrani;
            TextBlock result = new TextBlock();
            result.TextWrapping = TextWrapping.Wrap;
            // Trim only strips outer whitespace, so an empty DoplnujiciPopisStavu leaves just
            // "(stav k …)" with no trailing space.
            result.Text = $"(stav k {status.CasVydejeOdpovedi}) {status.DoplnujiciPopisStavu}".Trim();
            lblPopis.Content = result;

            BitmapImage statusImg = new BitmapImage();
            BitmapImage statusDatImg = new BitmapImage();

            // UriSource must be set between BeginInit and EndInit, so the image loads once when
            // EndInit runs.
            statusImg.BeginInit();

            switch (status.VysledekKod)
            {
                case enVysledekKodType.OK:
                    statusImg.UriSource = new Uri("/Syvafen.IDM.Client;component/Images/Icons/connection_ok.ico", UriKind.Relative);
                    break;
                case enVysledekKodType.CHYBA:
                    statusImg.UriSource = new Uri("/Syvafen.IDM.Client;component/Images/Icons/connection_error.ico", UriKind.Relative);
                    break;
                // A warning and an undefined result both get the same unknown-state icon.
                case enVysledekKodType.VAROVANI:
                case enVysledekKodType.NEDEFINOVANY:
                    statusImg.UriSource = new Uri("/Syvafen.IDM.Client;component/Images/Icons/connection_unknown.ico", UriKind.Relative);
                    break;
            }

            statusImg.EndInit();

            icoStav.Source = statusImg;
            // The tooltip shows the enum name, for example "CHYBA".
            icoStav.ToolTip = status.VysledekKod.ToString();

            statusDatImg.BeginInit();
            // StatusDat decides both the icon and the tooltip text, so the two always agree.
            if (status.StatusDat)
            {
                statusDatImg.UriSource = new Uri("/Syvafen.IDM.Client;component/Images/Icons/btnOk.ico", UriKind.Relative);
                icoStavDat.ToolTip = $"Připojení k databázi základního registru {status.NazevRozhrani} je funkční";
            }
            else
            {
                //chyba
                statusDatImg.UriSource = new Uri("/Syvafen.IDM.Client;component/Images/Icons/cancel.png", UriKind.Relative);
                icoStavDat.ToolTip = $"Chyba připojení k databázi základního registru {status.NazevRozhrani}";
            }

            statusDatImg.EndInit();

            icoStavDat.Source = statusDatImg;
        }
    }
}
