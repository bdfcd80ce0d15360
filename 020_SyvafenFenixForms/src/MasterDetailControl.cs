/*
 * User control containing a split container that fills it, split horizontally, with the top panel
 * exposed as the master area and the bottom panel as the detail area.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    public class MasterDetailControl : System.Windows.Forms.UserControl
    {
        #region Props
        
        /// <summary>
        /// With horizontal orientation, Panel1 is the top panel and Panel2 the bottom one.
        /// </summary>
        public Panel MasterPanel
        {
            get
            {
                return contentSplitter.Panel1;
            }
        }
        
        public Panel DetailPanel
        {
            get
            {
                return contentSplitter.Panel2;
            }
        }
        
        #endregion
        
        /// <summary>
        /// The layout comes from InitializeComponent: the splitter starts 144 pixels from the top
        /// of a 484 by 333 control and fills it when the control is resized.
        /// </summary>
        public MasterDetailControl()
        {
            // This call is required by the Windows Form Designer.
            InitializeComponent();
        }
        
        /// <summary>
        /// Child controls, including the splitter, are released by base.Dispose; only designer
        /// components are disposed here.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.SplitContainer contentSplitter;
        
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            contentSplitter = new System.Windows.Forms.SplitContainer();
            contentSplitter.SuspendLayout();
            SuspendLayout();
            // 
            // contentSplitter
            // 
            contentSplitter.Dock = DockStyle.Fill;
            contentSplitter.Location = new System.Drawing.Point(0, 0);
            contentSplitter.Name = "contentSplitter";
            contentSplitter.Orientation = Orientation.Horizontal;
            contentSplitter.Size = new System.Drawing.Size(484, 333);
            contentSplitter.SplitterDistance = 144;
            contentSplitter.TabIndex = 0;
            // 
            // MasterDetailControl
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            Controls.Add(contentSplitter);
            Name = "MasterDetailControl";
            Size = new System.Drawing.Size(484, 333);
            contentSplitter.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
