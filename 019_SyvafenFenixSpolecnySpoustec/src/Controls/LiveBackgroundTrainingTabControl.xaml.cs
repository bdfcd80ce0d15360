/*
 * Code-behind for the trainings tab. It holds no logic of its own, and the constructor only builds
 * the XAML-defined visual tree through InitializeComponent.
 */
using System.Windows;
using System.Windows.Controls;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Path = System.IO.Path;
using System.IO;
using System.Net.Http;
using Newtonsoft.Json;
using Microsoft.EntityFrameworkCore;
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
