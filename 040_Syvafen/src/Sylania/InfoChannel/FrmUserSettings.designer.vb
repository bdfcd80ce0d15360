Namespace Sylania.InfoChannel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUserSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUserSettings))
        Me.dgvSelectCategories = New System.Windows.Forms.DataGridView
        Me.lblSelectCategories = New System.Windows.Forms.Label
        Me.btnSetUserWatchOff = New System.Windows.Forms.Button
        CType(Me.dgvSelectCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSelectCategories
        '
        Me.dgvSelectCategories.AllowUserToAddRows = False
        Me.dgvSelectCategories.AllowUserToDeleteRows = False
        Me.dgvSelectCategories.AllowUserToResizeColumns = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSelectCategories.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSelectCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectCategories.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSelectCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectCategories.EnableHeadersVisualStyles = False
        Me.dgvSelectCategories.Location = New System.Drawing.Point(7, 40)
        Me.dgvSelectCategories.Name = "dgvSelectCategories"
        Me.dgvSelectCategories.RowHeadersVisible = False
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectCategories.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSelectCategories.Size = New System.Drawing.Size(334, 251)
        Me.dgvSelectCategories.TabIndex = 13
        '
        'lblSelectCategories
        '
        Me.lblSelectCategories.AutoSize = True
        Me.lblSelectCategories.Location = New System.Drawing.Point(8, 19)
        Me.lblSelectCategories.Name = "lblSelectCategories"
        Me.lblSelectCategories.Size = New System.Drawing.Size(179, 13)
        Me.lblSelectCategories.TabIndex = 14
        Me.lblSelectCategories.Text = "Výběr kategorií zpráv pro sledování:"
        '
        'btnSetUserWatchOff
        '
        Me.btnSetUserWatchOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetUserWatchOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSetUserWatchOff.Location = New System.Drawing.Point(150, 298)
        Me.btnSetUserWatchOff.Name = "btnSetUserWatchOff"
        Me.btnSetUserWatchOff.Size = New System.Drawing.Size(192, 24)
        Me.btnSetUserWatchOff.TabIndex = 15
        Me.btnSetUserWatchOff.Text = "&Vypnout sledování novinek"
        Me.btnSetUserWatchOff.UseVisualStyleBackColor = True
        '
        'FrmUserSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 328)
        Me.Controls.Add(Me.btnSetUserWatchOff)
        Me.Controls.Add(Me.lblSelectCategories)
        Me.Controls.Add(Me.dgvSelectCategories)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUserSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Uživatelská nastavení"
        Me.TopMost = True
        CType(Me.dgvSelectCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSelectCategories As System.Windows.Forms.DataGridView
    Friend WithEvents lblSelectCategories As System.Windows.Forms.Label
    Friend WithEvents btnSetUserWatchOff As System.Windows.Forms.Button
End Class
End Namespace
