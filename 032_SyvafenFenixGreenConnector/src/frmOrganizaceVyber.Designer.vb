<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrganizaceVyber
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
        Me.rbtOrgObc = New System.Windows.Forms.RadioButton()
        Me.rbtOrgOrg = New System.Windows.Forms.RadioButton()
        Me.rbtOrgAll = New System.Windows.Forms.RadioButton()
        Me.dgvOrganizace = New System.Windows.Forms.DataGridView()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblPocOrg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCisloSubjektu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNazev = New System.Windows.Forms.TextBox()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.btnVyhledat = New System.Windows.Forms.Button()
        CType(Me.dgvOrganizace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbtOrgObc
        '
        Me.rbtOrgObc.AutoSize = True
        Me.rbtOrgObc.Location = New System.Drawing.Point(166, 5)
        Me.rbtOrgObc.Name = "rbtOrgObc"
        Me.rbtOrgObc.Size = New System.Drawing.Size(63, 17)
        Me.rbtOrgObc.TabIndex = 11
        Me.rbtOrgObc.Text = "O&bčané"
        Me.rbtOrgObc.UseVisualStyleBackColor = True
        '
        'rbtOrgOrg
        '
        Me.rbtOrgOrg.AutoSize = True
        Me.rbtOrgOrg.Location = New System.Drawing.Point(81, 5)
        Me.rbtOrgOrg.Name = "rbtOrgOrg"
        Me.rbtOrgOrg.Size = New System.Drawing.Size(79, 17)
        Me.rbtOrgOrg.TabIndex = 10
        Me.rbtOrgOrg.Text = "Organizac&e"
        Me.rbtOrgOrg.UseVisualStyleBackColor = True
        '
        'rbtOrgAll
        '
        Me.rbtOrgAll.AutoSize = True
        Me.rbtOrgAll.Checked = True
        Me.rbtOrgAll.Location = New System.Drawing.Point(16, 5)
        Me.rbtOrgAll.Name = "rbtOrgAll"
        Me.rbtOrgAll.Size = New System.Drawing.Size(59, 17)
        Me.rbtOrgAll.TabIndex = 9
        Me.rbtOrgAll.TabStop = True
        Me.rbtOrgAll.Text = "&Všichni"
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
        Me.dgvOrganizace.Location = New System.Drawing.Point(3, 64)
        Me.dgvOrganizace.MultiSelect = False
        Me.dgvOrganizace.Name = "dgvOrganizace"
        Me.dgvOrganizace.RowHeadersVisible = False
        Me.dgvOrganizace.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOrganizace.Size = New System.Drawing.Size(800, 243)
        Me.dgvOrganizace.TabIndex = 6
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(722, 315)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(81, 28)
        Me.btnStorno.TabIndex = 8
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(635, 315)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(81, 28)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblPocOrg
        '
        Me.lblPocOrg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocOrg.Location = New System.Drawing.Point(703, 46)
        Me.lblPocOrg.Name = "lblPocOrg"
        Me.lblPocOrg.Size = New System.Drawing.Size(100, 15)
        Me.lblPocOrg.TabIndex = 8
        Me.lblPocOrg.Text = "---"
        Me.lblPocOrg.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Číslo &subjektu:"
        '
        'txtCisloSubjektu
        '
        Me.txtCisloSubjektu.Location = New System.Drawing.Point(95, 37)
        Me.txtCisloSubjektu.MaxLength = 8
        Me.txtCisloSubjektu.Name = "txtCisloSubjektu"
        Me.txtCisloSubjektu.Size = New System.Drawing.Size(82, 20)
        Me.txtCisloSubjektu.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(183, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Reference:"
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(241, 37)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(100, 20)
        Me.txtReference.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(347, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "&Název:"
        '
        'txtNazev
        '
        Me.txtNazev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNazev.Location = New System.Drawing.Point(394, 37)
        Me.txtNazev.Name = "txtNazev"
        Me.txtNazev.Size = New System.Drawing.Size(283, 20)
        Me.txtNazev.TabIndex = 5
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(6, 28)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(793, 3)
        Me.grbCara.TabIndex = 11
        Me.grbCara.TabStop = False
        '
        'btnVyhledat
        '
        Me.btnVyhledat.Location = New System.Drawing.Point(683, 37)
        Me.btnVyhledat.Name = "btnVyhledat"
        Me.btnVyhledat.Size = New System.Drawing.Size(75, 23)
        Me.btnVyhledat.TabIndex = 12
        Me.btnVyhledat.Text = "Vy&hledat"
        Me.btnVyhledat.UseVisualStyleBackColor = True
        '
        'frmOrganizaceVyber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(808, 350)
        Me.Controls.Add(Me.btnVyhledat)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.txtNazev)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtReference)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCisloSubjektu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPocOrg)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.rbtOrgObc)
        Me.Controls.Add(Me.rbtOrgOrg)
        Me.Controls.Add(Me.rbtOrgAll)
        Me.Controls.Add(Me.dgvOrganizace)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "frmOrganizaceVyber"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vyhledání a výběr organizace"
        CType(Me.dgvOrganizace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtOrgObc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOrgOrg As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOrgAll As System.Windows.Forms.RadioButton
    Friend WithEvents dgvOrganizace As System.Windows.Forms.DataGridView
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblPocOrg As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCisloSubjektu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNazev As System.Windows.Forms.TextBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents btnVyhledat As System.Windows.Forms.Button
End Class
