using System.Windows;
using System.Windows.Controls;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Path = System.IO.Path;
using System.IO;
using System.Net.Http;
using Newtonsoft.Json;
using Syvafen.Fenix.SpisovaSluzba.GoldenTicket.Helper;
using Microsoft.EntityFrameworkCore;
using Syvafen.Fenix.SpolecnySpoustec.Assistants;
using Syvafen.Fenix.SpolecnySpoustec.Windows;
using Syvafen.Fenix.SpolecnySpoustec.Utilities;
using static Microsoft.WindowsAPICodePack.Shell.PropertySystem.SystemProperties.System;
using System.ServiceModel.Syndication;

namespace Syvafen.Fenix.SpolecnySpoustec.Controls
{
    public partial class LiveBackgroundTrainingsTabControl : UserControl
    {
        public LiveBackgroundTrainingsTabControl()
        {
            InitializeComponent();
        }
    }
}
