/*
 * A WPF user control that shows one OVM's organisational units as a tree, with each unit's
 * functions and the employees on each function, and opens a detail view for the selected node. On
 * load, vytvorStromLS rebuilds the tree through the recursive DejStrukturuKorene, which calls
 * NaplnFunkcePlusZamestnance for every unit. FindExpandNode then selects and reveals the node
 * passed to the constructor. For printing, CallRecursive and PrintRecursive walk the finished tree
 * and fill the StromLogickaStruktura staging row, whose AddRow copies it into a DataTable that
 * PrintExt prints as a report. The tree items themselves carry id, type, superior id and level
 * through TreeViewItemProps, so every later step reads its data from the tree rather than
 * reloading it.
 */
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.ORS.Data;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Data;

using System.Collections.Generic;

using ORSData = Syvafen.ORS.Data;
using Microsoft.Reporting.WinForms;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucLogickaStruktura.xaml
    /// </summary>
    public partial class ucLogickaStruktura : UserControl
    {
        /// <summary>
        /// Supplies IdOVM to every list query and is passed on to the detail controls and, through
        /// NazevOVM, to the print header.
        /// </summary>
        private OVM _ovmDetail;
        private IZamestnanec _prihlasenyZamestnanec;
        /// <summary>
        /// Type, id and superior id of the node to select after loading; selection is attempted
        /// only when the id is not null.
        /// </summary>
        private int? _strukturaTyp = null;
        private int? _strukturaId = null;
        private int? _strukturaNadrizeneId = null;
        /// <summary>
        /// One staging object is reused by every print; its table is cleared at the start of each
        /// print.
        /// </summary>
        private StromLogickaStruktura stromLogStruktura = new StromLogickaStruktura();
        /// <summary>
        /// Running counter that the tree builders change while descending; vytvorStromLS resets it
        /// to 0 before each build.
        /// </summary>
        private int tvItemLevel;
        /// <summary>
        /// Trace text of header and level pairs, emptied each time PrintRecursive adds a report
        /// row.
        /// </summary>
        private string trcText = string.Empty;

        /// <summary>
        /// The check box starts from the flag stored on frmMain, so the expand-all choice carries
        /// over to new instances of this control.
        /// </summary>
        public ucLogickaStruktura(IZamestnanec prihlasenyZamestnanec, OVM ovm,
            int? strukturaTyp = null, int? strukturaId = null, int? strukturaNadrizeneId = null)
        {
            InitializeComponent();

            _prihlasenyZamestnanec = prihlasenyZamestnanec;
            _ovmDetail = ovm;
            _strukturaTyp = strukturaTyp;
            _strukturaId = strukturaId;
            _strukturaNadrizeneId = strukturaNadrizeneId;
            chkAll.IsChecked = frmMain.ShowAllLogStrukture;
        }

        #region ControlEvents

        /// <summary>
        /// Clears the tree and rebuilds it from unit id 0; the new TreeViewItem only serves as a
        /// placeholder parent, because top-level units are added straight to tvLogickaStruktura.
        /// </summary>
        private void vytvorStromLS()
        {
            tvLogickaStruktura.Items.Clear();
            int orgJednotkaId = 0;
            System.Windows.Controls.TreeViewItem treeViewOrgJednotky = new TreeViewItem();
            tvItemLevel = 0;

            this.Cursor = Cursors.Wait;
            DejStrukturuKorene(ref treeViewOrgJednotky, orgJednotkaId, true);
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Adds one node per function returned for the unit and, under each, one node per employee
        /// on that function. Function nodes therefore hold only employee nodes. Each employee node
        /// stores the function id as its superior id, which FindExpandNode and the employee detail
        /// view use.
        /// </summary>
        private void NaplnFunkcePlusZamestnance(TreeViewItem parentTreeView, int idOrgJednotka)
        {
            var funkceSeznam =
                Seznamy.DejSeznamKorenovychFunkci(_ovmDetail.IdOVM, idOrgJednotka);
            foreach (Syvafen.ORS.Business.Funkce funkce in funkceSeznam)
            {
                var treeViewFunkce = new System.Windows.Controls.TreeViewItem();
                treeViewFunkce.Header = funkce.Nazev;
                TreeViewItemProps.SetItemImageName(treeViewFunkce, "/Syvafen.IDM.Client;component/Images/Icons/funkce_16.png");
                TreeViewItemProps.SetItemObjektId(treeViewFunkce, funkce.IdFunkce);
                TreeViewItemProps.SetItemObjektTyp(treeViewFunkce, (int)ORS.Business.enOrsObjektTyp.funkce);

                var zamestnanciNaFunkci = Data.Seznamy.DejSeznamZamestnancuNaFunkci(funkce.IdFunkce, false);
                foreach (IDM.Business.Zamestnanec z in zamestnanciNaFunkci)
                {
                    var treeViewZamestnanec = new TreeViewItem();
                    TreeViewItemProps.SetItemImageName(treeViewZamestnanec, "/Syvafen.IDM.Client;component/Images/Icons/zamestnanci.ico");
                    TreeViewItemProps.SetItemObjektId(treeViewZamestnanec, z.IdZamestnanec);
                    TreeViewItemProps.SetItemObjektTyp(treeViewZamestnanec, (int)ORS.Business.enOrsObjektTyp.zamestnanec);
                    TreeViewItemProps.SetItemNadrizenyObjektId(treeViewZamestnanec, funkce.IdFunkce);

                    treeViewZamestnanec.Header = z.Prijmeni + " " + z.Jmeno;
                    treeViewFunkce.Items.Add(treeViewZamestnanec);
                }
                parentTreeView.Items.Add(treeViewFunkce);
            }
        }


        /// <summary>
        /// Loads the units returned for idKoren, builds a node for each and recurses with that
        /// unit's id, so the whole subtree is built depth-first. A level is set only on a unit
        /// whose superior id equals the parent node's id; root units get none and keep the attached
        /// property's default. Example: root A, child B with superior A, grandchild C with superior
        /// B give B the level of A plus one and C the level of A plus two.
        /// </summary>
        private void DejStrukturuKorene(ref System.Windows.Controls.TreeViewItem parentTreeView, int idKoren, bool isRoot)
        {
            int orgUnitId = Defaults.DefaultInt;

            System.Collections.Generic.List<Syvafen.ORS.Business.OrganizacniJednotka> orgjednotkaSeznam =
                Seznamy.DejSeznamKorenovychOrgJednotek(_ovmDetail.IdOVM, idKoren);

            // pokud nema radek zadny radkek childu, ignoruje se
            if (orgjednotkaSeznam.Count > 0 && !isRoot)
            {
                tvItemLevel += 1;
            }

            foreach (Syvafen.ORS.Business.OrganizacniJednotka oj in orgjednotkaSeznam)
            {
                var treeViewOrgJednotky = new System.Windows.Controls.TreeViewItem();

                // Function nodes are added before the recursion adds sub-unit nodes, so under each
                // unit its functions come first.
                NaplnFunkcePlusZamestnance(treeViewOrgJednotky, oj.IdOrgJednotka);

                treeViewOrgJednotky.Header = oj.Nazev;
                // The id, and below it the level, must be set before the recursive call, because
                // the child call reads both from this node as its parent.
                TreeViewItemProps.SetItemObjektId(treeViewOrgJednotky, oj.IdOrgJednotka);
                orgUnitId = oj.IdOrgJednotka;



                int parID = TreeViewItemProps.GetItemObjektId(parentTreeView);
                var parPodpis = TreeViewItemProps.GetItemLevel(parentTreeView);

                // level se musi zvysovat pouze kdyz zanorujeme a ne ve skupine
                if (parID != oj.IdOrgJednotkaNadr || isRoot)
                {
                    tvItemLevel += 1;
                }

                // The root call passes a placeholder parent with no id, so isRoot alone decides
                // that top-level units get no level.
                if (parID == oj.IdOrgJednotkaNadr && !isRoot)
                {
                    TreeViewItemProps.SetItemLevel(treeViewOrgJednotky, parPodpis + 1);
                }

                DejStrukturuKorene(ref treeViewOrgJednotky, orgUnitId, false);

                TreeViewItemProps.SetItemImageName(treeViewOrgJednotky, "/Syvafen.IDM.Client;component/Images/Icons/organizacnijednotka_16.png");
                TreeViewItemProps.SetItemObjektId(treeViewOrgJednotky, oj.IdOrgJednotka);
                TreeViewItemProps.SetItemObjektTyp(treeViewOrgJednotky, (int)ORS.Business.enOrsObjektTyp.organizacniJednotka);

                // Top-level units go into the TreeView itself; deeper units go into the node
                // passed in as parent.
                if (isRoot)
                {
                    tvItemLevel = 0;
                    tvLogickaStruktura.Items.Add(treeViewOrgJednotky);

                    // With the expand-all box ticked, each subtree is expanded as soon as it is
                    // attached.
                    if ((bool)chkAll.IsChecked)
                    {
                        treeViewOrgJednotky.ExpandSubtree();
                    }
                }
                else
                {
                    parentTreeView.Items.Add(treeViewOrgJednotky);

                    if ((bool)chkAll.IsChecked)
                    {
                        treeViewOrgJednotky.ExpandSubtree();
                    }
                }
            }
        }

        /// <summary>
        /// Sets each unit's level from the shared tvItemLevel counter, raising the counter by one
        /// before descending into the unit's children and setting it back to 0 once the unit is
        /// attached.
        /// </summary>
        private void DejStrukturuKorene_puvodni_NEMAZAT(ref System.Windows.Controls.TreeViewItem parentTreeView, int idKoren, bool isRoot)
        {
            int orgUnitId = Defaults.DefaultInt;

            System.Collections.Generic.List<Syvafen.ORS.Business.OrganizacniJednotka> orgjednotkaSeznam =
                Seznamy.DejSeznamKorenovychOrgJednotek(_ovmDetail.IdOVM, idKoren);

            foreach (Syvafen.ORS.Business.OrganizacniJednotka oj in orgjednotkaSeznam)
            {
                System.Windows.Controls.TreeViewItem treeViewOrgJednotky = new System.Windows.Controls.TreeViewItem();
                NaplnFunkcePlusZamestnance(treeViewOrgJednotky, oj.IdOrgJednotka);

                treeViewOrgJednotky.Header = oj.Nazev;
                TreeViewItemProps.SetItemLevel(treeViewOrgJednotky, tvItemLevel);
                orgUnitId = oj.IdOrgJednotka;
                tvItemLevel += 1;
                DejStrukturuKorene_puvodni_NEMAZAT(ref treeViewOrgJednotky, orgUnitId, false);
                TreeViewItemProps.SetItemImageName(treeViewOrgJednotky, "/Syvafen.IDM.Client;component/Images/Icons/organizacnijednotka_16.png");
                TreeViewItemProps.SetItemObjektId(treeViewOrgJednotky, oj.IdOrgJednotka);
                TreeViewItemProps.SetItemObjektTyp(treeViewOrgJednotky, (int)ORS.Business.enOrsObjektTyp.organizacniJednotka);

                if (isRoot)
                {
                    tvItemLevel = 0;
                    tvLogickaStruktura.Items.Add(treeViewOrgJednotky);
                    if ((bool)chkAll.IsChecked)
                    {
                        treeViewOrgJednotky.ExpandSubtree();
                    }
                }
                else
                {
                    tvItemLevel = 0;
                    parentTreeView.Items.Add(treeViewOrgJednotky);


                    if ((bool)chkAll.IsChecked)
                    {
                        treeViewOrgJednotky.ExpandSubtree();
                    }
                }

            }
        }
        #endregion



        #region DataEvents

        
        /// <summary>
        /// The tree must be built before the search, because FindExpandNode walks the items that
        /// vytvorStromLS created.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            vytvorStromLS();
            if (_strukturaId != null)
            {
                FindExpandNode(tvLogickaStruktura.Items, _strukturaTyp, _strukturaId, _strukturaNadrizeneId);
            }
        }

        /// <summary>
        /// Depth-first search that visits children before the node itself and does not stop at the
        /// first match. Units and functions match on type and id. Employee nodes are created per
        /// function, so an employee must also match the superior id to pick one occurrence. Since a
        /// TreeView keeps a single selected item, the last match visited stays selected.
        /// </summary>
        private void FindExpandNode(ItemCollection tvItems, int? objektTyp, int? objektId, int? objektNadrizeneId)
        {
            foreach (TreeViewItem itemStrom in tvItems)
            {
                if (itemStrom.Items.Count > 0)
                {
                    FindExpandNode(itemStrom.Items, objektTyp, objektId, objektNadrizeneId);
                }

                // A null objektTyp or objektId never equals the stored int, so nothing is selected
                // in that case.
                if (TreeViewItemProps.GetItemObjektTyp(itemStrom) != (int)ORS.Business.enOrsObjektTyp.zamestnanec)
                {
                    if (TreeViewItemProps.GetItemObjektTyp(itemStrom) == objektTyp)
                    {
                        if (TreeViewItemProps.GetItemObjektId(itemStrom) == objektId)
                        {
                            ExpandParents(itemStrom);
                            itemStrom.BringIntoView();
                            itemStrom.IsSelected = true;
                        }
                    }
                }
                if (TreeViewItemProps.GetItemObjektTyp(itemStrom) == (int)ORS.Business.enOrsObjektTyp.zamestnanec)
                {
                    if (TreeViewItemProps.GetItemObjektTyp(itemStrom) == objektTyp)
                    {
                        if (TreeViewItemProps.GetItemObjektId(itemStrom) == objektId)
                        {
                            if (TreeViewItemProps.GetItemNadrizenyObjektId(itemStrom) == objektNadrizeneId)
                            {
                                ExpandParents(itemStrom);
                                itemStrom.BringIntoView();
                                itemStrom.IsSelected = true;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Walks up through the parent TreeViewItems and expands each one; the loop ends at the top
        /// level, where the parent is the TreeView rather than a TreeViewItem.
        /// </summary>
        private void ExpandParents(TreeViewItem itemStrom)
        {
            for (TreeViewItem p = itemStrom.Parent as TreeViewItem; p != null; p = p.Parent as TreeViewItem)
                p.IsExpanded = true;
            // Forces layout so that the newly expanded containers are measured before
            // BringIntoView runs.
            itemStrom.UpdateLayout();
        }

        /// <summary>
        /// Replaces the content of the enclosing DockPanel with a detail control for the selected
        /// node's type, using the id stored on the node. Because the panel is cleared before the
        /// switch, any other type leaves it empty.
        /// </summary>
        private void MenuItem_Click(object sender, System.Windows.RoutedEventArgs e)
        {
            var selectedTV = tvLogickaStruktura.SelectedItem as System.Windows.Controls.TreeViewItem;
            if (selectedTV == null) { return; }
            int objId = TreeViewItemProps.GetItemObjektId(selectedTV);
            int objTyp = TreeViewItemProps.GetItemObjektTyp(selectedTV);
            int objNadId = TreeViewItemProps.GetItemNadrizenyObjektId(selectedTV);
            var formPanel = this.Parent as DockPanel;

            formPanel.Children.Clear();
            switch ((ORS.Business.enOrsObjektTyp)objTyp)
            {
                case ORS.Business.enOrsObjektTyp.organizacniJednotka:
                    Syvafen.ORS.Business.OrganizacniJednotka _orgJednotkaDetail = new ORS.Business.OrganizacniJednotka(objId);
                    formPanel.Children.Add(new UserControls.ucOrgJednotky(null, enTypZobrazeni.Detail, _ovmDetail, _orgJednotkaDetail, false, objId));
                    break;
                case ORS.Business.enOrsObjektTyp.funkce:
                    Syvafen.ORS.Business.Funkce _funkceDetail = new Syvafen.ORS.Business.Funkce(objId);
                    formPanel.Children.Add(new UserControls.ucFunkce(null, enTypZobrazeni.Detail, _ovmDetail, _funkceDetail, false, objId));
                    break;
                case ORS.Business.enOrsObjektTyp.zamestnanec:
                    IDM.Business.Zamestnanec _zamestnanec = new IDM.Business.Zamestnanec(objId);
                    // The employee view gets the employee id negated and the function id from the
                    // node as its superior.
                    formPanel.Children.Add(new UserControls.ucZamestnanec(enTypZobrazeni.Detail, _zamestnanec, _ovmDetail, (-1 * objId), objNadId, false, false));

                    break;
            }
        }

        #endregion


        /// <summary>
        /// Stores the choice on frmMain for later instances, then rebuilds the tree; the rebuild
        /// clears all items, so the current selection and expansion are lost.
        /// </summary>
        private void ChkAll_Click(object sender, RoutedEventArgs e)
        {
            frmMain.ShowAllLogStrukture = (bool)chkAll.IsChecked;
            vytvorStromLS();
        }

        private void btnTiskLogStruktura_Click(object sender, RoutedEventArgs e)
        {
            
            this.Cursor = Cursors.Wait;
            // Removes rows left from an earlier print before the tree is walked again.
            stromLogStruktura.ClearDataSet();
            CallRecursive(tvLogickaStruktura);
            PrintExt pExt = new PrintExt(frmMain.MainForm, this._ovmDetail.NazevOVM);
            // The cursor is restored once the data is collected, before the report is printed.
            this.Cursor = Cursors.Arrow;
            pExt.PrintReportWithBO(@"Syvafen.IDM.Client.Reports.LogickaStruktura.rdlc", "DsLogStruktura", stromLogStruktura);
        }

        /// <summary>
        /// Maps a level to a staging column: 0 is the unit column, 1 to 5 are the Odbor columns, 9
        /// is the function and 10 the employee. Any other level is ignored, so units nested deeper
        /// than level 5 appear in no column.
        /// </summary>
        private void NaplnitStrukturuLs(StromLogickaStruktura stromLs, int uroven, string hodnota)
        {
            switch (uroven)
            {
                case 0:
                    stromLs.OrgJednotka = hodnota;
                    break;
                case 1:
                    stromLs.Odbor1 = hodnota;
                    break;
                case 2:
                    stromLs.Odbor2 = hodnota;
                    break;
                case 3:
                    stromLs.Odbor3 = hodnota;
                    break;
                case 4:
                    stromLs.Odbor4 = hodnota;
                    break;
                case 5:
                    stromLs.Odbor5 = hodnota;
                    break;
                case 9:
                    stromLs.Funkce = hodnota;
                    break;
                case 10:
                    stromLs.Zamestnanec = hodnota;
                    break;
            }
        }

        /// <summary>
        /// Writes each node's header into the column for its level and adds a row after a level 0
        /// node and after every leaf. Since AddRow blanks the staging values, each row holds only
        /// what was set since the previous row. Example: root A adds row [A]; a function F with
        /// employee E then adds row [F, E] in the function and employee columns, without A.
        /// </summary>
        private void PrintRecursive(TreeViewItem tvi)
        {
            int level = TreeViewItemProps.GetItemLevel(tvi);
            int objNazevTypId = TreeViewItemProps.GetItemObjektTyp(tvi);
            // Functions and employees take the fixed levels 9 and 10 whatever level is stored on
            // their node.
            if(objNazevTypId == (int)ORS.Business.enOrsObjektTyp.funkce) { level = 9; }
            if (objNazevTypId == (int)ORS.Business.enOrsObjektTyp.zamestnanec) { level = 10; }
            NaplnitStrukturuLs(stromLogStruktura, level, tvi.Header.ToString());
            trcText = trcText + " + " + tvi.Header.ToString() + " + " + level.ToString();
            if (level == 0 && trcText != string.Empty)
            {
                trcText = string.Empty;
                stromLogStruktura.AddRow();
            }
            // A leaf closes the row that the path from the last row down to it has filled.
            if (tvi.Items.Count == 0)
            {
                trcText = string.Empty;
                stromLogStruktura.AddRow();
            }
            foreach(TreeViewItem i in tvi.Items)
            {
                PrintRecursive(i);
            }
        }

        /// <summary>
        /// Walks the top-level items in order; PrintRecursive handles everything beneath each one.
        /// </summary>
        private void CallRecursive(TreeView tv)
        {
            foreach (TreeViewItem tvi in tv.Items)
            {
                // CISLA ORG. JEDNOTEC, FUNKCI A ZAMESTNANCU JSOU VIZ ENUM ORSENTITY
                int objId = TreeViewItemProps.GetItemObjektTyp(tvi);
                PrintRecursive(tvi);
            }
        }
    }
    /// <summary>
    /// Staging row plus result table for the printed report; callers set the string properties and
    /// then call AddRow to store them as one row.
    /// </summary>
    public class StromLogickaStruktura
    {
        public string OrgJednotka { get; set; }
        public string Odbor1 { get; set; }
        public string Odbor2 { get; set; }
        public string Odbor3 { get; set; }
        public string Odbor4 { get; set; }
        public string Odbor5 { get; set; }
        public string Funkce { get; set; }
        public string Zamestnanec { get; set; }

        /// <summary>
        /// The eight columns, added in the constructor, are in the same order as the array built in
        /// AddRow.
        /// </summary>
        private DataTable dt = new DataTable("stromLS");

        public StromLogickaStruktura()
        {
            dt.Columns.Add("OrgJednotka");
            dt.Columns.Add("Odbor1");
            dt.Columns.Add("Odbor2");
            dt.Columns.Add("Odbor3");
            dt.Columns.Add("Odbor4");
            dt.Columns.Add("Odbor5");
            dt.Columns.Add("Funkce");
            dt.Columns.Add("Zamestnanec");
        }

        public DataTable GetTable()
        {
            return dt;
        }

        public void ClearDataSet()
        {
            dt.Clear();
        }

        /// <summary>
        /// Copies the current property values into a new row in column order.
        /// </summary>
        public void AddRow()
        {
            dt.Rows.Add(new object[] { OrgJednotka, Odbor1, Odbor2, Odbor3, Odbor4, Odbor5, Funkce, Zamestnanec });
            // Blanking after each row means values are never carried into the next row unless
            // PrintRecursive sets them again.
            OrgJednotka = string.Empty;
            Odbor1 = string.Empty;
            Odbor2 = string.Empty;
            Odbor3 = string.Empty;
            Odbor4 = string.Empty;
            Odbor5 = string.Empty;
            Funkce = string.Empty;
            Zamestnanec = string.Empty;
        }

        /// <summary>
        /// Returns the same table instance as GetTable.
        /// </summary>
        public DataTable GetDataLogStruktura()
        {
            return dt;
        }
    }
}
