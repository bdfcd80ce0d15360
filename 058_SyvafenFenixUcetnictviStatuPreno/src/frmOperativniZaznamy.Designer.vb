<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperativniZaznamy
    Inherits frmPredekZpracVykazu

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOperativniZaznamy))
        Me.dgvOperZaznamy = New System.Windows.Forms.DataGridView()
        Me.btnSendEmail = New System.Windows.Forms.Button()
        Me.btnSestavit = New System.Windows.Forms.Button()
        Me.btnSaveXml = New System.Windows.Forms.Button()
        Me.btnVykazyAll = New System.Windows.Forms.Button()
        Me.btnVykazyNone = New System.Windows.Forms.Button()
        Me.lblPripraveneVykazy = New System.Windows.Forms.Label()
        Me.lblPoctyOZ = New System.Windows.Forms.Label()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvOperZaznamy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPoctyOZ)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPripraveneVykazy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSendEmail)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSestavit)
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvOperZaznamy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyAll)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSaveXml)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyNone)
        Me.spcKontejner.Size = New System.Drawing.Size(845, 485)
        Me.spcKontejner.SplitterDistance = 194
        '
        'dgvOperZaznamy
        '
        Me.dgvOperZaznamy.AllowUserToAddRows = False
        Me.dgvOperZaznamy.AllowUserToDeleteRows = False
        Me.dgvOperZaznamy.AllowUserToOrderColumns = True
        Me.dgvOperZaznamy.AllowUserToResizeRows = False
        Me.dgvOperZaznamy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOperZaznamy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvOperZaznamy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOperZaznamy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvOperZaznamy.Location = New System.Drawing.Point(7, 46)
        Me.dgvOperZaznamy.Name = "dgvOperZaznamy"
        Me.dgvOperZaznamy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOperZaznamy.Size = New System.Drawing.Size(832, 233)
        Me.dgvOperZaznamy.TabIndex = 41
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSendEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendEmail.Location = New System.Drawing.Point(367, 17)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(152, 23)
        Me.btnSendEmail.TabIndex = 51
        Me.btnSendEmail.Text = "Sestavit a odeslat e-mailem"
        Me.btnSendEmail.UseVisualStyleBackColor = True
        Me.btnSendEmail.Visible = False
        '
        'btnSestavit
        '
        Me.btnSestavit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSestavit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSestavit.Location = New System.Drawing.Point(677, 17)
        Me.btnSestavit.Name = "btnSestavit"
        Me.btnSestavit.Size = New System.Drawing.Size(161, 23)
        Me.btnSestavit.TabIndex = 48
        Me.btnSestavit.Text = "Sestavit XML"
        Me.btnSestavit.UseVisualStyleBackColor = True
        '
        'btnSaveXml
        '
        Me.btnSaveXml.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSaveXml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveXml.Location = New System.Drawing.Point(367, 3)
        Me.btnSaveXml.Name = "btnSaveXml"
        Me.btnSaveXml.Size = New System.Drawing.Size(152, 23)
        Me.btnSaveXml.TabIndex = 52
        Me.btnSaveXml.Text = "Sestavit a uložit soubor"
        Me.btnSaveXml.UseVisualStyleBackColor = True
        Me.btnSaveXml.Visible = False
        '
        'btnVykazyAll
        '
        Me.btnVykazyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyAll.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnVykazyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyAll.Location = New System.Drawing.Point(517, 17)
        Me.btnVykazyAll.Name = "btnVykazyAll"
        Me.btnVykazyAll.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyAll.TabIndex = 50
        Me.btnVykazyAll.Text = "Všechny"
        Me.btnVykazyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVykazyAll.UseVisualStyleBackColor = True
        '
        'btnVykazyNone
        '
        Me.btnVykazyNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyNone.Image = My.Resources.Resources.RighsRestrictedHS
        Me.btnVykazyNone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyNone.Location = New System.Drawing.Point(597, 17)
        Me.btnVykazyNone.Name = "btnVykazyNone"
        Me.btnVykazyNone.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyNone.TabIndex = 49
        Me.btnVykazyNone.Text = "Žádné "
        Me.btnVykazyNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVykazyNone.UseVisualStyleBackColor = True
        '
        'lblPripraveneVykazy
        '
        Me.lblPripraveneVykazy.AutoSize = True
        Me.lblPripraveneVykazy.Location = New System.Drawing.Point(10, 27)
        Me.lblPripraveneVykazy.Name = "lblPripraveneVykazy"
        Me.lblPripraveneVykazy.Size = New System.Drawing.Size(160, 13)
        Me.lblPripraveneVykazy.TabIndex = 53
        Me.lblPripraveneVykazy.Text = "Operativní záznamy k sestavení"
        '
        'lblPoctyOZ
        '
        Me.lblPoctyOZ.AutoSize = True
        Me.lblPoctyOZ.Location = New System.Drawing.Point(172, 27)
        Me.lblPoctyOZ.Name = "lblPoctyOZ"
        Me.lblPoctyOZ.Size = New System.Drawing.Size(0, 13)
        Me.lblPoctyOZ.TabIndex = 54
        '
        'frmOperativniZaznamy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(847, 499)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOperativniZaznamy"
        Me.Text = "Sestavení XML operativních záznamů"
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvOperZaznamy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvOperZaznamy As System.Windows.Forms.DataGridView
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnSestavit As System.Windows.Forms.Button
    Friend WithEvents btnSaveXml As System.Windows.Forms.Button
    Friend WithEvents btnVykazyAll As System.Windows.Forms.Button
    Friend WithEvents btnVykazyNone As System.Windows.Forms.Button
    Friend WithEvents lblPripraveneVykazy As System.Windows.Forms.Label
    Friend WithEvents lblPoctyOZ As System.Windows.Forms.Label
End Class
