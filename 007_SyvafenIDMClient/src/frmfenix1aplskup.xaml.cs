using Syvafen.Core.Data;
using Syvafen.Core.Dialogs;
using Syvafen.IDM.Data;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.Client
{
  /// <summary>
  /// Interaction logic for frmfenix1aplskup.xaml
  /// </summary>
  public partial class frmFenix1AplSkup : WindowBase
  {
    #region inicializace

    private WindowToolBar _windowToolBar;
    private ClassDatabaseIO _dbObject;
    private Fenix1Aplskup _fAplSkup;
    private bool _externiIdm;


    public frmFenix1AplSkup(ClassDatabaseIO dbObject, DataGrid dgList, bool externiIdm)
      : base(dbObject, dgList)
    {
      InitializeComponent();
      _fAplSkup = (Fenix1Aplskup)dbObject;
      _dbObject = dbObject;
      _externiIdm = externiIdm;

      if (_externiIdm)
      {
        _windowToolBar = new WindowToolBar(this, grid, Visibility.Hidden, false, false);
        _windowToolBar = new WindowToolBar(this, grid, (dgList == null ? Visibility.Hidden : Visibility.Visible), false, false);
        butAdd.IsEnabled = false;
        butAddAll.IsEnabled = butAdd.IsEnabled;
        butRemove.IsEnabled = butAdd.IsEnabled;
        butRemoveAll.IsEnabled = butAdd.IsEnabled;
        cboAplikace.IsEnabled = butAdd.IsEnabled;
        txtPopis.IsEnabled = butAdd.IsEnabled;
        txtSkupina.IsEnabled = butAdd.IsEnabled;
      }
      else
      {
        _windowToolBar = new WindowToolBar(this, menuGrid, _fAplSkup.ParentDbObject == null);
      }

      Fill();
    }

    public frmFenix1AplSkup(ClassDatabaseIO dbObject, DataGrid dgList)
      : base(dbObject, dgList)
    {
      InitializeComponent();
      _fAplSkup = (Fenix1Aplskup)dbObject;
      _dbObject = dbObject;
      _windowToolBar = new WindowToolBar(this, menuGrid, _fAplSkup.ParentDbObject == null);
      Fill();
    }

    public frmFenix1AplSkup()
    {
      InitializeComponent();
    }
    #endregion

    #region funkce framepro rizeni zobrazovani obsahu

    #region save

    /// <summary>
    /// Ulozeni stavu do DB
    /// </summary>
    public override void Save()
    {
      // A new group takes its key first, as its insert would, so that its functions are
      // linked to it and not to id 0.
      if (_fAplSkup.IdSkupiny == 0)
        _fAplSkup.IdSkupiny = _fAplSkup.SelectMaxId("id_skup");
      SaveAssignedFunkce();
      SaveForm(grid, _fAplSkup);
      Fill();
      _windowToolBar.EnableNavigation(true);
    }

    /// <summary>
    /// Ulozi prirazene funkce
    /// </summary>
    private void SaveAssignedFunkce()
    {
      Fenix1SkupFun funSk = new Fenix1SkupFun();
      funSk.Delete(_fAplSkup.IdSkupiny);

      foreach (ClassDatabaseIO io in lBoFce.Items)
      {
        funSk.IdSkupiny = _fAplSkup.IdSkupiny;
        funSk.IdFunkce = (int)io.GetPropertyValue("IdFunkce");
        funSk.Save();
      }
    }
    #endregion

    #region fill
    public override void Fill()
    {
      FillForm(grid, _fAplSkup);
      RemoveAssigned();
    }

    /// <summary>
    /// Aktualizace dat. Naplni controly daty 
    /// </summary>
    public override void Refresh()
    {
      RefreshForm(grid, _fAplSkup);
      RemoveAssigned();
    }

    #endregion

    #region newRecord
    /// <summary>
    /// Pripravi k ulozeni noveho zaznamu
    /// </summary>
    public override void NewRecord()
    {
      _fAplSkup = new Fenix1Aplskup();
      _fAplSkup.ParentDbObject = _dbObject;
      _windowToolBar.EnableNavigation(false);
      FillForm(grid, _fAplSkup);
    }
    #endregion

    #region mazani prirazenych
    /// <summary>
    /// Odstrani z nabidky prirazene polozky
    /// </summary>
    private void RemoveAssigned()
    {
      foreach (Fenix1SkupFun item in lBoFce.Items)
      {
        for (int i = 0; i < lBoNoFce.Items.Count; i++)
        {
          if (((Fenix1AplFun)lBoNoFce.Items[i]).IdFunkce == item.IdFunkce)
          {
            lBoNoFce.Items.RemoveAt(i);
          }
        }
      }
    }
    #endregion

    #endregion

    #region eventy

    /// <summary>
    /// Tlacitko prida do ListBoxu Asinged vybrane prvky ve volnem ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butAdd_Click(object sender, RoutedEventArgs e)
    {
      for (int i = 0; i < lBoNoFce.SelectedItems.Count; i++)
      {
        lBoFce.Items.Add(lBoNoFce.SelectedItems[i]);
      }

      for (int i = lBoNoFce.SelectedItems.Count - 1; i >= 0; i--)
      {
        lBoNoFce.Items.Remove(lBoNoFce.SelectedItems[i]);
      }
    }

    /// <summary>
    /// Tlacitko prida do ListBoxu Asinged vsechny prvky z volneho ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butAddAll_Click(object sender, RoutedEventArgs e)
    {
      for (int i = 0; i < lBoNoFce.Items.Count; i++)
      {
        lBoFce.Items.Add(lBoNoFce.Items[i]);
      }

      lBoNoFce.Items.Clear();
    }

    /// <summary>
    /// Tlacitko prida do ListBoxu Unassinged vybrane prvky ve Assigned ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butRemove_Click(object sender, RoutedEventArgs e)
    {
      for (int i = 0; i < lBoFce.SelectedItems.Count; i++)
      {
        lBoNoFce.Items.Add(lBoFce.SelectedItems[i]);
      }

      for (int i = lBoFce.SelectedItems.Count - 1; i >= 0; i--)
      {
        lBoFce.Items.Remove(lBoFce.SelectedItems[i]);
      }
    }

    /// <summary>
    /// Tlacitko prida do ListBoxu Unassinged vsechny prvky z Assigned ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butRemoveAll_Click(object sender, RoutedEventArgs e)
    {
      for (int i = 0; i < lBoFce.Items.Count; i++)
      {
        lBoNoFce.Items.Add(lBoFce.Items[i]);
      }

      lBoFce.Items.Clear();
    }
    #endregion
  }
}
