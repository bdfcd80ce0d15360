<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreuctovaniSkutecnosti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreuctovaniSkutecnosti))
        Me.cboRok = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.spcPreuctovaniSkut = New System.Windows.Forms.SplitContainer()
        Me.dgvDoklady = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPocetDavky = New System.Windows.Forms.Label()
        Me.lblUcJedn = New System.Windows.Forms.Label()
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        Me.dgvPolozky = New System.Windows.Forms.DataGridView()
        Me.lblNazevDavky = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPocetPolozky = New System.Windows.Forms.Label()
        Me.btnOdeslatDoklad = New System.Windows.Forms.Button()
        Me.cboIco = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        CType(Me.spcPreuctovaniSkut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcPreuctovaniSkut.Panel1.SuspendLayout()
        Me.spcPreuctovaniSkut.Panel2.SuspendLayout()
        Me.spcPreuctovaniSkut.SuspendLayout()
        CType(Me.dgvDoklady, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPolozky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboRok
        '
        Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRok.FormattingEnabled = True
        Me.cboRok.Location = New System.Drawing.Point(49, 10)
        Me.cboRok.Name = "cboRok"
        Me.cboRok.Size = New System.Drawing.Size(74, 21)
        Me.cboRok.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Rok:"
        '
        'spcPreuctovaniSkut
        '
        Me.spcPreuctovaniSkut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcPreuctovaniSkut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcPreuctovaniSkut.Location = New System.Drawing.Point(1, 37)
        Me.spcPreuctovaniSkut.Name = "spcPreuctovaniSkut"
        Me.spcPreuctovaniSkut.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcPreuctovaniSkut.Panel1
        '
        Me.spcPreuctovaniSkut.Panel1.Controls.Add(Me.dgvDoklady)
        Me.spcPreuctovaniSkut.Panel1.Controls.Add(Me.Label5)
        Me.spcPreuctovaniSkut.Panel1.Controls.Add(Me.lblPocetDavky)
        Me.spcPreuctovaniSkut.Panel1.Controls.Add(Me.lblUcJedn)
        '
        'spcPreuctovaniSkut.Panel2
        '
        Me.spcPreuctovaniSkut.Panel2.Controls.Add(Me.pgbPrubeh)
        Me.spcPreuctovaniSkut.Panel2.Controls.Add(Me.dgvPolozky)
        Me.spcPreuctovaniSkut.Panel2.Controls.Add(Me.lblNazevDavky)
        Me.spcPreuctovaniSkut.Panel2.Controls.Add(Me.Label2)
        Me.spcPreuctovaniSkut.Panel2.Controls.Add(Me.lblPocetPolozky)
        Me.spcPreuctovaniSkut.Size = New System.Drawing.Size(1080, 456)
        Me.spcPreuctovaniSkut.SplitterDistance = 224
        Me.spcPreuctovaniSkut.TabIndex = 2
        '
        'dgvDoklady
        '
        Me.dgvDoklady.AllowUserToAddRows = False
        Me.dgvDoklady.AllowUserToDeleteRows = False
        Me.dgvDoklady.AllowUserToResizeRows = False
        Me.dgvDoklady.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDoklady.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDoklady.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDoklady.Location = New System.Drawing.Point(3, 23)
        Me.dgvDoklady.Name = "dgvDoklady"
        Me.dgvDoklady.RowHeadersVisible = False
        Me.dgvDoklady.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDoklady.Size = New System.Drawing.Size(1074, 198)
        Me.dgvDoklady.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Dávky přeúčtování pro"
        '
        'lblPocetDavky
        '
        Me.lblPocetDavky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocetDavky.Location = New System.Drawing.Point(977, 7)
        Me.lblPocetDavky.Name = "lblPocetDavky"
        Me.lblPocetDavky.Size = New System.Drawing.Size(90, 13)
        Me.lblPocetDavky.TabIndex = 2
        Me.lblPocetDavky.Text = "---"
        Me.lblPocetDavky.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUcJedn
        '
        Me.lblUcJedn.AutoSize = True
        Me.lblUcJedn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUcJedn.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblUcJedn.Location = New System.Drawing.Point(127, 7)
        Me.lblUcJedn.Name = "lblUcJedn"
        Me.lblUcJedn.Size = New System.Drawing.Size(19, 13)
        Me.lblUcJedn.TabIndex = 3
        Me.lblUcJedn.Text = "---"
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbPrubeh.Location = New System.Drawing.Point(0, 208)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(1076, 16)
        Me.pgbPrubeh.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbPrubeh.TabIndex = 3
        Me.pgbPrubeh.Visible = False
        '
        'dgvPolozky
        '
        Me.dgvPolozky.AllowUserToAddRows = False
        Me.dgvPolozky.AllowUserToDeleteRows = False
        Me.dgvPolozky.AllowUserToResizeRows = False
        Me.dgvPolozky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPolozky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPolozky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPolozky.Location = New System.Drawing.Point(3, 20)
        Me.dgvPolozky.MultiSelect = False
        Me.dgvPolozky.Name = "dgvPolozky"
        Me.dgvPolozky.RowHeadersVisible = False
        Me.dgvPolozky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPolozky.Size = New System.Drawing.Size(1074, 187)
        Me.dgvPolozky.TabIndex = 1
        '
        'lblNazevDavky
        '
        Me.lblNazevDavky.AutoSize = True
        Me.lblNazevDavky.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNazevDavky.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNazevDavky.Location = New System.Drawing.Point(88, 4)
        Me.lblNazevDavky.Name = "lblNazevDavky"
        Me.lblNazevDavky.Size = New System.Drawing.Size(19, 13)
        Me.lblNazevDavky.TabIndex = 2
        Me.lblNazevDavky.Text = "---"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Položky dávky:"
        '
        'lblPocetPolozky
        '
        Me.lblPocetPolozky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPocetPolozky.Location = New System.Drawing.Point(983, 4)
        Me.lblPocetPolozky.Name = "lblPocetPolozky"
        Me.lblPocetPolozky.Size = New System.Drawing.Size(90, 13)
        Me.lblPocetPolozky.TabIndex = 2
        Me.lblPocetPolozky.Text = "---"
        Me.lblPocetPolozky.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOdeslatDoklad
        '
        Me.btnOdeslatDoklad.Location = New System.Drawing.Point(335, 8)
        Me.btnOdeslatDoklad.Name = "btnOdeslatDoklad"
        Me.btnOdeslatDoklad.Size = New System.Drawing.Size(176, 23)
        Me.btnOdeslatDoklad.TabIndex = 3
        Me.btnOdeslatDoklad.Text = "Odeslat přeúčtování do RISRE"
        Me.btnOdeslatDoklad.UseVisualStyleBackColor = True
        '
        'cboIco
        '
        Me.cboIco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIco.FormattingEnabled = True
        Me.cboIco.Location = New System.Drawing.Point(164, 10)
        Me.cboIco.Name = "cboIco"
        Me.cboIco.Size = New System.Drawing.Size(165, 21)
        Me.cboIco.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(130, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "IČO:"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInfo.Location = New System.Drawing.Point(515, 11)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(35, 17)
        Me.lblInfo.TabIndex = 6
        Me.lblInfo.Text = "Info"
        Me.lblInfo.Visible = False
        '
        'frmPreuctovaniSkutecnosti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 496)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cboIco)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOdeslatDoklad)
        Me.Controls.Add(Me.spcPreuctovaniSkut)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboRok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPreuctovaniSkutecnosti"
        Me.Text = "Přeúčtování skutečnosti"
        Me.spcPreuctovaniSkut.Panel1.ResumeLayout(False)
        Me.spcPreuctovaniSkut.Panel1.PerformLayout()
        Me.spcPreuctovaniSkut.Panel2.ResumeLayout(False)
        Me.spcPreuctovaniSkut.Panel2.PerformLayout()
        CType(Me.spcPreuctovaniSkut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPreuctovaniSkut.ResumeLayout(False)
        CType(Me.dgvDoklady, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPolozky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboRok As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents spcPreuctovaniSkut As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDoklady As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPolozky As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPocetDavky As System.Windows.Forms.Label
    Friend WithEvents lblNazevDavky As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPocetPolozky As System.Windows.Forms.Label
    Friend WithEvents btnOdeslatDoklad As System.Windows.Forms.Button
    Friend WithEvents cboIco As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUcJedn As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pgbPrubeh As ProgressBar
End Class
