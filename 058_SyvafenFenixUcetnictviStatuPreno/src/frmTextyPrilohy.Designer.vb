<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextyPrilohy
    Inherits Syvafen.Fenix.UcetnictviStatuPrenosy.frmPredekZpracVykazu

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTextyPrilohy))
        Me.dgvVykazyPriloha = New System.Windows.Forms.DataGridView()
        Me.btnSendEmail = New System.Windows.Forms.Button()
        Me.btnSaveXml = New System.Windows.Forms.Button()
        Me.lblPripraveneVykazy = New System.Windows.Forms.Label()
        Me.chkJenTextyPrilohy = New System.Windows.Forms.CheckBox()
        Me.chkLineBreaks = New System.Windows.Forms.CheckBox()
        Me.lblPoctyVykazu = New System.Windows.Forms.Label()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvVykazyPriloha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvVykazyPriloha)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPripraveneVykazy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSendEmail)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPoctyVykazu)
        Me.spcKontejner.Panel2.Controls.Add(Me.chkLineBreaks)
        Me.spcKontejner.Panel2.Controls.Add(Me.chkJenTextyPrilohy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSaveXml)
        Me.spcKontejner.Size = New System.Drawing.Size(845, 485)
        Me.spcKontejner.SplitterDistance = 194
        '
        'dgvVykazyPriloha
        '
        Me.dgvVykazyPriloha.AllowUserToAddRows = False
        Me.dgvVykazyPriloha.AllowUserToDeleteRows = False
        Me.dgvVykazyPriloha.AllowUserToResizeRows = False
        Me.dgvVykazyPriloha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvVykazyPriloha.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvVykazyPriloha.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVykazyPriloha.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVykazyPriloha.Location = New System.Drawing.Point(7, 41)
        Me.dgvVykazyPriloha.MultiSelect = False
        Me.dgvVykazyPriloha.Name = "dgvVykazyPriloha"
        Me.dgvVykazyPriloha.RowHeadersVisible = False
        Me.dgvVykazyPriloha.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVykazyPriloha.Size = New System.Drawing.Size(830, 238)
        Me.dgvVykazyPriloha.TabIndex = 41
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.Location = New System.Drawing.Point(692, 12)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(142, 23)
        Me.btnSendEmail.TabIndex = 50
        Me.btnSendEmail.Text = "Sestavit a odeslat e-mail"
        Me.btnSendEmail.UseVisualStyleBackColor = True
        '
        'btnSaveXml
        '
        Me.btnSaveXml.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXml.Location = New System.Drawing.Point(544, 12)
        Me.btnSaveXml.Name = "btnSaveXml"
        Me.btnSaveXml.Size = New System.Drawing.Size(142, 23)
        Me.btnSaveXml.TabIndex = 49
        Me.btnSaveXml.Text = "Sestavit a uložit soubor"
        Me.btnSaveXml.UseVisualStyleBackColor = True
        '
        'lblPripraveneVykazy
        '
        Me.lblPripraveneVykazy.AutoSize = True
        Me.lblPripraveneVykazy.Location = New System.Drawing.Point(10, 25)
        Me.lblPripraveneVykazy.Name = "lblPripraveneVykazy"
        Me.lblPripraveneVykazy.Size = New System.Drawing.Size(132, 13)
        Me.lblPripraveneVykazy.TabIndex = 51
        Me.lblPripraveneVykazy.Text = "Výkazy Příloh k sestavení"
        '
        'chkJenTextyPrilohy
        '
        Me.chkJenTextyPrilohy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkJenTextyPrilohy.AutoSize = True
        Me.chkJenTextyPrilohy.Location = New System.Drawing.Point(393, 16)
        Me.chkJenTextyPrilohy.Name = "chkJenTextyPrilohy"
        Me.chkJenTextyPrilohy.Size = New System.Drawing.Size(145, 17)
        Me.chkJenTextyPrilohy.TabIndex = 52
        Me.chkJenTextyPrilohy.Text = "zahrnout jen texty přílohy"
        Me.chkJenTextyPrilohy.UseVisualStyleBackColor = True
        '
        'chkLineBreaks
        '
        Me.chkLineBreaks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLineBreaks.AutoSize = True
        Me.chkLineBreaks.Checked = True
        Me.chkLineBreaks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLineBreaks.Location = New System.Drawing.Point(256, 16)
        Me.chkLineBreaks.Name = "chkLineBreaks"
        Me.chkLineBreaks.Size = New System.Drawing.Size(131, 17)
        Me.chkLineBreaks.TabIndex = 53
        Me.chkLineBreaks.Text = "zalamovat data obratů"
        Me.chkLineBreaks.UseVisualStyleBackColor = True
        '
        'lblPoctyVykazu
        '
        Me.lblPoctyVykazu.AutoSize = True
        Me.lblPoctyVykazu.Location = New System.Drawing.Point(144, 25)
        Me.lblPoctyVykazu.Name = "lblPoctyVykazu"
        Me.lblPoctyVykazu.Size = New System.Drawing.Size(0, 13)
        Me.lblPoctyVykazu.TabIndex = 54
        '
        'frmTextyPrilohy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(847, 499)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTextyPrilohy"
        Me.Text = "Výstup obratů a textů přílohy"
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvVykazyPriloha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvVykazyPriloha As System.Windows.Forms.DataGridView
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnSaveXml As System.Windows.Forms.Button
    Friend WithEvents lblPripraveneVykazy As System.Windows.Forms.Label
    Friend WithEvents chkJenTextyPrilohy As System.Windows.Forms.CheckBox
    Friend WithEvents chkLineBreaks As System.Windows.Forms.CheckBox
    Friend WithEvents lblPoctyVykazu As System.Windows.Forms.Label
End Class
