<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrganizaceEksuby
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrganizaceEksuby))
        Me.tbcEksubyOrganizace = New System.Windows.Forms.TabControl()
        Me.tpgEksub = New System.Windows.Forms.TabPage()
        Me.btnPropojeni = New System.Windows.Forms.Button()
        Me.cboEksPropojeni = New System.Windows.Forms.ComboBox()
        Me.cboEksTypOsoby = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvEksub = New System.Windows.Forms.DataGridView()
        Me.lblPocEksub = New System.Windows.Forms.Label()
        Me.tpgOrganizace = New System.Windows.Forms.TabPage()
        Me.lblPocOrg = New System.Windows.Forms.Label()
        Me.rbtOrgObc = New System.Windows.Forms.RadioButton()
        Me.rbtOrgOrg = New System.Windows.Forms.RadioButton()
        Me.rbtOrgAll = New System.Windows.Forms.RadioButton()
        Me.dgvOrganizace = New System.Windows.Forms.DataGridView()
        Me.btnZavrit = New System.Windows.Forms.Button()
        Me.tbcEksubyOrganizace.SuspendLayout()
        Me.tpgEksub.SuspendLayout()
        CType(Me.dgvEksub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgOrganizace.SuspendLayout()
        CType(Me.dgvOrganizace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcEksubyOrganizace
        '
        Me.tbcEksubyOrganizace.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcEksubyOrganizace.Controls.Add(Me.tpgEksub)
        Me.tbcEksubyOrganizace.Controls.Add(Me.tpgOrganizace)
        Me.tbcEksubyOrganizace.ItemSize = New System.Drawing.Size(180, 26)
        Me.tbcEksubyOrganizace.Location = New System.Drawing.Point(3, 3)
        Me.tbcEksubyOrganizace.Name = "tbcEksubyOrganizace"
        Me.tbcEksubyOrganizace.SelectedIndex = 0
        Me.tbcEksubyOrganizace.Size = New System.Drawing.Size(864, 514)
        Me.tbcEksubyOrganizace.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tbcEksubyOrganizace.TabIndex = 0
        '
        'tpgEksub
        '
        Me.tpgEksub.Controls.Add(Me.btnPropojeni)
        Me.tpgEksub.Controls.Add(Me.cboEksPropojeni)
        Me.tpgEksub.Controls.Add(Me.cboEksTypOsoby)
        Me.tpgEksub.Controls.Add(Me.Label2)
        Me.tpgEksub.Controls.Add(Me.Label1)
        Me.tpgEksub.Controls.Add(Me.dgvEksub)
        Me.tpgEksub.Controls.Add(Me.lblPocEksub)
        Me.tpgEksub.Location = New System.Drawing.Point(4, 30)
        Me.tpgEksub.Name = "tpgEksub"
        Me.tpgEksub.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgEksub.Size = New System.Drawing.Size(856, 480)
        Me.tpgEksub.TabIndex = 0
        Me.tpgEksub.Text = "Ekonomické subjekty HeF"
        Me.tpgEksub.UseVisualStyleBackColor = True
        '
        'btnPropojeni
        '
        Me.btnPropojeni.Location = New System.Drawing.Point(390, 4)
        Me.btnPropojeni.Name = "btnPropojeni"
        Me.btnPropojeni.Size = New System.Drawing.Size(137, 23)
        Me.btnPropojeni.TabIndex = 4
        Me.btnPropojeni.Text = " Propojeni na He&G ..."
        Me.btnPropojeni.UseVisualStyleBackColor = True
        '
        'cboEksPropojeni
        '
        Me.cboEksPropojeni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEksPropojeni.FormattingEnabled = True
        Me.cboEksPropojeni.Location = New System.Drawing.Point(274, 6)
        Me.cboEksPropojeni.Name = "cboEksPropojeni"
        Me.cboEksPropojeni.Size = New System.Drawing.Size(110, 21)
        Me.cboEksPropojeni.TabIndex = 3
        '
        'cboEksTypOsoby
        '
        Me.cboEksTypOsoby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEksTypOsoby.FormattingEnabled = True
        Me.cboEksTypOsoby.Location = New System.Drawing.Point(69, 6)
        Me.cboEksTypOsoby.Name = "cboEksTypOsoby"
        Me.cboEksTypOsoby.Size = New System.Drawing.Size(101, 21)
        Me.cboEksTypOsoby.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(176, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Propojení na HeG:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Typ osoby:"
        '
        'dgvEksub
        '
        Me.dgvEksub.AllowUserToAddRows = False
        Me.dgvEksub.AllowUserToDeleteRows = False
        Me.dgvEksub.AllowUserToResizeRows = False
        Me.dgvEksub.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEksub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEksub.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvEksub.Location = New System.Drawing.Point(6, 33)
        Me.dgvEksub.MultiSelect = False
        Me.dgvEksub.Name = "dgvEksub"
        Me.dgvEksub.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEksub.Size = New System.Drawing.Size(843, 411)
        Me.dgvEksub.TabIndex = 0
        '
        'lblPocEksub
        '
        Me.lblPocEksub.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocEksub.Location = New System.Drawing.Point(749, 15)
        Me.lblPocEksub.Name = "lblPocEksub"
        Me.lblPocEksub.Size = New System.Drawing.Size(100, 15)
        Me.lblPocEksub.TabIndex = 1
        Me.lblPocEksub.Text = "počet"
        Me.lblPocEksub.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tpgOrganizace
        '
        Me.tpgOrganizace.Controls.Add(Me.lblPocOrg)
        Me.tpgOrganizace.Controls.Add(Me.rbtOrgObc)
        Me.tpgOrganizace.Controls.Add(Me.rbtOrgOrg)
        Me.tpgOrganizace.Controls.Add(Me.rbtOrgAll)
        Me.tpgOrganizace.Controls.Add(Me.dgvOrganizace)
        Me.tpgOrganizace.Location = New System.Drawing.Point(4, 30)
        Me.tpgOrganizace.Name = "tpgOrganizace"
        Me.tpgOrganizace.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgOrganizace.Size = New System.Drawing.Size(856, 480)
        Me.tpgOrganizace.TabIndex = 1
        Me.tpgOrganizace.Text = "Organizace a občané HeG"
        Me.tpgOrganizace.UseVisualStyleBackColor = True
        '
        'lblPocOrg
        '
        Me.lblPocOrg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocOrg.Location = New System.Drawing.Point(749, 21)
        Me.lblPocOrg.Name = "lblPocOrg"
        Me.lblPocOrg.Size = New System.Drawing.Size(100, 15)
        Me.lblPocOrg.TabIndex = 3
        Me.lblPocOrg.Text = "počet"
        Me.lblPocOrg.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'rbtOrgObc
        '
        Me.rbtOrgObc.AutoSize = True
        Me.rbtOrgObc.Location = New System.Drawing.Point(169, 7)
        Me.rbtOrgObc.Name = "rbtOrgObc"
        Me.rbtOrgObc.Size = New System.Drawing.Size(63, 17)
        Me.rbtOrgObc.TabIndex = 2
        Me.rbtOrgObc.Text = "Občané"
        Me.rbtOrgObc.UseVisualStyleBackColor = True
        '
        'rbtOrgOrg
        '
        Me.rbtOrgOrg.AutoSize = True
        Me.rbtOrgOrg.Location = New System.Drawing.Point(84, 7)
        Me.rbtOrgOrg.Name = "rbtOrgOrg"
        Me.rbtOrgOrg.Size = New System.Drawing.Size(79, 17)
        Me.rbtOrgOrg.TabIndex = 2
        Me.rbtOrgOrg.Text = "Organizace"
        Me.rbtOrgOrg.UseVisualStyleBackColor = True
        '
        'rbtOrgAll
        '
        Me.rbtOrgAll.AutoSize = True
        Me.rbtOrgAll.Checked = True
        Me.rbtOrgAll.Location = New System.Drawing.Point(19, 7)
        Me.rbtOrgAll.Name = "rbtOrgAll"
        Me.rbtOrgAll.Size = New System.Drawing.Size(59, 17)
        Me.rbtOrgAll.TabIndex = 2
        Me.rbtOrgAll.TabStop = True
        Me.rbtOrgAll.Text = "Všichni"
        Me.rbtOrgAll.UseVisualStyleBackColor = True
        '
        'dgvOrganizace
        '
        Me.dgvOrganizace.AllowUserToAddRows = False
        Me.dgvOrganizace.AllowUserToDeleteRows = False
        Me.dgvOrganizace.AllowUserToResizeRows = False
        Me.dgvOrganizace.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOrganizace.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOrganizace.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvOrganizace.Location = New System.Drawing.Point(6, 39)
        Me.dgvOrganizace.MultiSelect = False
        Me.dgvOrganizace.Name = "dgvOrganizace"
        Me.dgvOrganizace.RowHeadersVisible = False
        Me.dgvOrganizace.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOrganizace.Size = New System.Drawing.Size(843, 435)
        Me.dgvOrganizace.TabIndex = 1
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(775, 523)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(88, 27)
        Me.btnZavrit.TabIndex = 1
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'frmOrganizaceEksuby
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(868, 553)
        Me.Controls.Add(Me.btnZavrit)
        Me.Controls.Add(Me.tbcEksubyOrganizace)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmOrganizaceEksuby"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ekonomické subjekty a organizace "
        Me.tbcEksubyOrganizace.ResumeLayout(False)
        Me.tpgEksub.ResumeLayout(False)
        Me.tpgEksub.PerformLayout()
        CType(Me.dgvEksub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgOrganizace.ResumeLayout(False)
        Me.tpgOrganizace.PerformLayout()
        CType(Me.dgvOrganizace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcEksubyOrganizace As System.Windows.Forms.TabControl
    Friend WithEvents tpgEksub As System.Windows.Forms.TabPage
    Friend WithEvents tpgOrganizace As System.Windows.Forms.TabPage
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents dgvEksub As System.Windows.Forms.DataGridView
    Friend WithEvents dgvOrganizace As System.Windows.Forms.DataGridView
    Friend WithEvents lblPocEksub As System.Windows.Forms.Label
    Friend WithEvents rbtOrgObc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOrgOrg As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOrgAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblPocOrg As System.Windows.Forms.Label
    Friend WithEvents cboEksPropojeni As System.Windows.Forms.ComboBox
    Friend WithEvents cboEksTypOsoby As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPropojeni As System.Windows.Forms.Button
End Class
