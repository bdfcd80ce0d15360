/*
 * Shows one subject's permissions for one Fenix2 application as a tree of allow and deny
 * checkboxes, and writes edits back through the data layer. The constructor loads the hierarchy up
 * to four levels deep, works out each row's state from stored values, default flags and its
 * ancestors, and binds the result as DataContext. Checkbox clicks keep a row's allow and deny
 * columns exclusive, push a ticked node down to its children, and set a shared dirty flag. Saving
 * can start from the save button, from focus leaving the checkboxes, or from dispatcher shutdown;
 * each asks first and then walks the visual tree, writing an allow, a deny or a delete for each
 * row. Rows are matched by Tag, which is the negative id for nodes and the positive id for leaves,
 * and by Uid, which the handlers read as the parent node's id.
 */
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucFenix2Opravneni : UserControl
    {
        /// <summary>
        /// Set to true in UserControl_Loaded.
        /// </summary>
        bool isLoaded = false;

        /// <summary>
        /// Copied from the constructor arguments. Every data-layer read and write in this class is
        /// keyed by _idAplikace and _idSubjekt. _typAplikace is needed again when saving, to reload
        /// the root list.
        /// </summary>
        int _idAplikace = 0;
        int _typAplikace = 0;
        /// <summary>
        /// Stays 0 when the constructor gets a null subjekt.
        /// </summary>
        int _idSubjekt = 0;

        /// <summary>
        /// Kept so the back button can rebuild the application detail view from the same objects.
        /// </summary>
        Fenix2Aplikace _aplikaceFenix = null;
        Fenix2Fenix _fenix = null;

        /// <summary>
        /// Overview mode: the allow, deny and condition columns are hidden and the rows are only
        /// displayed.
        /// </summary>
        bool _pouzePrehledOpravneni = false;
        /// <summary>
        /// Copied into Zobrazit on every tree item the constructor builds. It is Collapsed in
        /// overview mode and Visible otherwise.
        /// </summary>
        System.Windows.Visibility _viditelnost = System.Windows.Visibility.Visible;

        /// <summary>
        /// Dirty flag. Any checkbox click sets it. The save button, shutdown, and a confirmed save
        /// after focus loss clear it.
        /// </summary>
        bool _zapsatZmeny = false;
        

        /// <summary>
        /// Builds the whole tree synchronously on the UI thread. Each node costs one
        /// PocetDetiObjektu call and one SeznamDetiObjektu call, so the number of data-layer calls
        /// grows with the number of nodes. subjekt is read for its Id only when it is non-null, but
        /// the header branch reads subjekt.Nazev, so subjekt must be non-null unless skrytZahlavi
        /// is true.
        /// </summary>
        public ucFenix2Opravneni(Fenix2Aplikace aplikace, Fenix2Fenix fenix, Fenix2SubjektAplikace subjekt, bool skrytZahlavi = false, bool pouzePrehled = false)
        {
            InitializeComponent();
            _aplikaceFenix = aplikace;
            _fenix = fenix;

            _idAplikace = aplikace.IdAplikace;
            _idSubjekt = (subjekt == null) ? 0 : subjekt.Id;
            _typAplikace = aplikace.Typ;

            _pouzePrehledOpravneni = pouzePrehled;

            // Subscribing to ShutdownStarted lets pending edits be offered for saving when the
            // dispatcher shuts down, which in WPF happens as the application exits.
            this.Dispatcher.ShutdownStarted += Dispatcher_ShutdownStarted;

            // With skrytZahlavi the subject label, the title and the back button are collapsed.
            // Otherwise the labels get the subject and application names.
            if (skrytZahlavi)
            {
                lblSubjekt.Visibility = Visibility.Collapsed;
                lblTitle.Visibility = Visibility.Collapsed;
                btnZpet.Visibility = Visibility.Collapsed;
            }
            else
            {
                lblSubjekt.Content = "Subjekt: " + subjekt.Nazev;
                // Content is an object, so += concatenates the application name onto whatever
                // title text the label already holds.
                lblTitle.Content += " " + aplikace.Nazev;
            }

            // In overview mode every item is later created with Zobrazit collapsed.
            if(_pouzePrehledOpravneni)
            {
                _viditelnost = Visibility.Collapsed;              
            }

            // The wait cursor stays on while the data layer is queried and the tree is built. It
            // is reset to the arrow at the end of the constructor.
            this.Cursor = System.Windows.Input.Cursors.Wait;
            // This flag decides the default-allow rule used at every level. Only when the subject
            // has no stored rights for the application are default, non-denied rows shown as
            // allowed.
            bool existujiOpravneni = Fenix2UsrOpravneniData.ExistujiOpravneniSubjektuKAplikaci(_idAplikace, _idSubjekt);
            List<Fenix2StromOpravneni> uzlyOpravneni = Fenix2StromOpravneniData.SeznamTypuOpravneniAplikaceProSubjekt(aplikace.Typ, aplikace.IdAplikace, _idSubjekt);
            int pocetsKoren = uzlyOpravneni.Count;
            // With no roots there is nothing to save, so the save button is hidden.
            if (uzlyOpravneni.Count == 0)
            {
                btnUlozit.Visibility = Visibility.Collapsed;
            }
            // Each item is created with exactly as many SubItems slots as the data layer reports.
            // Every level indexes those slots by position, so the counts from PocetDetiObjektu and
            // the lists from SeznamDetiObjektu must agree, or indexing goes out of range or leaves
            // empty slots. The tree becomes the DataContext.
            OpravneniItem tree = new OpravneniItem(pocetsKoren);
            // j advances for every root, node or not, so tree.SubItems[j] always lines up with the
            // root's position in uzlyOpravneni. Only roots with JeUzel get an item in their slot.
            int j = 0;
            foreach (var opravneniKoren in uzlyOpravneni)
            {
                if(opravneniKoren.JeUzel)
                {
                    int pocetDeti = Fenix2StromOpravneniData.PocetDetiObjektu(opravneniKoren.IdOpravneni);
                    tree.SubItems[j] = new OpravneniItem(pocetDeti);
                    tree.SubItems[j].Zobrazit = _viditelnost;
                    tree.SubItems[j].Nazev = opravneniKoren.Nazev;
                    tree.SubItems[j].Defaultni = opravneniKoren.Defaultni;
                    tree.SubItems[j].Umoznit = opravneniKoren.Umoznit;
                    tree.SubItems[j].Odeprit = opravneniKoren.Odeprit;
                    // Default rule for a root. Example: Defaultni true, Odeprit false, stored
                    // Umoznit false and existujiOpravneni false give Umoznit true. Once stored
                    // rights exist, the stored Umoznit is shown as it is.
                    if (!existujiOpravneni && (opravneniKoren.Defaultni && !opravneniKoren.Odeprit))
                    {
                        tree.SubItems[j].Umoznit = true;
                    }
                    // The sign of Tag marks the kind of row: nodes get the negated id and leaves
                    // the plain id. The click and save handlers parse Tag and treat a negative
                    // value as a node. Example: node 12 gets Tag -12, while leaf 12 gets Tag 12.
                    tree.SubItems[j].Tag = opravneniKoren.IdOpravneni * -1; //oprav id objektu pro checkbox
                    // A root's parent id is its own id. The handlers read a CheckBox's Uid as this
                    // parent id. They pick children whose Uid equals the parent's absolute Tag and
                    // then drop the row whose own id equals it, which keeps a root from being
                    // taken as its own child.
                    tree.SubItems[j].IdRodicUzlu = opravneniKoren.IdOpravneni;
                    int idOpravneniOtec = opravneniKoren.IdOpravneni;
                    // Pro aplikaci Fenix2 přidat podúroveň: List<Fenix2StromOpravneni>
                    var uzlyObjektuOpravneni = Fenix2StromOpravneniData.SeznamDetiObjektu(opravneniKoren.IdOpravneni, aplikace.IdAplikace, _idSubjekt);
                    // Slot index for level 1. It advances for nodes and leaves alike, matching the
                    // slot count PocetDetiObjektu gave.
                    int iOpravneni = 0;
                    // umoznitOtec is the root's effective allow, with the default rule applied,
                    // and is ORed into every descendant's Umoznit. odepritOtec is the root's
                    // stored deny only, and it also blocks the default rule below.
                    bool umoznitOtec = opravneniKoren.Umoznit;
                    if (!existujiOpravneni)
                    {
                        if (opravneniKoren.Defaultni && !opravneniKoren.Odeprit)
                        {
                            umoznitOtec = true;
                        }
                    }
                    bool odepritOtec = opravneniKoren.Odeprit;
                    foreach (var opravneniObjektu in uzlyObjektuOpravneni)
                    {
                        if(opravneniObjektu.JeUzel)
                        {
                            int pocetDeti1 = Fenix2StromOpravneniData.PocetDetiObjektu(opravneniObjektu.IdOpravneni);
                            tree.SubItems[j].SubItems[iOpravneni] = new OpravneniItem(pocetDeti1);
                            tree.SubItems[j].SubItems[iOpravneni].Zobrazit = _viditelnost;
                            tree.SubItems[j].SubItems[iOpravneni].Nazev = opravneniObjektu.Nazev;
                            // Defaultni ORs in only the immediate parent's stored Defaultni, not
                            // the whole chain. Umoznit and Odeprit OR in the values accumulated
                            // from all ancestors. Example: a root allowed by default makes this
                            // child Umoznit true even when the child's stored Umoznit is false.
                            tree.SubItems[j].SubItems[iOpravneni].Defaultni = opravneniKoren.Defaultni || opravneniObjektu.Defaultni;
                            tree.SubItems[j].SubItems[iOpravneni].Umoznit = umoznitOtec || opravneniObjektu.Umoznit;
                            tree.SubItems[j].SubItems[iOpravneni].Odeprit = odepritOtec || opravneniObjektu.Odeprit;
                            if (!existujiOpravneni)
                            {
                                // The default rule at this level is also blocked when an ancestor
                                // is denied. It changes only this item's displayed Umoznit:
                                // umoznitOtec1 below uses the stored Umoznit, so a child allowed
                                // only by default does not pass that allow on to its own children.
                                if (opravneniObjektu.Defaultni && !opravneniObjektu.Odeprit && !odepritOtec)
                                {
                                    tree.SubItems[j].SubItems[iOpravneni].Umoznit = true;
                                }
                            }
                            tree.SubItems[j].SubItems[iOpravneni].Tag = opravneniObjektu.IdOpravneni * -1;
                            tree.SubItems[j].SubItems[iOpravneni].IdRodicUzlu = idOpravneniOtec;
                            // Grandchildren of the root, again fetched for this subject.
                            var uzlyObjektuOpravneni2 = Fenix2StromOpravneniData.SeznamDetiObjektu(opravneniObjektu.IdOpravneni, aplikace.IdAplikace, _idSubjekt);
                            int iObjektuOpravneni = 0;
                            // Parent id, effective allow and effective deny handed down to level
                            // 2. Each is the level-1 value ORed with the value accumulated above
                            // it.
                            int idOpravneniOtec1 = opravneniObjektu.IdOpravneni;
                            bool umoznitOtec1 = umoznitOtec || opravneniObjektu.Umoznit;
                            bool odepritTyp = odepritOtec || opravneniObjektu.Odeprit;
                            // iObjektuOpravneni advances for every level-2 child, keeping
                            // positions aligned with the level-1 item's slots.
                            foreach (var opravneniObjektu2 in uzlyObjektuOpravneni2)
                            {
                                if(opravneniObjektu2.JeUzel)
                                {
                                    int pocetDeti2 = Fenix2StromOpravneniData.PocetDetiObjektu(opravneniObjektu2.IdOpravneni);
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni] = new OpravneniItem(pocetDeti2);
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Zobrazit = _viditelnost;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Nazev = opravneniObjektu2.Nazev;
                                    // Same derivation one level down: Defaultni comes from
                                    // opravneniObjektu only, while Umoznit and Odeprit are
                                    // accumulated through umoznitOtec1 and odepritTyp.
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Defaultni = opravneniObjektu.Defaultni || opravneniObjektu2.Defaultni;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Umoznit = umoznitOtec1 || opravneniObjektu2.Umoznit;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Odeprit = odepritTyp || opravneniObjektu2.Odeprit;
                                    if (!existujiOpravneni)
                                    {
                                        // The default-allow rule here needs no stored rights, a
                                        // default flag, and no deny on the row or on any ancestor.
                                        if (opravneniObjektu2.Defaultni && !opravneniObjektu2.Odeprit && !odepritTyp)
                                        {
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Umoznit = true;
                                        }
                                    }
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Tag = opravneniObjektu2.IdOpravneni * -1;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].IdRodicUzlu = idOpravneniOtec1;
                                    // Level 3 is the deepest level this constructor fills. Node
                                    // items created there get PocetDetiObjektu slots, but no
                                    // children are fetched into them.
                                    var uzlyObjektuOpravneni3 = Fenix2StromOpravneniData.SeznamDetiObjektu(opravneniObjektu2.IdOpravneni, aplikace.IdAplikace, _idSubjekt);
                                    int iObjektuOpravneni2 = 0;
                                    int idOpravneniOtec2 = opravneniObjektu2.IdOpravneni;
                                    // Accumulated allow and deny handed down to level 3, built the
                                    // same way as at the level above.
                                    bool umoznitOtec2 = umoznitOtec1 || opravneniObjektu2.Umoznit;
                                    bool odepritOtec2 = odepritTyp || opravneniObjektu2.Odeprit;
                                    foreach (var opravneniObjektu3 in uzlyObjektuOpravneni3)
                                    {
                                        if (opravneniObjektu3.JeUzel)
                                        {
                                            int pocetDeti3 = Fenix2StromOpravneniData.PocetDetiObjektu(opravneniObjektu3.IdOpravneni);
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2] = new OpravneniItem(pocetDeti3);
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Zobrazit = _viditelnost;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Nazev = opravneniObjektu3.Nazev;
                                            // Level-3 node item. Defaultni comes from its level-2
                                            // parent, and Umoznit and Odeprit are ORed with the
                                            // accumulated values.
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Defaultni = opravneniObjektu2.Defaultni || opravneniObjektu3.Defaultni;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Umoznit = umoznitOtec2 || opravneniObjektu3.Umoznit;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Odeprit = odepritOtec2 || opravneniObjektu3.Odeprit;
                                            if (!existujiOpravneni)
                                            {
                                                if (opravneniObjektu3.Defaultni && !opravneniObjektu3.Odeprit && !odepritOtec2)
                                                {
                                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Umoznit = true;
                                                }
                                            }
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Tag = opravneniObjektu3.IdOpravneni * -1;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].IdRodicUzlu = idOpravneniOtec2;
                                        }
                                        else
                                        {
                                            // A level-3 leaf has no slots and a positive Tag, so
                                            // the handlers treat it as a leaf.
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2] = new OpravneniItem(0);
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Zobrazit = _viditelnost;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Nazev = opravneniObjektu3.Nazev;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Defaultni = opravneniObjektu2.Defaultni || opravneniObjektu3.Defaultni;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Umoznit = umoznitOtec2 || opravneniObjektu3.Umoznit;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Odeprit = odepritOtec2 || opravneniObjektu3.Odeprit;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Tag = opravneniObjektu3.IdOpravneni;
                                            tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].IdRodicUzlu = idOpravneniOtec2;
                                            // Leaves, like node items, apply the default-allow
                                            // rule only while existujiOpravneni is false, so a
                                            // default leaf that is not denied shows allowed only
                                            // when no stored rights exist.
                                            if (!existujiOpravneni && opravneniObjektu3.Defaultni && !opravneniObjektu3.Odeprit && !odepritOtec2)
                                            {
                                                tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].SubItems[iObjektuOpravneni2].Umoznit = true;
                                            }
                                        }
                                        // The index advances for leaves as well as nodes.
                                        iObjektuOpravneni2++;
                                    }
                                }
                                else
                                {
                                    // A level-2 leaf: no slots, a positive Tag, and the same
                                    // derivation as a node at this level.
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni] = new OpravneniItem(0);
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Zobrazit = _viditelnost;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Nazev = opravneniObjektu2.Nazev;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Defaultni = opravneniObjektu.Defaultni || opravneniObjektu2.Defaultni;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Umoznit = umoznitOtec1 || opravneniObjektu2.Umoznit;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Odeprit = odepritTyp || opravneniObjektu2.Odeprit;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Tag = opravneniObjektu2.IdOpravneni;
                                    tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].IdRodicUzlu = idOpravneniOtec1;
                                    // The default rule for a leaf at this level is the same as for
                                    // a node: no stored rights, a default flag, and no deny on the
                                    // row or above.
                                    if (!existujiOpravneni && opravneniObjektu2.Defaultni && !opravneniObjektu2.Odeprit && !odepritTyp)
                                    {
                                        tree.SubItems[j].SubItems[iOpravneni].SubItems[iObjektuOpravneni].Umoznit = true;
                                    }
                                }
                                // The index advances for leaves as well as nodes.
                                iObjektuOpravneni++;
                            }
                        }
                        else
                        {
                            // A level-1 leaf: no slots, a positive Tag, and its parent id is the
                            // root's id.
                            tree.SubItems[j].SubItems[iOpravneni] = new OpravneniItem(0);
                            tree.SubItems[j].SubItems[iOpravneni].Zobrazit = _viditelnost;
                            tree.SubItems[j].SubItems[iOpravneni].Nazev = opravneniObjektu.Nazev;
                            tree.SubItems[j].SubItems[iOpravneni].Defaultni = opravneniKoren.Defaultni || opravneniObjektu.Defaultni;
                            tree.SubItems[j].SubItems[iOpravneni].Umoznit = umoznitOtec || opravneniObjektu.Umoznit;
                            tree.SubItems[j].SubItems[iOpravneni].Odeprit = odepritOtec || opravneniObjektu.Odeprit;
                            tree.SubItems[j].SubItems[iOpravneni].Tag = opravneniObjektu.IdOpravneni;
                            tree.SubItems[j].SubItems[iOpravneni].IdRodicUzlu = idOpravneniOtec;
                            // The default rule for a level-1 leaf, blocked by its own deny or by
                            // the root's stored deny.
                            if (!existujiOpravneni && opravneniObjektu.Defaultni && !opravneniObjektu.Odeprit && !odepritOtec)
                            {
                                tree.SubItems[j].SubItems[iOpravneni].Umoznit = true;
                            }
                        } 
                        
                        // The index advances for leaves as well as nodes.
                        iOpravneni++;
                    }                    
                }
                j++;
                
            }
            // The finished tree is handed to the XAML bindings in a single assignment, after every
            // item is filled in.
            DataContext = tree;
            // The columns are hidden after binding, so overview mode affects only the header and
            // the button area.
            if (_pouzePrehledOpravneni)
            {
                NastavitZobrazeniPouzePrehledOpravneni(true);
            }
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }
        /// <summary>
        /// Hides or shows the allow, deny and condition column headers, their separator lines and
        /// the button grid, according to skryt. Clearing txbObjekty and setting the header row
        /// height to 0 happen for either value, so a call with false does not bring those two back.
        /// </summary>
        private void NastavitZobrazeniPouzePrehledOpravneni(bool skryt)
        {
            Visibility viditelnost = skryt ? Visibility.Collapsed : Visibility.Visible;
           
            txbUmoznit.Visibility = txbOdeprit.Visibility = txbPodminka.Visibility=txbPouzitPodminku.Visibility = viditelnost;
            linka3.Visibility = linka4.Visibility = linka5.Visibility = linka6.Visibility = viditelnost ;
            txbObjekty.Text = "";
            radkaHlavicky.Height = new GridLength(0);
            gridTlacitka.Visibility=viditelnost;

        }

        /// <summary>
        /// Asks a Yes/No question with No as the default, and writes to the data layer only on Yes.
        /// The return value lets the focus handler decide whether to clear the dirty flag. An
        /// exception from UlozitNastavenaOpravneni is not caught here, so the completion message
        /// appears only if saving returns normally.
        /// </summary>
        private bool ProvestUlozeniZmenOpravneni()
        {
            if (MessageBox.Show("Chcete uložit oprávnění k aplikacím Fenix .NET ?", "Uložení oprávnění", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
            {
                UlozitNastavenaOpravneni();
                MessageBox.Show("Uložení oprávnění bylo dokončeno.", "Uložení oprávnění", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return true ;
            }
            return false;
        }
        /// <summary>
        /// With pending edits, offers one last save while the dispatcher shuts down. The flag is
        /// cleared whatever the answer, so the question is not asked a second time.
        /// </summary>
        void Dispatcher_ShutdownStarted(object sender, EventArgs e)
        {
            if (_zapsatZmeny)
            {
                ProvestUlozeniZmenOpravneni();
                
            }
            _zapsatZmeny = false;
        }
        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
        }
        /// <summary>
        /// Collapses every top-level row once the control is loaded. ContainerFromItem returns a
        /// container only after the generator has produced one, which is why this runs in Loaded
        /// rather than in the constructor.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            
       
            isLoaded = true;
            this.Cursor = System.Windows.Input.Cursors.Wait;

            // tvOpravneni.Items holds the bound data items, so each item's container is looked up
            // before it can be collapsed.
            foreach (var v in tvOpravneni.Items)
            {
                DependencyObject container = tvOpravneni.ItemContainerGenerator.ContainerFromItem(v);

                SbalitStromOpravneni((TreeViewItem)container);
            }
            
            this.Cursor = System.Windows.Input.Cursors.Arrow;

        }

        /// <summary>
        /// Collapses a row and then walks its children depth-first. Child containers are looked up
        /// through the TreeView's own generator, and a child without a container is skipped
        /// together with its subtree.
        /// </summary>
        private void SbalitStromOpravneni(TreeViewItem Item)
        {
            Item.IsExpanded = false;
            foreach (var v in Item.Items)
            {
                DependencyObject container = tvOpravneni.ItemContainerGenerator.ContainerFromItem(v);
                if (container != null)
                {
                    ((TreeViewItem)container).IsExpanded = false;
                    if (((TreeViewItem)container).HasItems)
                    {
                        SbalitStromOpravneni((TreeViewItem)container);
                    }
                }
            }
        }

        /// <summary>
        /// The dirty flag is cleared even when the user answers No, so focus loss and shutdown do
        /// not ask again until the next checkbox click.
        /// </summary>
        private void btnUlozit_Click(object sender, RoutedEventArgs e)
        {
            ProvestUlozeniZmenOpravneni();            
            _zapsatZmeny = false;
        }
        /// <summary>
        /// Writes one allow or deny action for a node id and returns what the data layer reports.
        /// Callers pass the positive IdOpravneni, not the negative Tag.
        /// </summary>
        private bool ZapsatUzelZaskrtnuty(Syvafen.Core.Data.enFenix2AkceOpravneni opraveniAllow, int idOpravneniUzel, string korenTag, string typOpravneniPozdrizene)
        {
            bool ok = false;

            if (Fenix2UsrOpravneniData.OpravneniZmenitPovoleni(opraveniAllow, idOpravneniUzel, _idAplikace, _idSubjekt))
            {                
                ok = true;
            }
            return ok;
        }

        /// <summary>
        /// Writes the on-screen state back for each root node. The root list is reloaded from the
        /// data layer rather than read from the bound tree. Each node root's own allow and deny
        /// checkboxes are written first, then ProchazetPodrizeneCheckboxy handles its descendants,
        /// once for the allow column and once for the deny column. Only CheckBoxes present in the
        /// visual tree can be found, and leaf roots are skipped.
        /// </summary>
        private void UlozitNastavenaOpravneni()
        {
            List<Fenix2StromOpravneni> uzlyOpravneni = Fenix2StromOpravneniData.SeznamTypuOpravneniAplikaceProSubjekt(_typAplikace, _idAplikace, _idSubjekt);

            foreach (Fenix2StromOpravneni opravneni in uzlyOpravneni)
            {
                if (opravneni.JeUzel)
                {
                    bool ok = false;
                    // "-" plus the id reproduces the negative Tag the constructor gave the root
                    // node. Example: root 5 gives "-5".
                    string korenTag = "-" + opravneni.IdOpravneni.ToString();
                    enCheckboxOpravneniTyp korenOpravneniTyp = enCheckboxOpravneniTyp.checkBoxUmoznit;
                    // The action starts as PodleZaskrtnuti. A ticked root allow turns it into
                    // Vymazat, then a ticked root deny turns it into Odeprit, so deny wins when
                    // both are ticked. The final value is handed to the descendant passes.
                    enAkceOpravneni akceOpraveni = enAkceOpravneni.PodleZaskrtnuti; //provest akci definovanou v checkboxech


                    // A null result, for example when the row's CheckBox is not in the visual
                    // tree, means nothing is written for the root's allow column.
                    var korenCheckBoxUmoznit = NajdiCheckBoxPodleHodnotyTagu(korenOpravneniTyp.ToString(), korenTag);

                    if (korenCheckBoxUmoznit != null)
                    {
                        //Provede se na zaskrtnutem uzlu akce dle koreneCheckBoxUmoznit, Vymazat, Umoznit, Odeprit, PodleZaskrtnuti (tj. dle koreneCheckBoxUmoznit, koreneCheckBoxOdeprit)
                        if (korenCheckBoxUmoznit.IsChecked.Value == true)
                        {
                            var povoleni = Syvafen.Core.Data.enFenix2AkceOpravneni.povolit;

                            // The root's allow is written as povolit through the data layer.
                            if (ZapsatUzelZaskrtnuty(povoleni, opravneni.IdOpravneni, korenTag, korenOpravneniTyp.ToString()))
                            {
                                ok = false;
                            }
                            akceOpraveni = enAkceOpravneni.Vymazat; //již provedena zapsaní podle checkboxů

                        }
                    }


                    // The same lookup for the deny column on the same row.
                    korenOpravneniTyp = enCheckboxOpravneniTyp.checkBoxOdeprit;
                    var korenCheckBoxOdeprit = NajdiCheckBoxPodleHodnotyTagu(korenOpravneniTyp.ToString(), korenTag);
                    if (korenCheckBoxOdeprit != null)
                    {
                        //Provede se na zaskrtnutem uzlu akce dle koreneCheckBoxUmoznit, Vymazat, Umoznit, Odeprit, PodleZaskrtnuti (tj. dle koreneCheckBoxUmoznit, koreneCheckBoxOdeprit)
                        if (korenCheckBoxOdeprit.IsChecked.Value == true)
                        {
                            var povoleni = Syvafen.Core.Data.enFenix2AkceOpravneni.zarazit;

                            // The root's deny is written as zarazit through the data layer.
                            if (ZapsatUzelZaskrtnuty(povoleni, opravneni.IdOpravneni, korenTag, korenOpravneniTyp.ToString()))
                            {
                                ok = false;
                            }
                            akceOpraveni = enAkceOpravneni.Odeprit; //již provedena zapsaní podle checkboxů
                        }
                    }

                    // When neither column is ticked on the root row, the root's stored permission
                    // is deleted instead of written.
                    if (korenCheckBoxOdeprit != null)
                    {
                        if (korenCheckBoxOdeprit.IsChecked.Value == false)
                        {
                            // The deny checkbox's Tag equals korenTag, so this finds the allow
                            // checkbox on the same root row.
                            var koreneCheckBoxUmoznit = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), korenCheckBoxOdeprit.Tag.ToString());
                            if (koreneCheckBoxUmoznit != null)
                            {
                                //jestliže není zaškrtnutý korenCheckBoxOdeprit ani koreneCheckBoxUmoznit, vymaž povolení
                                if (koreneCheckBoxUmoznit.IsChecked.Value == false)
                                {
                                    // The Tag is trimmed, parsed and made absolute to get the id.
                                    // Example: "-5" becomes -5 and then 5.
                                    Fenix2UsrOpravneniData.OpravneniVymazat(int.Parse(Math.Abs(int.Parse(korenCheckBoxOdeprit.Tag.ToString().Trim())).ToString().Trim()), _idAplikace, _idSubjekt);
                                }

                            }
                            ok = false;
                        }
                    }
                        
                    // ok is only ever assigned false in this method, so both descendant passes run
                    // for every node root.
                    if (ok == false)
                    {
                        korenOpravneniTyp = enCheckboxOpravneniTyp.checkBoxUmoznit;
                        // The allow pass runs before the deny pass, and both start from the root's
                        // tag.
                        ProchazetPodrizeneCheckboxy(korenOpravneniTyp.ToString(), korenTag, akceOpraveni);

                        korenOpravneniTyp = enCheckboxOpravneniTyp.checkBoxOdeprit;
                        ProchazetPodrizeneCheckboxy(korenOpravneniTyp.ToString(), korenTag, akceOpraveni);
                                              
                    }

                }
            }
        }
        /// <summary>
        /// The member names are compared with CheckBox.Name through ToString, so they must match
        /// the checkbox names in the XAML exactly. Renaming a member breaks every lookup in this
        /// class.
        /// </summary>
        private enum enCheckboxOpravneniTyp
        {
            checkBoxUmoznit,
            checkBoxOdeprit
        }

        /// <summary>
        /// Per-row write decision in the save passes. ZadnaAkce is the reset value after each leaf.
        /// PodleZaskrtnuti is the starting value before a root's own checkboxes are read.
        /// </summary>
        private enum enAkceOpravneni
        {
            Odeprit,
            Umoznit,
            Vymazat,
            PodleZaskrtnuti,
            ZadnaAkce
        }
        /// <summary>
        /// Scans the whole visual tree for direct children of the given node and writes each
        /// child's state, then recurses into child nodes. For a child node, the parent's checkbox
        /// in the same column mostly decides the write. For a leaf, the parent's checkbox and the
        /// leaf's own checkbox together decide between a write and a delete. Each call walks every
        /// CheckBox again and does further lookups per match, so the cost grows quickly with tree
        /// size.
        /// </summary>
        private void ProchazetPodrizeneCheckboxy(string chkNameVstupni, string chkTagVstupniNmn, enAkceOpravneni akceOpravneni)
        {
            // A local copy: the leaf branches overwrite it, while recursion passes the caller's
            // original value on unchanged.
            enAkceOpravneni akceOpraveni = akceOpravneni;


            // The tag is normalised to the absolute id as a string, matching how Uid holds the
            // parent id. Example: "-5" becomes "5".
            string chkTagVstupni = Math.Abs(int.Parse(chkTagVstupniNmn.Trim())).ToString().Trim();

            foreach (CheckBox chkCheckBox in FindVisualChildren<CheckBox>(tvOpravneni))
            {
                var chkName = chkCheckBox.Name;
                // The Tag must parse as an integer on every tagged CheckBox in the tree. The "use
                // condition" column has no Tag and is skipped here.
                if (chkCheckBox.Tag == null) continue;
                // A negative Tag marks a node row and a positive one a leaf, as the constructor
                // assigned them.
                bool chkTagUzel = int.Parse(chkCheckBox.Tag.ToString()) < 0;//jde o checkbox uzlu
                string chkTag = Math.Abs(int.Parse(chkCheckBox.Tag.ToString().Trim())).ToString().Trim(); //ostatni checkboxy
                // A direct child has a Uid equal to the parent id but an absolute Tag different
                // from it. The second test drops the root row itself, whose Uid is its own id.
                // Example: for parent "5", a leaf with Tag "7" and Uid "5" matches, while the root
                // with Tag "-5" and Uid "5" does not.
                if ((chkCheckBox.Uid.ToString().Trim() == chkTagVstupni && chkTag != chkTagVstupni.Trim())) //podřízené checkboxy
                {

                    // Allow pass for a child node. It writes povolit only when the parent node's
                    // allow is ticked, and the child's own allow checkbox is not consulted.
                    // Otherwise nothing is written for that node's allow column here.
                    if (chkTagUzel == true)
                    {
                        if (chkNameVstupni == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString())
                        {
                            if (chkCheckBox.Name == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString())
                            {
                                // "-" plus the child's Uid gives the parent node's Tag, so this
                                // finds the parent's checkbox in the same column.
                                var chkTagNadrazeny = "-" + chkCheckBox.Uid.ToString();
                                var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), chkTagNadrazeny);
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == true)
                                    {
                                        Fenix2UsrOpravneniData.OpravneniZmenitPovoleni(Syvafen.Core.Data.enFenix2AkceOpravneni.povolit, int.Parse(chkTag), _idAplikace, _idSubjekt);
                                    }
                                }

                            }
                        }
                    }


                    // Deny pass for a child node. A ticked parent deny writes zarazit. With the
                    // parent deny unticked, the child's own deny decides between zarazit and
                    // delete.
                    if (chkTagUzel == true)
                    {
                        if (chkNameVstupni == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString())
                        {
                            if (chkCheckBox.Name == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString())
                            {
                                var chkTagNadrazeny = "-" + chkCheckBox.Uid.ToString();
                                var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxOdeprit.ToString(), chkTagNadrazeny);
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == true)
                                    {
                                        Fenix2UsrOpravneniData.OpravneniZmenitPovoleni(Syvafen.Core.Data.enFenix2AkceOpravneni.zarazit, int.Parse(chkTag), _idAplikace, _idSubjekt);
                                    }
                                }
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == false)
                                    {                                       
                                        
                                        if (chkCheckBox.IsChecked.Value == true)
                                        {
                                            Fenix2UsrOpravneniData.OpravneniZmenitPovoleni(Syvafen.Core.Data.enFenix2AkceOpravneni.zarazit, int.Parse(chkTag), _idAplikace, _idSubjekt);

                                        }
                                        else
                                        {
                                            Fenix2UsrOpravneniData.OpravneniVymazat(int.Parse(chkTag), _idAplikace, _idSubjekt);
                                        }
                                        

                                    }
                                }
                            }
                        }
                    }

                    // Allow pass for a leaf. A ticked parent allow gives Vymazat, a delete,
                    // because the parent's allow already covers the leaf. With the parent allow
                    // unticked, a ticked leaf gives Umoznit and writes povolit. If neither
                    // applies, the current local value decides, and after the first handled leaf
                    // that value is ZadnaAkce, which writes nothing.
                    if (chkTagUzel == false)
                    {
                        if (chkNameVstupni == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString())
                        {
                            if (chkCheckBox.Name == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString())
                            {
                                var chkTagNadrazeny = "-" + chkCheckBox.Uid.ToString();
                                var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), chkTagNadrazeny);
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == true)
                                    {
                                        akceOpraveni = enAkceOpravneni.Vymazat;
                                    }
                                }
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == false)
                                    {
                                        if (chkCheckBox.IsChecked.Value == true)
                                        {
                                            akceOpraveni = enAkceOpravneni.Umoznit;
                                        }
                                    }
                                }

                                // Umoznit writes an allow and Vymazat deletes. Any other value,
                                // such as PodleZaskrtnuti, Odeprit or ZadnaAkce, writes nothing.
                                if (akceOpraveni != enAkceOpravneni.Umoznit)
                                {
                                    if (akceOpraveni == enAkceOpravneni.Vymazat)
                                    {
                                        Fenix2UsrOpravneniData.OpravneniVymazat(int.Parse(chkTag), _idAplikace, _idSubjekt);
                                    }
                                }
                                else
                                {
                                    Fenix2UsrOpravneniData.OpravneniZmenitPovoleni(Syvafen.Core.Data.enFenix2AkceOpravneni.povolit, int.Parse(chkTag), _idAplikace, _idSubjekt);
                                }
                                // Reset after each leaf, so one leaf's decision does not carry
                                // over to the next.
                                akceOpraveni = enAkceOpravneni.ZadnaAkce;

                            }
                        }

                    }
                    // Deny pass for a leaf. A ticked parent deny gives a delete, and a ticked leaf
                    // deny under an unticked parent gives zarazit. When both deny boxes are
                    // unticked, the leaf's allow checkbox on the same row also counts: if it too
                    // is unticked, the stored right is deleted.
                    if (chkTagUzel == false)
                    {
                        if (chkNameVstupni == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString())
                        {
                            if (chkCheckBox.Name == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString())
                            {
                                var chkTagNadrazeny = "-" + chkCheckBox.Uid.ToString();
                                var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxOdeprit.ToString(), chkTagNadrazeny);
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == true)
                                    {
                                        akceOpraveni = enAkceOpravneni.Vymazat;
                                    }
                                }
                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == false)
                                    {                                        
                                        if (chkCheckBox.IsChecked.Value == true)
                                        {
                                            akceOpraveni = enAkceOpravneni.Odeprit;                                           
                                        }
                                    }
                                }

                                if (modraCheckBox != null)
                                {
                                    if (modraCheckBox.IsChecked.Value == false)
                                    {
                                        if (chkCheckBox.IsChecked.Value == false)
                                        {
                                            // The leaf's own Tag is used unchanged, so this finds
                                            // the allow checkbox on the same row, not the
                                            // parent's.
                                            var chkTag3 = chkCheckBox.Tag.ToString();
                                            var modraCheckBox3 = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), chkTag3);
                                            if (modraCheckBox3 != null)
                                            {
                                                if (modraCheckBox3.IsChecked.Value == false)
                                                {
                                                    akceOpraveni = enAkceOpravneni.Vymazat;
                                                } 
                                                
                                            }
                                        }
                                    }
                                }
                                // Odeprit writes zarazit and Vymazat deletes; any other value
                                // writes nothing.
                                if (akceOpraveni != enAkceOpravneni.Odeprit)
                                {
                                    if (akceOpraveni == enAkceOpravneni.Vymazat)
                                    {
                                        Fenix2UsrOpravneniData.OpravneniVymazat(int.Parse(chkTag), _idAplikace, _idSubjekt);
                                    }
                                }
                                else
                                {
                                    Fenix2UsrOpravneniData.OpravneniZmenitPovoleni(Syvafen.Core.Data.enFenix2AkceOpravneni.zarazit, int.Parse(chkTag), _idAplikace, _idSubjekt);
                                }
                                akceOpraveni = enAkceOpravneni.ZadnaAkce;

                            }
                        }

                    }

                    // Recursion runs for every tagged checkbox of a child node, in either column,
                    // and passes that checkbox's Name. Within one pass a node's subtree is
                    // therefore processed for both columns.
                    if (chkTagUzel) //rekurze do podřízeného uzlu
                    {
                        ProchazetPodrizeneCheckboxy(chkCheckBox.Name, chkCheckBox.Tag.ToString(), akceOpravneni);
                    }
                }
            }


        }

        private void CheckUmoznit_CheckedChanged(object sender, RoutedEventArgs e)
        {

        }

        /// <summary>
        /// Handles a click on any permission checkbox. It marks pending edits, clears the opposite
        /// column on the same row and on the parent node, and, when a node is ticked, ticks its
        /// children in the same column. Nothing is written to the data layer here; saving happens
        /// later.
        /// </summary>
        private void CheckOpravneni_Click(object sender, RoutedEventArgs e)
        {
            _zapsatZmeny = true;
            CheckBox checkBox = (CheckBox)sender;
            var chkTagPuvodni  = checkBox.Tag.ToString();
            int chkTag = int.Parse(checkBox.Tag.ToString());
            string chkTagNaPorovnani = Math.Abs(int.Parse(chkTagPuvodni.Trim())).ToString().Trim();
            // A negative Tag means the clicked row is a node.
            bool chkTagUzel = chkTag < 0;//true = uzel



                // Any click on a deny checkbox, ticking or unticking, clears the allow on the same
                // row and on its parent node.
                if (checkBox.Name == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString())
                {
                    var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), checkBox.Tag.ToString());
                    if (modraCheckBox != null)
                    {
                        // A value cannot be both false and true, so this always assigns false.
                        modraCheckBox.IsChecked = (modraCheckBox.IsChecked.Value == false && modraCheckBox.IsChecked.Value == true) ? true : false;

                        // "-" plus the row's Uid gives the parent node's Tag, so this finds the
                        // parent's allow checkbox.
                        var chkTagNadrazeny = "-" + modraCheckBox.Uid.ToString();

                        var modraCheckBoxUzel = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), chkTagNadrazeny);
                        if (modraCheckBoxUzel != null)
                        {
                            modraCheckBoxUzel.IsChecked = modraCheckBox.IsChecked;
                        }

                    }
                }

                // The mirror case for a click on an allow checkbox: the deny on the same row and
                // on its parent node is cleared.
                if (checkBox.Name == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString())
                {
                    var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxOdeprit.ToString(), checkBox.Tag.ToString());
                    if (modraCheckBox != null)

                    {                                              
                        // A value cannot be both false and true, so this always assigns false.
                        modraCheckBox.IsChecked = (modraCheckBox.IsChecked.Value == false && modraCheckBox.IsChecked.Value == true) ? true : false;
                        var chkTagNadrazeny = "-" + modraCheckBox.Uid.ToString();

                        var modraCheckBoxUzel = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxOdeprit.ToString(), chkTagNadrazeny);
                        if (modraCheckBoxUzel != null)
                        {
                            modraCheckBoxUzel.IsChecked = modraCheckBox.IsChecked ;
                        }
                    }
                    //odškrtne nadřízený uzel, pokud je odškrtnut ne-uzel
                    if (checkBox.IsChecked.Value == false && chkTagUzel == false)
                    {
                        // "-" plus the leaf's Uid gives the parent node's Tag, so this finds the
                        // parent's allow checkbox.
                        var chkTagNadrazeny = "-" + checkBox.Uid.ToString();
                        var checkBoxNadrazeny = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), chkTagNadrazeny);
                        if (checkBoxNadrazeny != null)
                        {
                            checkBoxNadrazeny.IsChecked = false;
                        }
                    }
                }


             // Propagation runs only when a node is ticked; unticking a node leaves its children's
             // checkboxes as they are.
             if (chkTagUzel == true) 
            {
                //spusť rekurzi
                if (checkBox.IsChecked.Value == true)
                {
                    NastavitZaskrtnutiPodrizenych(checkBox.Name, checkBox.Tag.ToString(), checkBox.Uid.ToString());
                }
            }
        }

        /// <summary>
        /// Ticks every direct child in the same column and clears that child's opposite column,
        /// then recurses into child nodes so the whole subtree follows. Example: ticking deny on
        /// node -5 ticks deny on every row with Uid "5" except node 5 itself. Only CheckBoxes
        /// present in the visual tree are reached.
        /// </summary>
        private void NastavitZaskrtnutiPodrizenych(string chkNameVstupni, string chkTagVstupniNmn, string chkUidVstupni)
        {

            // The tag is normalised to the absolute id string so it can be compared with Uid.
            string chkTagVstupni = Math.Abs(int.Parse(chkTagVstupniNmn.Trim())).ToString().Trim();

            foreach (CheckBox chkCheckBox in FindVisualChildren<CheckBox>(tvOpravneni))
            {
                if (chkCheckBox.Tag == null) continue;
                bool chkTagUzel = int.Parse(chkCheckBox.Tag.ToString()) < 0;//jde o checkbox uzlu
                string chkTag = Math.Abs(int.Parse(chkCheckBox.Tag.ToString().Trim())).ToString().Trim(); //ostatni checkboxy

                // Deny pass: the child filter is the same as in ProchazetPodrizeneCheckboxy,
                // restricted to checkboxes named checkBoxOdeprit.
                if (chkNameVstupni == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString())
                {
                    if (chkCheckBox.Name == enCheckboxOpravneniTyp.checkBoxOdeprit.ToString() && chkCheckBox.Uid.ToString().Trim() == chkTagVstupni && chkTag != chkTagVstupni.Trim())
                    {
                        chkCheckBox.IsChecked = true;                        
                        var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxUmoznit.ToString(), chkCheckBox.Tag.ToString());
                        if (modraCheckBox != null)
                        {
                            // A value cannot be both false and true, so this always assigns false.
                            modraCheckBox.IsChecked = (modraCheckBox.IsChecked.Value == false && modraCheckBox.IsChecked.Value == true) ? true : false;
                        }
                        
                        if (chkTagUzel)
                        {
                            NastavitZaskrtnutiPodrizenych(chkCheckBox.Name, chkCheckBox.Tag.ToString(), chkCheckBox.Uid.ToString());
                        }
                    }
                }

                // Allow pass: the same filter, restricted to checkboxes named checkBoxUmoznit.
                if (chkNameVstupni == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString())
                {
                    if (chkCheckBox.Name == enCheckboxOpravneniTyp.checkBoxUmoznit.ToString() && chkCheckBox.Uid.ToString().Trim() == chkTagVstupni && chkTag != chkTagVstupni.Trim())
                    {
                        chkCheckBox.IsChecked = true;
                        var modraCheckBox = NajdiCheckBoxPodleHodnotyTagu(enCheckboxOpravneniTyp.checkBoxOdeprit.ToString(), chkCheckBox.Tag.ToString());
                        if (modraCheckBox != null)
                        {
                            // A value cannot be both false and true, so this always assigns false.
                            modraCheckBox.IsChecked = (modraCheckBox.IsChecked.Value == false && modraCheckBox.IsChecked.Value == true) ? true : false;
                        }
                        
                        if (chkTagUzel)
                        {
                            NastavitZaskrtnutiPodrizenych(chkCheckBox.Name, chkCheckBox.Tag.ToString(), chkCheckBox.Uid.ToString());
                        }
                    }
                }

            }
        }

        /// <summary>
        /// Returns the first CheckBox in the visual tree with this exact Name and Tag string, or
        /// null when none is present. The Tag string keeps its sign, so "-5" finds a node row and
        /// "5" a leaf row. Each call walks the tree from the top.
        /// </summary>
        CheckBox NajdiCheckBoxPodleHodnotyTagu(string chkName, string chkTag)
        {
            foreach (CheckBox chk in FindVisualChildren<CheckBox>(tvOpravneni))
            {
                if (chk.Name == chkName && chk.Tag != null && chk.Tag.ToString() == chkTag)
                {
                    return chk;
                }
            }
            return null;
        }

        /// <summary>
        /// Lazy, depth-first, pre-order walk of the visual tree through VisualTreeHelper. It yields
        /// each descendant of type T before that descendant's own children. A null parent yields
        /// nothing. Because it is lazy, the tree is read as the caller iterates.
        /// </summary>
        public static IEnumerable<T> FindVisualChildren<T>(DependencyObject ParentControl) where T : DependencyObject
        {
            if (ParentControl != null)
            {
                for (int i = 0; i < VisualTreeHelper.GetChildrenCount(ParentControl); i++)
                {
                    var ChildControl = VisualTreeHelper.GetChild(ParentControl, i);
                    if (ChildControl != null && ChildControl is T)
                        yield return (T)ChildControl;

                    foreach (T childOfChild in FindVisualChildren<T>(ChildControl))
                        yield return childOfChild;
                }
            }
        }

            private void TreeView_Checked(object sender, RoutedEventArgs e)
        {
        }

        private void checkPouzitPodminku_Click(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// Replaces the content of the main window's contentMain panel with the application detail
        /// view, built from the objects this control was given. It expects
        /// Application.Current.Windows[0] to be a frmMain.
        /// </summary>
        private void btnZpet_Click(object sender, System.Windows.RoutedEventArgs e)
        {
            DockPanel mojeDocker = ((frmMain)Application.Current.Windows[0]).contentMain;
            mojeDocker.Children.Clear();
            mojeDocker.Children.Add(new ucFenix2Aplikace(Business.enTypZobrazeni.Detail, _aplikaceFenix, _fenix, false));
        }


        /// <summary>
        /// When focus leaves a checkbox with edits pending, offers to save unless focus has gone to
        /// another CheckBox, to the save button or to a TreeViewItem. The types are compared
        /// exactly, so subclasses of these controls do not count as matches.
        /// </summary>
        void CheckOpravneni_LostFocus(object sender, RoutedEventArgs e)
        {
            IInputElement element = Keyboard.FocusedElement;

            // Keyboard.FocusedElement can be null when nothing has focus; then no question is
            // asked.
            if (element != null && element.GetType() != typeof(CheckBox))
            {
                if (_zapsatZmeny)
                {
                    // Focus moving to the save button skips the prompt, so only the button's own
                    // click asks the question.
                    if (element.GetType() == typeof(System.Windows.Controls.Button))
                    {
                        if (((System.Windows.Controls.Button)element).Name == "btnUlozit")
                        {
                            e.Handled = true;
                            return;
                        }
                    }
                    // Focus moving within the tree rows does not count as leaving the editor.
                    if (element.GetType() == typeof(System.Windows.Controls.TreeViewItem))
                    {
                        e.Handled = true;
                        return;
                    }
                    if (element.GetType() == typeof(System.Windows.Controls.TreeViewItem))
                    {
                        e.Handled = true;
                        return;
                    }
                    // On Yes the flag is cleared. On No, focus moves to DockOpravneni and the flag
                    // stays set, so the next focus loss or shutdown asks again.
                    if(ProvestUlozeniZmenOpravneni())
                    {
                        _zapsatZmeny = false;
                    }
                    else
                    {
                        this.DockOpravneni.Focus();
                    }
                }
            }


            // The event is marked handled on every path, so it does not bubble further.
            e.Handled = true;
        }     
    }
}
