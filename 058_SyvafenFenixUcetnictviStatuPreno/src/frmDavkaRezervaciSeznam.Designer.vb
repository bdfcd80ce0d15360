<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDavkaRezervaciSeznam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDavkaRezervaciSeznam))
        Me.cboRok = New System.Windows.Forms.ComboBox()
        Me.lblRok = New System.Windows.Forms.Label()
        Me.spcDavkyRezervaci = New System.Windows.Forms.SplitContainer()
        Me.dgvDavkyRezervaci = New System.Windows.Forms.DataGridView()
        Me.btnRezervaceDetail = New System.Windows.Forms.Button()
        Me.dgvPolozkyDavky = New System.Windows.Forms.DataGridView()
        Me.spcHlavni = New System.Windows.Forms.SplitContainer()
        Me.txtXml = New System.Windows.Forms.TextBox()
        CType(Me.spcDavkyRezervaci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDavkyRezervaci.Panel1.SuspendLayout()
        Me.spcDavkyRezervaci.Panel2.SuspendLayout()
        Me.spcDavkyRezervaci.SuspendLayout()
        CType(Me.dgvDavkyRezervaci, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPolozkyDavky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcHlavni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcHlavni.Panel1.SuspendLayout()
        Me.spcHlavni.Panel2.SuspendLayout()
        Me.spcHlavni.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboRok
        '
        Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRok.FormattingEnabled = True
        Me.cboRok.Location = New System.Drawing.Point(42, 6)
        Me.cboRok.Name = "cboRok"
        Me.cboRok.Size = New System.Drawing.Size(104, 21)
        Me.cboRok.TabIndex = 0
        '
        'lblRok
        '
        Me.lblRok.AutoSize = True
        Me.lblRok.Location = New System.Drawing.Point(6, 9)
        Me.lblRok.Name = "lblRok"
        Me.lblRok.Size = New System.Drawing.Size(30, 13)
        Me.lblRok.TabIndex = 1
        Me.lblRok.Text = "Rok:"
        '
        'spcDavkyRezervaci
        '
        Me.spcDavkyRezervaci.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcDavkyRezervaci.Location = New System.Drawing.Point(3, 3)
        Me.spcDavkyRezervaci.Name = "spcDavkyRezervaci"
        Me.spcDavkyRezervaci.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcDavkyRezervaci.Panel1
        '
        Me.spcDavkyRezervaci.Panel1.Controls.Add(Me.dgvDavkyRezervaci)
        '
        'spcDavkyRezervaci.Panel2
        '
        Me.spcDavkyRezervaci.Panel2.Controls.Add(Me.btnRezervaceDetail)
        Me.spcDavkyRezervaci.Panel2.Controls.Add(Me.dgvPolozkyDavky)
        Me.spcDavkyRezervaci.Size = New System.Drawing.Size(458, 490)
        Me.spcDavkyRezervaci.SplitterDistance = 241
        Me.spcDavkyRezervaci.TabIndex = 2
        '
        'dgvDavkyRezervaci
        '
        Me.dgvDavkyRezervaci.AllowUserToAddRows = False
        Me.dgvDavkyRezervaci.AllowUserToDeleteRows = False
        Me.dgvDavkyRezervaci.AllowUserToResizeRows = False
        Me.dgvDavkyRezervaci.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDavkyRezervaci.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDavkyRezervaci.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDavkyRezervaci.Location = New System.Drawing.Point(6, 19)
        Me.dgvDavkyRezervaci.Name = "dgvDavkyRezervaci"
        Me.dgvDavkyRezervaci.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDavkyRezervaci.Size = New System.Drawing.Size(449, 219)
        Me.dgvDavkyRezervaci.TabIndex = 0
        '
        'btnRezervaceDetail
        '
        Me.btnRezervaceDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRezervaceDetail.Location = New System.Drawing.Point(325, 219)
        Me.btnRezervaceDetail.Name = "btnRezervaceDetail"
        Me.btnRezervaceDetail.Size = New System.Drawing.Size(130, 23)
        Me.btnRezervaceDetail.TabIndex = 1
        Me.btnRezervaceDetail.Text = " &Detail Rezervace ..."
        Me.btnRezervaceDetail.UseVisualStyleBackColor = True
        '
        'dgvPolozkyDavky
        '
        Me.dgvPolozkyDavky.AllowUserToAddRows = False
        Me.dgvPolozkyDavky.AllowUserToDeleteRows = False
        Me.dgvPolozkyDavky.AllowUserToResizeRows = False
        Me.dgvPolozkyDavky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPolozkyDavky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPolozkyDavky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPolozkyDavky.Location = New System.Drawing.Point(6, 16)
        Me.dgvPolozkyDavky.Name = "dgvPolozkyDavky"
        Me.dgvPolozkyDavky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPolozkyDavky.Size = New System.Drawing.Size(449, 198)
        Me.dgvPolozkyDavky.TabIndex = 0
        '
        'spcHlavni
        '
        Me.spcHlavni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcHlavni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcHlavni.Location = New System.Drawing.Point(0, 33)
        Me.spcHlavni.Name = "spcHlavni"
        '
        'spcHlavni.Panel1
        '
        Me.spcHlavni.Panel1.Controls.Add(Me.spcDavkyRezervaci)
        '
        'spcHlavni.Panel2
        '
        Me.spcHlavni.Panel2.Controls.Add(Me.txtXml)
        Me.spcHlavni.Size = New System.Drawing.Size(958, 500)
        Me.spcHlavni.SplitterDistance = 468
        Me.spcHlavni.TabIndex = 3
        '
        'txtXml
        '
        Me.txtXml.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXml.Location = New System.Drawing.Point(3, 24)
        Me.txtXml.Multiline = True
        Me.txtXml.Name = "txtXml"
        Me.txtXml.ReadOnly = True
        Me.txtXml.Size = New System.Drawing.Size(476, 464)
        Me.txtXml.TabIndex = 0
        '
        'frmDavkaRezervaciSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 535)
        Me.Controls.Add(Me.spcHlavni)
        Me.Controls.Add(Me.lblRok)
        Me.Controls.Add(Me.cboRok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDavkaRezervaciSeznam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dávky rezervací pro RISRE"
        Me.spcDavkyRezervaci.Panel1.ResumeLayout(False)
        Me.spcDavkyRezervaci.Panel2.ResumeLayout(False)
        CType(Me.spcDavkyRezervaci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDavkyRezervaci.ResumeLayout(False)
        CType(Me.dgvDavkyRezervaci, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPolozkyDavky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcHlavni.Panel1.ResumeLayout(False)
        Me.spcHlavni.Panel2.ResumeLayout(False)
        Me.spcHlavni.Panel2.PerformLayout()
        CType(Me.spcHlavni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcHlavni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboRok As System.Windows.Forms.ComboBox
    Friend WithEvents lblRok As System.Windows.Forms.Label
    Friend WithEvents spcDavkyRezervaci As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDavkyRezervaci As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPolozkyDavky As System.Windows.Forms.DataGridView
    Friend WithEvents spcHlavni As System.Windows.Forms.SplitContainer
    Friend WithEvents txtXml As System.Windows.Forms.TextBox
    Friend WithEvents btnRezervaceDetail As System.Windows.Forms.Button
End Class
