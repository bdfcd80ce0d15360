/*
 * Builds a tree of the Areal, Budova, CastBudovy, Mistnost and Stanoviste records for the single
 * OVM passed to the constructor, with a Zamestnanec leaf under each Stanoviste that has an
 * employee. The tree is rebuilt from scratch on load and on every checkbox click. Each node stores
 * its object type and id, plus the Stanoviste id for employee leaves, as attached
 * TreeViewItemProps values. After a rebuild, FindExpandNode uses these values to reveal and select
 * the node named by the constructor's structure arguments. MenuItem_Click reads them from the
 * selected node to swap this control for the matching detail control.
 */
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Presenters.Windows;
using Syvafen.IDM.Business;
using Syvafen.ORS.Business;
using Syvafen.ORS.Data;
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;

namespace Syvafen.IDM.Client.UserControls
{
  /// <summary>
  /// Interaction logic for ucFyzickaStruktura.xaml
  /// </summary>
  public partial class ucFyzickaStruktura : UserControl
  {
    private OVM _ovmDetail;
    /// <summary>
    /// Target node to reveal after each rebuild; _strukturaNadrizeneId is compared only for
    /// Zamestnanec nodes, where it must equal the stored Stanoviste id.
    /// </summary>
    private int? _strukturaTyp;
    private int? _strukturaId;
    private int? _strukturaNadrizeneId;

    public ucFyzickaStruktura(OVM ovm, int? strukturaTyp = null, int? strukturaId = null, int? strukturaNadrizeneId = null)
    {
      InitializeComponent();
      _ovmDetail = ovm;
      _strukturaTyp = strukturaTyp;
      _strukturaId = strukturaId;
      _strukturaNadrizeneId = strukturaNadrizeneId;
      // The checkbox starts from the static frmMain.ShowAllFyzStrukture, which ChkAll_Click writes
      // back, so the choice carries over to later instances of this control.
      chkAll.IsChecked = frmMain.ShowAllFyzStrukture;
    }

