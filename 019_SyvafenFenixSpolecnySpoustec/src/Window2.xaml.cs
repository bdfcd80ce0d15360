/*
 * Loads the bank statement turnover records from the database into a grid, and runs external
 * module applications inside tabs of the window. The open button lets the user pick a file, wraps
 * it in a UniversalModul and starts it through StartModule. A started module gets its
 * WindowsFormsHost embedded in a new tab and is recorded in ListSpustenychModulu. The close button
 * finds the module for the selected tab and sends it an unload command through its pipe server.
 * CloseModule ends an application and removes its entry from the list.
 */
using Syvafen.Fenix.SpolecnySpoustec.DbContexts;
using Syvafen.Fenix.SpolecnySpoustec.Models;
using Syvafen.Fenix.SpolecnySpoustec.Models.Abstracts;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Microsoft.EntityFrameworkCore;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Data;
using System.Windows.Media;
using System.Windows.Media.Media3D;

namespace Syvafen.Fenix.SpolecnySpoustec
{
  /// <summary>
  /// Interaction logic for Window2.xaml
  /// </summary>
  public partial class Window2 : Window
  {
    CollectionViewSource banVypisObratyViewSource;
    public List<MainWindowModel> ListSpustenychModulu { get; set; } = new List<MainWindowModel>();
    private TabControl TabControlOknoAplikace { get; set; }

    public Window2()
    {
      TabControlOknoAplikace = tabControlOknoAplikace;
      InitializeComponent();
      MinHeight = 480;
      MinWidth = 640;

      // The resource key must equal the field name, since FindResource throws when no resource
      // matches.
      banVypisObratyViewSource = (CollectionViewSource)FindResource(nameof(banVypisObratyViewSource));

      _context.Database.CanConnect();

      // Load fills the context's Local view, so the grid shows the entities the context tracks,
      // and adds or removes in that context appear in it.
      _context.BanVypisObraty.Load();
      banVypisObratyViewSource.Source = _context.BanVypisObraty.Local.ToObservableCollection();
      banVypisObratyGrid.Items.Refresh();
    }



    /// <summary>
    /// When the start fails, the tab item passed in is returned unchanged and no tab is created.
    /// </summary>
    private async Task<TabItem> StartModule(Aplikace modul, Grid modulGrid, TabItem modulTabItem)
    {
      if (await modul.SpustitAplikaciAsync())
      {
        // Keeps the hosted application sized to its grid whenever the tab's layout changes.
        modulGrid.SizeChanged += (e, v) =>
          {
            modul.ZmenitVelikostAplikace(v.NewSize.Height, v.NewSize.Width);
          };
        modulGrid.Children.Add(modul.WindowsFormsHost);

        modulTabItem = new TabItem()
        {
          Header = modul.ModulLongName,
          VerticalAlignment = VerticalAlignment.Stretch,
          HorizontalAlignment = HorizontalAlignment.Stretch,
          Content = modulGrid,
        };
        tabControlOknoAplikace.Items.Add(modulTabItem);
        // The new grid has not been laid out yet, so the first size comes from the tab control
        // itself.
        modul.ZmenitVelikostAplikace(tabControlOknoAplikace.ActualHeight, tabControlOknoAplikace.ActualWidth);
        tabControlOknoAplikace.SelectedItem = modulTabItem;
      }
      return modulTabItem;
    }


    private async void BtnOpenModule_Click(object sender, RoutedEventArgs e)
    {
      try
      {
        // The button is disabled while a module launches, and finally re-enables it on every path,
        // including a cancelled dialog.
        btnOpenModule.IsEnabled = false;

        OpenFileDialog openFileDialog = new OpenFileDialog();

        string fullPath = string.Empty;
        string filePath = string.Empty;

        if (openFileDialog.ShowDialog() == true)
        {
          fullPath = openFileDialog.FileName;
          filePath = openFileDialog.SafeFileName;
        }
        else
        {
          return;
        }

        var spustenaUloha = new MainWindowModel();

        spustenaUloha.ModulAplikaceGrid = new Grid()
        {
          Background = Brushes.Gray
        };

        // The new grid has not been measured yet, so both of its Actual sizes are 0 here.
        spustenaUloha.ModulAplikace = new UniversalModul(filePath, fullPath, filePath,
                                                spustenaUloha.ModulAplikaceGrid.ActualHeight, spustenaUloha.ModulAplikaceGrid.ActualWidth,
                                                Globals.Instance.PathFenixConnectionFile, true);

        spustenaUloha.ModulAplikaceTabItem = await StartModule(spustenaUloha.ModulAplikace, spustenaUloha.ModulAplikaceGrid, spustenaUloha.ModulAplikaceTabItem);

        ListSpustenychModulu.Add(spustenaUloha);

      }
      catch (Exception ex)
      {
        // StartModule is awaited, so failures during the asynchronous start are also shown here.
        MessageBox.Show(ex.Message);
      }
      finally
      {
        btnOpenModule.IsEnabled = true;
      }
    }

    private async void BtnCloseModule_Click(object sender, RoutedEventArgs e)
    {
      var prvek = tabControlOknoAplikace.SelectedItem;

      if (prvek != null)
      {
        // The running module is matched to the selected tab by reference.
        var selectedItem = ListSpustenychModulu.FirstOrDefault(select => select.ModulAplikaceTabItem == (TabItem)prvek);
        if (selectedItem != null)
          await selectedItem.ModulAplikace.OdeslatPrikazPresPipeServer("MDIForm_Unload");

      }

    }


    /// <summary>
    /// One context serves the whole window; the constructor loads data through it.
    /// </summary>
    private readonly LauncherDbContext _context = new LauncherDbContext();

    private void CloseModule(object sender, Aplikace aplikace)
    {
      if (aplikace is not null)
      {
        // The entry is matched by the Aplikace instance, not by name or path.
        MainWindowModel? moduleToClose = ListSpustenychModulu.FirstOrDefault(select => select.ModulAplikace == aplikace);

        if (moduleToClose != null)
        {
          moduleToClose.ModulAplikace.UkoncitAplikaci();

          try
          {
            // List.Remove returns false rather than throwing when the entry is absent.
            ListSpustenychModulu.Remove(moduleToClose);

          }
          catch (Exception)
          {
          }

        }
      }
    }
  }
}
