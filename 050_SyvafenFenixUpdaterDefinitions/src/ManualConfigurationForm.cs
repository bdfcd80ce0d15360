/*
 * Shows a tree of products on the left and, on the right panel, the configuration control of the
 * selected product. The constructor builds one root node whose children are the products, then
 * selects the root, which shows the first product's control. Controls are created on demand with
 * Product.GetProductConfigurationForm and kept per tree node, so edits survive moving between
 * nodes. Before each selection change, and on OK, the edits in the shown control are copied into
 * its Configuration through ApplyChanges. OK then collects the configuration of every control
 * created so far and calls Save on each.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows.Forms;
using Syvafen.Fenix.Utilities.Text;

namespace Syvafen.Fenix.Updater.Definitions
{
    public partial class ManualConfigurationForm : Form
    {
        /// <summary>
        /// Product to node. If two products are equal by Subject.Equals (same key name, description
        /// and version), only the first one's node is kept. buildColProductConfiguration walks this
        /// map to find what to save.
        /// </summary>
        private Dictionary<Product, TreeNode> dicProductTreeNode = new Dictionary<Product, TreeNode>();
        /// <summary>
        /// Node to product, used to find which product should supply a control for a selected node.
        /// Every node has its own entry, because each node is a distinct object.
        /// </summary>
        private Dictionary<TreeNode, Product> dicTreeNodeProduct = new Dictionary<TreeNode, Product>();
        /// <summary>
        /// Cache of controls already created. Only nodes that have been shown at least once have an
        /// entry, so only their configurations are ever saved.
        /// </summary>
        private Dictionary<TreeNode, ManualProductConfigurationForm> dicTreeNodeConfigurationForm = new Dictionary<TreeNode, ManualProductConfigurationForm>();
        private Collection<Product> colProducts;
        /// <summary>
        /// Stays null until the first OK and is cleared and refilled on each later OK.
        /// </summary>
        private Collection<Configuration> colProductConfigurations;

        public ManualConfigurationForm(Collection<Product> pColProducts)
        {
            this.InitializeComponent();
            this.colProducts = pColProducts;
            this.FillTreeView();
            // Selecting the root here fires BeforeSelect while no node is selected yet, so
            // applyChanges does nothing. AfterSelect then shows the first product's control.
            this.twConfiguration.SelectedNode = this.twConfiguration.Nodes[0];
        }

        private void FillTreeView()
        {
            // The array has one slot per product, filled in collection order, so the tree lists
            // products in the order they were passed in.
            TreeNode[] nodes = new TreeNode[this.colProducts.Count];
            for (int index = 0; index <= this.colProducts.Count - 1; index++)
            {
                TreeNode node = new TreeNode(this.colProducts[index].KeyName);
                nodes.SetValue(node, index);
                if (!this.dicProductTreeNode.ContainsKey(this.colProducts[index]))
                {
                    this.dicProductTreeNode.Add(this.colProducts[index], node);
                }

                if (!this.dicTreeNodeProduct.ContainsKey(node))
                {
                    this.dicTreeNodeProduct.Add(node, this.colProducts[index]);
                }
            }

            // All product nodes become children of this single root. With an empty collection the
            // root has no children.
            TreeNode appNode = new TreeNode("Aplikace", nodes);

            if (!this.twConfiguration.Nodes.ContainsKey("Aplikace"))
            {
                this.twConfiguration.Nodes.Add(appNode);
            }
        }

        /// <summary>
        /// Selecting the root shows its first child's control, so the panel is not left empty. A
        /// root with no children shows nothing. A child node shows its own control.
        /// </summary>
        private void twConfiguration_AfterSelect(object sender, TreeViewEventArgs e)
        {
            if (this.twConfiguration.SelectedNode.Parent == null)
            {
                if (this.twConfiguration.SelectedNode.GetNodeCount(false) > 0)
                {
                    this.addProductConfigurationFormToControls(this.twConfiguration.SelectedNode.FirstNode);
                }
            }
            else
            {
                this.addProductConfigurationFormToControls(this.twConfiguration.SelectedNode);
            }

            this.scProducts.Panel2.Refresh();
        }

        /// <summary>
        /// Clears the panel, then reuses the cached control for the node when there is one.
        /// Otherwise it asks the node's product for a new control and adds it both to the panel and
        /// to the cache. A node without a product gets nothing.
        /// </summary>
        private void addProductConfigurationFormToControls(TreeNode treeNode)
        {
            this.RemoveUserControl();
            ManualProductConfigurationForm configurationForm = this.getProductConfigurationFormFromDictionary(treeNode);
            if (configurationForm == null)
            {
                Product product;
                if (this.dicTreeNodeProduct.ContainsKey(treeNode))
                {
                    if (this.dicTreeNodeProduct.TryGetValue(treeNode, out product))
                    {
                        configurationForm = product.GetProductConfigurationForm();
                        if (!this.scProducts.Panel2.Controls.Contains(configurationForm))
                        {
                            this.scProducts.Panel2.Controls.Add(configurationForm);
                            this.dicTreeNodeConfigurationForm.Add(treeNode, configurationForm);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Returns the cached control for the node, or null when none exists. As a side effect it
        /// puts that control back into the panel if it is not there, and applyChanges relies on
        /// this lookup as well.
        /// </summary>
        private ManualProductConfigurationForm getProductConfigurationFormFromDictionary(TreeNode treeNode)
        {
            ManualProductConfigurationForm configurationForm = null;
            if (this.dicTreeNodeConfigurationForm.ContainsKey(treeNode))
            {
                if (this.dicTreeNodeConfigurationForm.TryGetValue(treeNode, out configurationForm))
                {
                    if (!this.scProducts.Panel2.Controls.Contains(configurationForm))
                    {
                        this.scProducts.Panel2.Controls.Add(configurationForm);
                    }
                }
            }

            return configurationForm;
        }

        /// <summary>
        /// Only detaches the controls. Remove does not dispose them, so the cached instances stay
        /// usable when their node is selected again.
        /// </summary>
        private void RemoveUserControl()
        {
            foreach (UserControl item in this.scProducts.Panel2.Controls)
            {
                this.scProducts.Panel2.Controls.Remove(item);
            }
        }

        /// <summary>
        /// The shown control's edits are applied first, so values typed since the last node change
        /// are included in what is saved. Because btnOK has DialogResult.OK, the dialog closes
        /// after this handler returns.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            this.applyChanges();
            this.buildColProductConfiguration();
            foreach (Configuration item in this.colProductConfigurations)
            {
                item.Save();
            }
        }

        /// <summary>
        /// Goes through every product node and picks up the configuration of each node's cached
        /// control. Products whose control was never shown add nothing. Contains keeps one entry
        /// per configuration, using Configuration's own equality.
        /// </summary>
        private void buildColProductConfiguration()
        {
            if (this.dicProductTreeNode.Count > 0)
            {
                if (this.colProductConfigurations == null)
                {
                    this.colProductConfigurations = new Collection<Configuration>();
                }
                else
                {
                    this.colProductConfigurations.Clear();
                }

                foreach (KeyValuePair<Product, TreeNode> item in this.dicProductTreeNode)
                {
                    ManualProductConfigurationForm configurationForm;
                    if (this.dicTreeNodeConfigurationForm.ContainsKey(item.Value))
                    {
                        if (this.dicTreeNodeConfigurationForm.TryGetValue(item.Value, out configurationForm))
                        {
                            if (!this.colProductConfigurations.Contains(configurationForm.ConfigurationInstance()))
                            {
                                this.colProductConfigurations.Add(configurationForm.ConfigurationInstance());
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This event fires while the old node is still SelectedNode, so the control being left
        /// writes its values into its configuration before AfterSelect replaces it.
        /// </summary>
        private void twConfiguration_BeforeSelect(object sender, TreeViewCancelEventArgs e)
        {
            this.applyChanges();
        }

        /// <summary>
        /// Uses the same node-to-control rule as AfterSelect: for the root, its first child's
        /// control. It does nothing when no node is selected or no control has been created for the
        /// node.
        /// </summary>
        private void applyChanges()
        {
            if (this.twConfiguration.SelectedNode != null)
            {
                ManualProductConfigurationForm configurationForm = null;
                if (this.twConfiguration.SelectedNode.Parent == null)
                {
                    if (this.twConfiguration.SelectedNode.GetNodeCount(false) > 0)
                    {
                        configurationForm = this.getProductConfigurationFormFromDictionary(this.twConfiguration.SelectedNode.FirstNode);
                    }
                }
                else
                {
                    configurationForm = this.getProductConfigurationFormFromDictionary(this.twConfiguration.SelectedNode);
                }

                if (configurationForm != null)
                {
                    configurationForm.ApplyChanges();
                }
            }
        }
    }
}