    /// <summary>
    /// Rebuilds the whole tree with one Seznamy call per parent node and level, so an Areal with 3
    /// Budova records leads to 3 CastBudovy queries; clearing first discards earlier expansion and
    /// selection.
    /// </summary>
    private void VytvorStromFS()
    {
      tvFyzickaStruktura.Items.Clear();
      foreach (Areal ar in Seznamy.DejSeznamArealu(false, _ovmDetail.IdOVM, false))
      {
        TreeViewItem tviAr = new TreeViewItem();
        tviAr.Header = "Areál: " + ar.Nazev;
        // With show-all checked each node gets ExpandSubtree; otherwise nodes stay collapsed and
        // only the path to the FindExpandNode target is opened.
        if (chkAll.IsChecked == true)
          tviAr.ExpandSubtree();

        TreeViewItemProps.SetItemImageName(tviAr, "/Syvafen.IDM.Client;component/Images/Icons/arealy_16.png");
        // The type and id set here are what FindExpandNode and MenuItem_Click read back to
        // identify the record behind a node.
        TreeViewItemProps.SetItemObjektId(tviAr, ar.IdAreal);
        TreeViewItemProps.SetItemObjektTyp(tviAr, (int)enOrsObjektTyp.Areal);

        foreach (Budova bu in Seznamy.DejSeznamBudov(false, _ovmDetail.IdOVM, ar.IdAreal, false))
        {
          TreeViewItem tviBu = new TreeViewItem();
          tviBu.Header = "Budova: " + bu.Nazev;
          if (chkAll.IsChecked == true)
            tviBu.ExpandSubtree();

          TreeViewItemProps.SetItemImageName(tviBu, "/Syvafen.IDM.Client;component/Images/Icons/budovy_16.png");
          TreeViewItemProps.SetItemObjektId(tviBu, bu.IdBudova);
          TreeViewItemProps.SetItemObjektTyp(tviBu, (int)enOrsObjektTyp.Budova);

          foreach (CastBudovy cb in Seznamy.DejSeznamCastiBudov(false, _ovmDetail.IdOVM, bu.IdBudova, false))
          {
            TreeViewItem tviCb = new TreeViewItem();
            tviCb.Header = "Část budovy: " + cb.Nazev;
            if (chkAll.IsChecked == true)
              tviCb.ExpandSubtree();

            TreeViewItemProps.SetItemImageName(tviCb, "/Syvafen.IDM.Client;component/Images/Icons/castibudov_16.png");
            TreeViewItemProps.SetItemObjektId(tviCb, cb.IdCastBudovy);
            TreeViewItemProps.SetItemObjektTyp(tviCb, (int)enOrsObjektTyp.CastBudovy);

            foreach (Mistnost mi in Seznamy.DejSeznamMistnosti(false, _ovmDetail.IdOVM, bu.IdBudova, cb.IdCastBudovy, false))
            {
              TreeViewItem tviMi = new TreeViewItem();
              tviMi.Header = "Místnost: " + mi.Nazev;
              if (chkAll.IsChecked == true)
                tviMi.ExpandSubtree();

              TreeViewItemProps.SetItemImageName(tviMi, "/Syvafen.IDM.Client;component/Images/Icons/mistnosti_16.png");
              TreeViewItemProps.SetItemObjektId(tviMi, mi.IdMistnost);
              TreeViewItemProps.SetItemObjektTyp(tviMi, (int)enOrsObjektTyp.Mistnost);

              // Stanoviste are fetched per Mistnost id only, without the CastBudovy id used one
              // level up.
              foreach (Stanoviste sta in Seznamy.DejSeznamStanovist(false, _ovmDetail.IdOVM, mi.IdMistnost))
              {
                TreeViewItem tviSta = new TreeViewItem();
                tviSta.Header = "Stanoviště: " + sta.Nazev;
                if (chkAll.IsChecked == true)
                  tviSta.ExpandSubtree();

                TreeViewItemProps.SetItemImageName(tviSta, "/Syvafen.IDM.Client;component/Images/Icons/stanoviste_16.png");
                TreeViewItemProps.SetItemObjektId(tviSta, sta.IdStanoviste);
                TreeViewItemProps.SetItemObjektTyp(tviSta, (int)enOrsObjektTyp.Stanoviste);

                tviMi.Items.Add(tviSta);

                // An employee leaf is added only when the Stanoviste has a non-empty employee
                // name, so a vacant Stanoviste has no children.
                if (!String.IsNullOrEmpty(sta.ZamestnanecNazev))
                {
                  TreeViewItem tviZam = new TreeViewItem();
                  tviZam.Header = sta.ZamestnanecNazev;
                  if (chkAll.IsChecked == true)
                    tviZam.ExpandSubtree();

                  TreeViewItemProps.SetItemImageName(tviZam, "/Syvafen.IDM.Client;component/Images/Icons/zamestnanci.ico");
                  TreeViewItemProps.SetItemObjektId(tviZam, sta.IdZamestnanec);
                  TreeViewItemProps.SetItemObjektTyp(tviZam, (int)enOrsObjektTyp.Zamestnanec);
                  // Only employee nodes record a parent id, so FindExpandNode can require a
                  // matching Stanoviste as well as the employee id, and MenuItem_Click can pass it
                  // to ucZamestnanec.
                  TreeViewItemProps.SetItemNadrizenyObjektId(tviZam, sta.IdStanoviste);

                  tviSta.Items.Add(tviZam);
                }
              }

              tviCb.Items.Add(tviMi);
            }

            tviBu.Items.Add(tviCb);
          }
          tviAr.Items.Add(tviBu);
        }

        // An Areal node enters the TreeView only after its whole subtree is built.
        tvFyzickaStruktura.Items.Add(tviAr);
      }

      // The search runs only when an id was given; if _strukturaTyp is null, the int-to-null
      // comparisons in FindExpandNode are false and nothing is selected.
      if (_strukturaId != null)
      {
        FindExpandNode(tvFyzickaStruktura.Items, _strukturaTyp, _strukturaId, _strukturaNadrizeneId);
      }
    }

    private void UserControl_Loaded(object sender, RoutedEventArgs e)
    {
      VytvorStromFS();
    }

