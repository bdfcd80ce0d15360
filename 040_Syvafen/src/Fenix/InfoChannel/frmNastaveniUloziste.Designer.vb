Namespace Fenix.InfoChannel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNastaveniUloziste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNastaveniUloziste))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnPouzit = New System.Windows.Forms.Button
        Me.btnStorno = New System.Windows.Forms.Button
        Me.grbNastaveni = New System.Windows.Forms.GroupBox
        Me.btnTestPripojeni = New System.Windows.Forms.Button
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblServer = New System.Windows.Forms.Label
        Me.cboProvider = New System.Windows.Forms.ComboBox
        Me.lblProvider = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbtSouboryExternal = New System.Windows.Forms.RadioButton
        Me.rbtSouboryInternal = New System.Windows.Forms.RadioButton
        Me.grbNastaveni.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(156, 240)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnPouzit
        '
        Me.btnPouzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPouzit.Location = New System.Drawing.Point(245, 240)
        Me.btnPouzit.Name = "btnPouzit"
        Me.btnPouzit.Size = New System.Drawing.Size(83, 23)
        Me.btnPouzit.TabIndex = 1
        Me.btnPouzit.Text = "&Použít"
        Me.btnPouzit.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(334, 240)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(83, 23)
        Me.btnStorno.TabIndex = 2
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'grbNastaveni
        '
        Me.grbNastaveni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbNastaveni.Controls.Add(Me.btnTestPripojeni)
        Me.grbNastaveni.Controls.Add(Me.txtDatabase)
        Me.grbNastaveni.Controls.Add(Me.lblDatabase)
        Me.grbNastaveni.Controls.Add(Me.txtServer)
        Me.grbNastaveni.Controls.Add(Me.lblServer)
        Me.grbNastaveni.Controls.Add(Me.cboProvider)
        Me.grbNastaveni.Controls.Add(Me.lblProvider)
        Me.grbNastaveni.Controls.Add(Me.ComboBox1)
        Me.grbNastaveni.Controls.Add(Me.TextBox1)
        Me.grbNastaveni.Controls.Add(Me.Label1)
        Me.grbNastaveni.Controls.Add(Me.rbtSouboryExternal)
        Me.grbNastaveni.Controls.Add(Me.rbtSouboryInternal)
        Me.grbNastaveni.Location = New System.Drawing.Point(6, 4)
        Me.grbNastaveni.Name = "grbNastaveni"
        Me.grbNastaveni.Size = New System.Drawing.Size(414, 222)
        Me.grbNastaveni.TabIndex = 3
        Me.grbNastaveni.TabStop = False
        Me.grbNastaveni.Text = "Nastavení"
        '
        'btnTestPripojeni
        '
        Me.btnTestPripojeni.Location = New System.Drawing.Point(232, 183)
        Me.btnTestPripojeni.Name = "btnTestPripojeni"
        Me.btnTestPripojeni.Size = New System.Drawing.Size(170, 23)
        Me.btnTestPripojeni.TabIndex = 8
        Me.btnTestPripojeni.Text = "&Test připojení"
        Me.btnTestPripojeni.UseVisualStyleBackColor = True
        '
        'txtDatabase
        '
        Me.txtDatabase.Enabled = False
        Me.txtDatabase.Location = New System.Drawing.Point(232, 142)
        Me.txtDatabase.MaxLength = 50
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(170, 20)
        Me.txtDatabase.TabIndex = 7
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Enabled = False
        Me.lblDatabase.Location = New System.Drawing.Point(229, 125)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(53, 13)
        Me.lblDatabase.TabIndex = 6
        Me.lblDatabase.Text = "&Databáze"
        '
        'txtServer
        '
        Me.txtServer.Enabled = False
        Me.txtServer.Location = New System.Drawing.Point(38, 142)
        Me.txtServer.MaxLength = 50
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(170, 20)
        Me.txtServer.TabIndex = 5
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Enabled = False
        Me.lblServer.Location = New System.Drawing.Point(36, 125)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(38, 13)
        Me.lblServer.TabIndex = 4
        Me.lblServer.Text = "&Server"
        '
        'cboProvider
        '
        Me.cboProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProvider.Enabled = False
        Me.cboProvider.FormattingEnabled = True
        Me.cboProvider.Items.AddRange(New Object() {"MS SQL OleDb", "Oracle OleDb"})
        Me.cboProvider.Location = New System.Drawing.Point(38, 90)
        Me.cboProvider.Name = "cboProvider"
        Me.cboProvider.Size = New System.Drawing.Size(168, 21)
        Me.cboProvider.TabIndex = 3
        '
        'lblProvider
        '
        Me.lblProvider.AutoSize = True
        Me.lblProvider.Enabled = False
        Me.lblProvider.Location = New System.Drawing.Point(37, 74)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(160, 13)
        Me.lblProvider.TabIndex = 2
        Me.lblProvider.Text = "Provide&r - poskytovatel připojení"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(354, 861)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 8
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(-101, 176)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-146, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'rbtSouboryExternal
        '
        Me.rbtSouboryExternal.AutoSize = True
        Me.rbtSouboryExternal.Location = New System.Drawing.Point(21, 42)
        Me.rbtSouboryExternal.Name = "rbtSouboryExternal"
        Me.rbtSouboryExternal.Size = New System.Drawing.Size(234, 17)
        Me.rbtSouboryExternal.TabIndex = 1
        Me.rbtSouboryExternal.Text = "Zprávy &ukládány ve specifikované databázi:"
        Me.rbtSouboryExternal.UseVisualStyleBackColor = True
        '
        'rbtSouboryInternal
        '
        Me.rbtSouboryInternal.AutoSize = True
        Me.rbtSouboryInternal.Checked = True
        Me.rbtSouboryInternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtSouboryInternal.Location = New System.Drawing.Point(21, 21)
        Me.rbtSouboryInternal.Name = "rbtSouboryInternal"
        Me.rbtSouboryInternal.Size = New System.Drawing.Size(296, 17)
        Me.rbtSouboryInternal.TabIndex = 0
        Me.rbtSouboryInternal.TabStop = True
        Me.rbtSouboryInternal.Text = "Zprávy ukládány ve shodné databázi jako &Fenix"
        Me.rbtSouboryInternal.UseVisualStyleBackColor = True
        '
        'frmNastaveniUloziste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(424, 276)
        Me.Controls.Add(Me.grbNastaveni)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnPouzit)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNastaveniUloziste"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení úložiště pro ukládání zpráv"
        Me.grbNastaveni.ResumeLayout(False)
        Me.grbNastaveni.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnPouzit As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents grbNastaveni As System.Windows.Forms.GroupBox
    Friend WithEvents rbtSouboryExternal As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSouboryInternal As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents cboProvider As System.Windows.Forms.ComboBox
    Friend WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents btnTestPripojeni As System.Windows.Forms.Button
End Class
End Namespace