    /// <summary>
    /// Opens the detail view of the selected node in enTypZobrazeni.Detail mode inside the parent
    /// DockPanel; nothing happens when no node is selected.
    /// </summary>
    private void MenuItem_Click(object sender, RoutedEventArgs e)
    {
      TreeViewItem tviVybranyZaznam = (TreeViewItem)tvFyzickaStruktura.SelectedItem;

      if (tviVybranyZaznam == null)
        return;

      int objektId = TreeViewItemProps.GetItemObjektId(tviVybranyZaznam);
      int objektTyp = TreeViewItemProps.GetItemObjektTyp(tviVybranyZaznam);
      int objektNadrizeny = TreeViewItemProps.GetItemNadrizenyObjektId(tviVybranyZaznam);

      DockPanel dpMain = this.Parent as DockPanel;
      // Clearing removes this control itself before the switch, so an unrecognised type leaves the
      // panel empty.
      dpMain.Children.Clear();

      switch ((enOrsObjektTyp)objektTyp)
      {
        case enOrsObjektTyp.Areal:
          Areal ar = new Areal(objektId);
          dpMain.Children.Add(new ucArealy(enTypZobrazeni.Detail, _ovmDetail, ar, false, objektId));
          break;
        case enOrsObjektTyp.Budova:
          Budova bu = new Budova(objektId);
          dpMain.Children.Add(new ucBudovy(enTypZobrazeni.Detail, _ovmDetail, bu, false, objektId));
          break;
        case enOrsObjektTyp.CastBudovy:
          CastBudovy cb = new CastBudovy(objektId);
          dpMain.Children.Add(new ucCastiBudov(enTypZobrazeni.Detail, _ovmDetail, cb, false, objektId));
          break;
        case enOrsObjektTyp.Mistnost:
          Mistnost mi = new Mistnost(objektId);
          dpMain.Children.Add(new ucMistnosti(enTypZobrazeni.Detail, _ovmDetail, mi, false, objektId));
          break;
        case enOrsObjektTyp.Stanoviste:
          Stanoviste sta = new Stanoviste(objektId);
          dpMain.Children.Add(new ucStanoviste(enTypZobrazeni.Detail, _ovmDetail, sta, false, objektId));
          break;
        case enOrsObjektTyp.Zamestnanec:
          Zamestnanec zam = new Zamestnanec(objektId);
          // ucZamestnanec also gets the Stanoviste id stored on the node, and takes the employee
          // before the OVM, unlike the other detail controls.
          dpMain.Children.Add(new ucZamestnanec(enTypZobrazeni.Detail, zam, _ovmDetail, objektId, objektNadrizeny, false, false));
          break;
        default:
          break;
      }
    }

    // Expandne strom struktury podle hledaneho identifikatoru objktId. Pokud se takovy identifkator najde,
    // polozka je vybrana + posun na tuto polozku stromu
    private void FindExpandNode(ItemCollection tvItems, int? objektTyp, int? objektId, int? objektNadrizeneId)
    {
      // Depth-first: children are searched before the node itself, and the loop never stops at a
      // hit, so every matching node is expanded and selected in turn.
      foreach (TreeViewItem tvi in tvItems)
      {
        if (tvi.Items.Count > 0)
        {
          FindExpandNode(tvi.Items, objektTyp, objektId, objektNadrizeneId);
        }

        // Non-employee nodes match on type and id alone; for Mistnost 12, every Mistnost node with
        // id 12 matches.
        if (TreeViewItemProps.GetItemObjektTyp(tvi) != (int)enOrsObjektTyp.Zamestnanec)
        {
          if (TreeViewItemProps.GetItemObjektTyp(tvi) == objektTyp && TreeViewItemProps.GetItemObjektId(tvi) == objektId)
          {
            ExpandParents(tvi);
            tvi.BringIntoView();
            tvi.IsSelected = true;
          }
        }

        // An employee node needs the parent id too; employee 7 under Stanoviste 3 matches only
        // when objektNadrizeneId is 3.
        if (TreeViewItemProps.GetItemObjektTyp(tvi) == (int)enOrsObjektTyp.Zamestnanec)
        {
          if (TreeViewItemProps.GetItemObjektTyp(tvi) == objektTyp && TreeViewItemProps.GetItemObjektId(tvi) == objektId
            && TreeViewItemProps.GetItemNadrizenyObjektId(tvi) == objektNadrizeneId)
          {
            ExpandParents(tvi);
            tvi.BringIntoView();
            tvi.IsSelected = true;
          }
        }
      }
    }

    private void ExpandParents(TreeViewItem tvi)
    {
      // Walks up through TreeViewItem ancestors; the loop ends at a top-level item, whose Parent
      // is the TreeView rather than a TreeViewItem.
      for (TreeViewItem p = tvi.Parent as TreeViewItem; p != null; p = p.Parent as TreeViewItem)
        p.IsExpanded = true;
      // Lays out the newly expanded ancestors so that the caller's BringIntoView can scroll to
      // this item.
      tvi.UpdateLayout();
    }

    private void ChkAll_Click(object sender, RoutedEventArgs e)
    {
      // Saves the choice before rebuilding, because the rebuild reads the checkbox to decide
      // expansion and then selects the target node again.
      frmMain.ShowAllFyzStrukture = chkAll.IsChecked == true;
      VytvorStromFS();
    }
  }
}
